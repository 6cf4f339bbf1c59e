' Holds connection-string fields that UpdateFromFile fills from the computed connection
' properties. PATH_STRING captures the working directory when the object is created, and
' CONN_STRING_LICENSE and CONN_STRING_CFD start as Nothing.
Namespace BusinessLayer
Partial Public Class CLS_ConfigCorp


#Region "Campos Adicionales"
    Public CONN_STRING_SIST As String = String.Empty
    Public CONN_STRING_PASS As String = String.Empty
    Public CONN_STRING_BOOK As String = String.Empty
    Public CONN_STRING_MINETRA As String = String.Empty
    Public CONN_STRING_LICENSE As String
    Public CONN_STRING_CFD As String
    Public PATH_STRING As String = Environment.CurrentDirectory
    Public CLAVE_SISTEMA As String = String.Empty
#End Region

End Class
End Namespace
