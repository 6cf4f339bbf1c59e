' Strongly typed access to My/Resources/uiFunctions.resx (manifest resource LORVAVEX.MINETRA.WinForms.uiFunctions.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module uiFunctions

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.uiFunctions", GetType(uiFunctions).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GeneratingPrintPreview() As String
            Get
                Return ResourceManager.GetString("GeneratingPrintPreview")
            End Get
        End Property

        Friend ReadOnly Property MensajeEliminarRegistro() As String
            Get
                Return ResourceManager.GetString("MensajeEliminarRegistro")
            End Get
        End Property

        Friend ReadOnly Property PreparingExcel() As String
            Get
                Return ResourceManager.GetString("PreparingExcel")
            End Get
        End Property

        Friend ReadOnly Property SubconjuntoIntegrador() As String
            Get
                Return ResourceManager.GetString("SubconjuntoIntegrador")
            End Get
        End Property

    End Module

End Namespace
