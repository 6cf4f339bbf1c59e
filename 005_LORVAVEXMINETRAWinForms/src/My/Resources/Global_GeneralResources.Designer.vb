' Strongly typed access to My/Resources/Global_GeneralResources.resx (manifest resource LORVAVEX.MINETRA.WinForms.Global_GeneralResources.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Global_GeneralResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Global_GeneralResources", GetType(Global_GeneralResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property VersionDLLStatusBar() As String
            Get
                Return ResourceManager.GetString("VersionDLLStatusBar")
            End Get
        End Property

    End Module

End Namespace
