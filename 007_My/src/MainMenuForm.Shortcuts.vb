' The rest of MainMenuForm: the members its handlers call.
Partial Public NotInheritable Class MainMenuForm

    ''' <summary>Opens the console's tools (F1, F5, F6, F8, F9, F11, Ctrl+R, Alt+A, about) for this window.</summary>
    Private WelraviaTrigger As New LORVAVEX.MINETRA.WinForms.Welravia.CLS_FormFunctionTrigger(Me)

    ''' <summary>
    ''' Space: switches quick mode on or off. Quick mode folds the ribbon so that the work area
    ''' takes the window; the message goes to the status bar.
    ''' </summary>
    Private Sub GL_CambiarModoRapido(ByVal Message As String, ByVal Mode As Integer)
        Me.RibbonControl.Minimized = Not Me.RibbonControl.Minimized
        SetProgramMessage(Message)
    End Sub

End Class
