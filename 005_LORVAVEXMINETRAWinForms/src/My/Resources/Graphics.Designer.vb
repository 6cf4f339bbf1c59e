' Strongly typed access to My/Resources/Graphics.resx (manifest resource LORVAVEX.MINETRA.WinForms.Graphics.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Graphics

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Graphics", GetType(Graphics).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property EBC() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EBC"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
