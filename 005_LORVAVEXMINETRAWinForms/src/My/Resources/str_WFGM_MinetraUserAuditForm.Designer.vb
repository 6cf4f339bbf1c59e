' Strongly typed access to My/Resources/str_WFGM_MinetraUserAuditForm.resx (manifest resource LORVAVEX.MINETRA.WinForms.str_WFGM_MinetraUserAuditForm.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module str_WFGM_MinetraUserAuditForm

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.str_WFGM_MinetraUserAuditForm", GetType(str_WFGM_MinetraUserAuditForm).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CapSelection() As String
            Get
                Return ResourceManager.GetString("CapSelection")
            End Get
        End Property

    End Module

End Namespace
