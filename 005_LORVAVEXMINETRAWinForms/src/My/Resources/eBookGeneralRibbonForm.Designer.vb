' Strongly typed access to My/Resources/eBookGeneralRibbonForm.resx (manifest resource LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module eBookGeneralRibbonForm

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm", GetType(eBookGeneralRibbonForm).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ErrorOnValidatingProject() As String
            Get
                Return ResourceManager.GetString("ErrorOnValidatingProject")
            End Get
        End Property

        Friend ReadOnly Property Msm_Importe1() As String
            Get
                Return ResourceManager.GetString("Msm_Importe1")
            End Get
        End Property

    End Module

End Namespace
