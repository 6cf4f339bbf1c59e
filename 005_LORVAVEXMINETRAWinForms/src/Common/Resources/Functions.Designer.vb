' Strongly typed access to Common/Resources/Functions.resx (manifest resource LORVAVEX.MINETRA.WinForms.Functions.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace Common.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Functions

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Functions", GetType(Functions).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CargarGridLista() As String
            Get
                Return ResourceManager.GetString("CargarGridLista")
            End Get
        End Property

        Friend ReadOnly Property EliminarRegistro() As String
            Get
                Return ResourceManager.GetString("EliminarRegistro")
            End Get
        End Property

        Friend ReadOnly Property Guardar() As String
            Get
                Return ResourceManager.GetString("Guardar")
            End Get
        End Property

        Friend ReadOnly Property MensajeAgregarRegistro() As String
            Get
                Return ResourceManager.GetString("MensajeAgregarRegistro")
            End Get
        End Property

        Friend ReadOnly Property MensajeExportarExcel() As String
            Get
                Return ResourceManager.GetString("MensajeExportarExcel")
            End Get
        End Property

        Friend ReadOnly Property MensajeGenerico() As String
            Get
                Return ResourceManager.GetString("MensajeGenerico")
            End Get
        End Property

        Friend ReadOnly Property MensajeGrabarNuevoRegistro() As String
            Get
                Return ResourceManager.GetString("MensajeGrabarNuevoRegistro")
            End Get
        End Property

        Friend ReadOnly Property MensajeJerarquiaCategoria() As String
            Get
                Return ResourceManager.GetString("MensajeJerarquiaCategoria")
            End Get
        End Property

        Friend ReadOnly Property MensajeModificarRegistro() As String
            Get
                Return ResourceManager.GetString("MensajeModificarRegistro")
            End Get
        End Property

        Friend ReadOnly Property MensajeVistaPreviaRegistro() As String
            Get
                Return ResourceManager.GetString("MensajeVistaPreviaRegistro")
            End Get
        End Property

    End Module

End Namespace
