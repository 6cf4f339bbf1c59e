' Strongly typed access to My/Resources/MinetraButtons_Finished.resx (manifest resource LORVAVEX.MINETRA.WinForms.MinetraButtons_Finished.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MinetraButtons_Finished

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.MinetraButtons_Finished", GetType(MinetraButtons_Finished).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property transparent_24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("transparent_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property transparent_60x45() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("transparent_60x45"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
