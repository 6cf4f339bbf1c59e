Namespace Welravia.DataLayer
    ''' <summary>Tables of the Welravia database that CLS_CONFIG99 reads and writes.</summary>
    Public NotInheritable Class TableNames
        ''' <summary>The client configuration (columns: CLS_WelraviaConfigurationInfo.FieldName).</summary>
        Public Const Configurations As String = "Configuration"
    End Class
End Namespace
