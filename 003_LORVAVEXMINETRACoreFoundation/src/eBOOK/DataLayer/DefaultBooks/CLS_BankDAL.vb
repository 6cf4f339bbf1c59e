Imports System.Data.Common

Namespace eBOOK.DataLayer.DefaultBooks

Public Class CLS_BankDAL
    Public Const BookName = "eBank"
    Property ConnectionString As String
    ''' <summary>
    ''' Constructor generating instance CLS_BankDAL with connection string from GLOBAL.CONFIG
    ''' </summary>
    Public Sub New()
        ' AndAlso skips reading the string when CONFIG is Nothing; otherwise ConnectionString
        ' stays Nothing until set by the caller.
        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

End Class
End Namespace
