' Strongly typed access to My/Resources.resx. Each Entity_Name_* entry holds the delegate name of a
' book event handler, in lower case, as BookEventHandlers.ExecuteHandler compares it with the trimmed,
' lower-cased name configured for a book event.
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.xBook.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        Friend ReadOnly Property Entity_Name_DisableEditControls() As String
            Get
                Return ResourceManager.GetString("Entity_Name_DisableEditControls", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_ValidImporte() As String
            Get
                Return ResourceManager.GetString("Entity_Name_ValidImporte", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_DisableServiceControls() As String
            Get
                Return ResourceManager.GetString("Entity_Name_DisableServiceControls", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_SendProjectFinishedEmail() As String
            Get
                Return ResourceManager.GetString("Entity_Name_SendProjectFinishedEmail", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_SendTicketsEmail() As String
            Get
                Return ResourceManager.GetString("Entity_Name_SendTicketsEmail", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_inventdisableeditcontrols() As String
            Get
                Return ResourceManager.GetString("Entity_Name_inventdisableeditcontrols", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_UpdateMatriculaFol() As String
            Get
                Return ResourceManager.GetString("Entity_Name_UpdateMatriculaFol", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_UpdateChildrenEvent() As String
            Get
                Return ResourceManager.GetString("Entity_Name_UpdateChildrenEvent", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_EventosNetValidarPago() As String
            Get
                Return ResourceManager.GetString("Entity_Name_EventosNetValidarPago", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_InventValidarDocumento() As String
            Get
                Return ResourceManager.GetString("Entity_Name_InventValidarDocumento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_InventValidarFM() As String
            Get
                Return ResourceManager.GetString("Entity_Name_InventValidarFM", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_comprasdeshabilitacontroles() As String
            Get
                Return ResourceManager.GetString("Entity_Name_comprasdeshabilitacontroles", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_inventariosdeshabilitarclavearticulo() As String
            Get
                Return ResourceManager.GetString("Entity_Name_inventariosdeshabilitarclavearticulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_DisableComprasControls() As String
            Get
                Return ResourceManager.GetString("Entity_Name_DisableComprasControls", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_comprasvalidardocumento() As String
            Get
                Return ResourceManager.GetString("Entity_Name_comprasvalidardocumento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_comprasdeshabilitaoc() As String
            Get
                Return ResourceManager.GetString("Entity_Name_comprasdeshabilitaoc", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_inventariosafectaordencompra() As String
            Get
                Return ResourceManager.GetString("Entity_Name_inventariosafectaordencompra", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_GarberexValidaNotaCredito() As String
            Get
                Return ResourceManager.GetString("Entity_Name_GarberexValidaNotaCredito", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_GarberexValidaFolioFactura() As String
            Get
                Return ResourceManager.GetString("Entity_Name_GarberexValidaFolioFactura", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_ComprasEnabledForReqCompra() As String
            Get
                Return ResourceManager.GetString("Entity_Name_ComprasEnabledForReqCompra", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_BrararaDisableControlsRecibos() As String
            Get
                Return ResourceManager.GetString("Entity_Name_BrararaDisableControlsRecibos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_MemberDisableControlsRecibos() As String
            Get
                Return ResourceManager.GetString("Entity_Name_MemberDisableControlsRecibos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_deshavilitacamposbonoautobus() As String
            Get
                Return ResourceManager.GetString("Entity_Name_deshavilitacamposbonoautobus", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_IntegradorDeshabilitarGuardar() As String
            Get
                Return ResourceManager.GetString("Entity_Name_IntegradorDeshabilitarGuardar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_IntegradorOcultarMostrarCampos() As String
            Get
                Return ResourceManager.GetString("Entity_Name_IntegradorOcultarMostrarCampos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_IntegradorOcultarMostrarCamposInv() As String
            Get
                Return ResourceManager.GetString("Entity_Name_IntegradorOcultarMostrarCamposInv", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_OcultaCamposEncrip() As String
            Get
                Return ResourceManager.GetString("Entity_Name_OcultaCamposEncrip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_EventosNetBtnCancelarEvento() As String
            Get
                Return ResourceManager.GetString("Entity_Name_EventosNetBtnCancelarEvento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_EventosNetBtnCancelarEvento_SendEmail() As String
            Get
                Return ResourceManager.GetString("Entity_Name_EventosNetBtnCancelarEvento_SendEmail", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_EventosNetLlenarCamposDefault_SendEmail() As String
            Get
                Return ResourceManager.GetString("Entity_Name_EventosNetLlenarCamposDefault_SendEmail", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_DesactivarSiPedidoEstaFacturado() As String
            Get
                Return ResourceManager.GetString("Entity_Name_DesactivarSiPedidoEstaFacturado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_CombinaDatosFront() As String
            Get
                Return ResourceManager.GetString("Entity_Name_CombinaDatosFront", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Entity_Name_InsertInfDes82() As String
            Get
                Return ResourceManager.GetString("Entity_Name_InsertInfDes82", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
