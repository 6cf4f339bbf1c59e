' Pairs a source field with a target field under a configuration type.
Namespace eBOOK.DataLayer
Public Class CLS_HeaderDetailImportFieldConfiguration
    Public Property ConfigType As String
    Public Property SourceField As String
    Public Property TargetField As String

End Class
End Namespace
