' Strongly typed access to My/Resources/FORMS.resx (manifest resource LORVAVEX.MINETRA.WinForms.FORMS.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module FORMS

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.FORMS", GetType(FORMS).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property error251() As String
            Get
                Return ResourceManager.GetString("error251")
            End Get
        End Property

        Friend ReadOnly Property info179() As String
            Get
                Return ResourceManager.GetString("info179")
            End Get
        End Property

    End Module

End Namespace
