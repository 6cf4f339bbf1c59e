Namespace Components
    ''' <summary>
    ''' Sends keystrokes to the active control, as the forms do to move on with {TAB} or {ENTER}.
    ''' A non-zero wait waits until the keys are processed.
    ''' </summary>
    Public NotInheritable Class Keysend
        Public Shared Sub Sendkey(ByVal keys As String, ByVal wait As Short)
            If String.IsNullOrEmpty(keys) Then Return
            If wait <> 0 Then
                SendKeys.SendWait(keys)
            Else
                SendKeys.Send(keys)
            End If
        End Sub
    End Class
End Namespace
