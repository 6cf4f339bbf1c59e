' Strongly typed access to My/Resources/MinetraResources.resx (manifest resource LORVAVEX.MINETRA.WinForms.MinetraResources.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MinetraResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.MinetraResources", GetType(MinetraResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bd24_Check() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bd24_Check"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bd24_Remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bd24_Remove"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
