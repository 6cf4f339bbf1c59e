' Strongly typed access to My/Resources/EC340020.resx (manifest resource LORVAVEX.MINETRA.WinForms.EC340020.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module EC340020

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.EC340020", GetType(EC340020).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property componente() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("componente"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Crystal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Crystal"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
