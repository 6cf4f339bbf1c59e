' Business-layer front for a login-lock table keyed by MAC address: every shared method forwards
' its arguments unchanged to the same-named DataLayer.CLS_LockTable method and returns that
' result, adding no validation or state.
Option Explicit On
Option Strict On
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace DORVOVIK.BusinessLayer
Public Class CLS_LockTable

    Public Shared Function ExitsTable() As Boolean
        Return DataLayer.CLS_LockTable.ExitsTable
    End Function
    Public Shared Function GetLoginRetries(MAC As String) As Integer
        Return DataLayer.CLS_LockTable.GetLoginRetries(MAC)
    End Function
#Region "Insert"
    ''' <summary>
    ''' No retry limit is checked here; callers read the count through GetLoginRetries.
    ''' </summary>
    Shared Function IncreaseLoginRetries(MAC As String, Info_Equipo As String) As Boolean
        Return DataLayer.CLS_LockTable.IncreaseLoginRetries(MAC, Info_Equipo)
    End Function
    Shared Function ResetLoginRetries(MAC As String, Info_Equipo As String) As Boolean
        Return DataLayer.CLS_LockTable.ResetLoginRetries(MAC, Info_Equipo)
    End Function


#End Region
End Class
End Namespace
