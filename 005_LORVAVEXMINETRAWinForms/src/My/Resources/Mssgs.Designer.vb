' Strongly typed access to My/Resources/Mssgs.resx (manifest resource LORVAVEX.MINETRA.WinForms.Mssgs.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Mssgs

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Mssgs", GetType(Mssgs).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property error061() As String
            Get
                Return ResourceManager.GetString("error061")
            End Get
        End Property

    End Module

End Namespace
