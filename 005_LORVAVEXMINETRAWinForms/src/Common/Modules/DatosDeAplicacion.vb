Namespace Common.Forms
''' <summary>
''' Data of the running application that the generic dialogs show (used by xProxyConfig,
''' which titles itself with the application's code).
''' </summary>
Public Module DatosDeAplicacion

    ''' <summary>The running program's product name.</summary>
    Public ReadOnly Property Codigo As String
        Get
            Return Application.ProductName
        End Get
    End Property

End Module
End Namespace
