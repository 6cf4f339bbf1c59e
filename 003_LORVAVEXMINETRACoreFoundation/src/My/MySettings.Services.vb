Namespace My
    ''' <summary>
    ''' Addresses of the web services the proxies of 004 call (licence, tool and DbMinetra services).
    ''' The servers can't be had: each address points at this machine, where nothing answers, so a call
    ''' fails as an unreachable service does and the licence services refuse.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/MinetraLicenseService/Service.asmx")>
        Public ReadOnly Property PrivoRia_MinetraLicenseService_Service() As String
            Get
                Return CType(Me("PrivoRia_MinetraLicenseService_Service"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/MinetraToolService/Service1.asmx")>
        Public ReadOnly Property PrivoRia_MinetraToolService_Service1() As String
            Get
                Return CType(Me("PrivoRia_MinetraToolService_Service1"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/DbMinetraWS/Service.asmx")>
        Public ReadOnly Property PrivoRia_v5_1_0_35_DbMinetraWS_Service() As String
            Get
                Return CType(Me("PrivoRia_v5_1_0_35_DbMinetraWS_Service"), String)
            End Get
        End Property
    End Class
End Namespace
