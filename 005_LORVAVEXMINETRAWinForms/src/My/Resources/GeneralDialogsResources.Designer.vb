' Strongly typed access to My/Resources/GeneralDialogsResources.resx (manifest resource LORVAVEX.MINETRA.WinForms.GeneralDialogsResources.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module GeneralDialogsResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.GeneralDialogsResources", GetType(GeneralDialogsResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GeneralErrorLabel() As String
            Get
                Return ResourceManager.GetString("GeneralErrorLabel")
            End Get
        End Property

    End Module

End Namespace
