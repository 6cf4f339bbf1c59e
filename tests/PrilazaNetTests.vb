
''' <summary>
''' Jobs of the Prilaza_Net business layer (part 008) that need no database: the checks that guard
''' installing an extension assembly.
''' </summary>
Public Class PrilazaNetTests

    <Fact>
    Public Sub InstallAssembly_RejectsMissingConfigurationAndUnknownClass()
        Assert.Throws(Of ArgumentException)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(CType(Nothing, CLS_Config99), "LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CRM", Nothing))
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(New CLS_Config99(), "No.Such.Extension", Nothing))
        Assert.False(String.IsNullOrEmpty(ex.Message))
    End Sub

End Class
