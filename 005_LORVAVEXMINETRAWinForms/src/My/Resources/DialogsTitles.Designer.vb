' Strongly typed access to My/Resources/DialogsTitles.resx (manifest resource LORVAVEX.MINETRA.WinForms.DialogsTitles.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module DialogsTitles

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.DialogsTitles", GetType(DialogsTitles).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ErrorDialogTitle() As String
            Get
                Return ResourceManager.GetString("ErrorDialogTitle")
            End Get
        End Property

    End Module

End Namespace
