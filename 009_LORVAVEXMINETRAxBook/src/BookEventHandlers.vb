' Routes named event hooks from the eBook edit form to shared handler routines that read the
' form's current document and either lock editing, adjust the UI or run validations.
' ExecuteHandler picks the handler by matching a delegate name against resource strings, and
' GetAvailableHandlers lists the hooks allowed for a license from resource XML. The handlers take
' the form as Object and reach members such as ToolBar, CurDoc and DtGrd through late binding, so
' a wrong member name fails only at run time. Each handler shown catches its own exceptions and
' shows them in a message box instead of passing them on.
Imports System.Windows.Forms
Imports System.Xml
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Partial Public Class BookEventHandlers

#Region " Public Methods "

    ''' <summary>
    ''' Returns the Boolean of handlers that produce one (validations, email sends, updates), and
    ''' True for handlers that return nothing or for a name that matches no case. This lets the
    ''' caller treat False as a veto.
    ''' </summary>
    Public Shared Function ExecuteHandler(ByVal eBookEditForm As System.Windows.Forms.Form, ByVal DelegateName As String, ByVal InParameters As String, ByVal OutParameters As String) As Boolean

        If Not String.IsNullOrEmpty(DelegateName) Then
            ' The name is trimmed and lowercased before matching, so a resource value with
            ' uppercase letters can never match. Select Case runs only the first matching case,
            ' and the Brarara and Member recibos names both go to MemberDisableControlsRecibos.
            Select Case DelegateName.Trim.ToLower
                Case My.Resources.Entity_Name_DisableEditControls
                    DisableEditControls(eBookEditForm)
                Case My.Resources.Entity_Name_ValidImporte
                    Return ValidarImporteContraPagos(eBookEditForm)

                Case My.Resources.Entity_Name_DisableServiceControls
                    AldeviaDisableServiceControls(eBookEditForm)
                Case My.Resources.Entity_Name_SendProjectFinishedEmail
                    Return SendProjectFinishedEmail(eBookEditForm)
                Case My.Resources.Entity_Name_SendTicketsEmail
                    Return SendTicketsEmail(eBookEditForm)
                Case My.Resources.Entity_Name_inventdisableeditcontrols
                    InventDisableEditControls(eBookEditForm)

                Case My.Resources.Entity_Name_UpdateMatriculaFol
                    Return UpdateMatriculaFol(eBookEditForm, InParameters, OutParameters)

                Case My.Resources.Entity_Name_UpdateChildrenEvent
                    Return UpdateChildrenEvent(eBookEditForm)

                Case My.Resources.Entity_Name_EventosNetValidarPago
                    Return PuedeConfirmarOCancelarEvento(eBookEditForm)

                Case My.Resources.Entity_Name_InventValidarDocumento
                    Return InventValidDocument(eBookEditForm)
                Case My.Resources.Entity_Name_InventValidarFM
                    Return InventValidInventarioFisico(eBookEditForm)
                Case My.Resources.Entity_Name_comprasdeshabilitacontroles
                    comprasDeshabilitaControles(eBookEditForm)
                Case My.Resources.Entity_Name_inventariosdeshabilitarclavearticulo
                    InventariosDeshabilitarClaveArticulo(eBookEditForm)
                Case My.Resources.Entity_Name_DisableComprasControls
                    ComprasDisableEditControls(eBookEditForm)
                Case My.Resources.Entity_Name_comprasvalidardocumento
                    Return ComprasValidDocument(eBookEditForm)
                Case My.Resources.Entity_Name_comprasdeshabilitaoc
                    comprasdeshabilitaoc(eBookEditForm)
                Case My.Resources.Entity_Name_inventariosafectaordencompra
                    inventariosafectaordencompra(eBookEditForm)
                Case My.Resources.Entity_Name_GarberexValidaNotaCredito
                    Return GarberexValidaNotaCredito(eBookEditForm)
                Case My.Resources.Entity_Name_GarberexValidaFolioFactura
                    Return GarberexValidaFolioFactura(eBookEditForm)
                Case My.Resources.Entity_Name_ComprasEnabledForReqCompra
                    ComprasEnabledForReqCompra(eBookEditForm)
                Case My.Resources.Entity_Name_BrararaDisableControlsRecibos
                    MemberDisableControlsRecibos(eBookEditForm)
                Case My.Resources.Entity_Name_MemberDisableControlsRecibos
                    MemberDisableControlsRecibos(eBookEditForm)
                Case My.Resources.Entity_Name_deshavilitacamposbonoautobus
                    deshabilitaGrabarIntegrador(eBookEditForm)
                Case My.Resources.Entity_Name_IntegradorDeshabilitarGuardar
                    Call IntegradorDeshabilitarGuardar(eBookEditForm, InParameters)
                Case My.Resources.Entity_Name_IntegradorOcultarMostrarCampos
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters, False)
                Case My.Resources.Entity_Name_IntegradorOcultarMostrarCamposInv
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters, True)
                Case My.Resources.Entity_Name_OcultaCamposEncrip
                    ' When no parameters are given, a fixed semicolon-separated list is used. That
                    ' same list is then passed both to the save-disabling routine and to the
                    ' show/hide routine with the inverted flag.
                    If InParameters Is Nothing OrElse String.IsNullOrEmpty(InParameters.Trim) Then InParameters = "75;76;77;78;79;80;81;98;99;100;101;103"
                    Call IntegradorDeshabilitarGuardar(eBookEditForm, InParameters)
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters, True)
                Case My.Resources.Entity_Name_EventosNetBtnCancelarEvento
                    Return EventosNetCancelarEvento(eBookEditForm)
                Case My.Resources.Entity_Name_EventosNetBtnCancelarEvento_SendEmail
                    EventosNetNotificarCancelacion(eBookEditForm)
                Case My.Resources.Entity_Name_EventosNetLlenarCamposDefault_SendEmail
                    EventosNetLlenarCamposDefault(eBookEditForm)
                Case My.Resources.Entity_Name_DesactivarSiPedidoEstaFacturado
                    DesactivarSiPedidoEstaFacturado(eBookEditForm)
                Case My.Resources.Entity_Name_CombinaDatosFront
                    ' Both this case and the next take their connection from the global eBook
                    ' connection string, not from the form, and their results are not returned, so
                    ' the dispatcher still answers True.
                    combinadatosfront(eBookEditForm, InParameters, OutParameters, LORVAVEX.EVRERA.Global.CONFIG.CONN_STRING_BOOK)
                Case My.Resources.Entity_Name_InsertInfDes82
                    insertinfdes82(eBookEditForm, InParameters, LORVAVEX.EVRERA.Global.CONFIG.CONN_STRING_BOOK)
            End Select
        End If
        Return True

    End Function
    ''' <summary>
    ''' Returns Nothing rather than an empty table when the XML cannot be read or filtered, since
    ''' table is assigned only after every step succeeds.
    ''' </summary>
    Public Shared Function GetAvailableHandlers(ByVal LicenseCode As Integer) As DataTable

        Dim table As DataTable = Nothing

        Try

            Dim ds As New DataSet()
            Dim reader As New XmlTextReader(New IO.StringReader(ResourceStrings.GetString2()))
            ' With the resolver cleared, the reader does not fetch external DTDs or entities
            ' referenced by the resource XML.
            reader.XmlResolver = Nothing
            ds.ReadXml(reader)
            ' Clone copies only the schema of the first table, so the result starts empty and
            ' receives just the imported rows.
            Dim result As DataTable = ds.Tables(0).Clone()
            ' For LicenseCode 5 the filter becomes "licenid = 5", and only current (not deleted)
            ' rows are returned, with no sort order.
            Dim rows As DataRow() = ds.Tables(0).Select(String.Format("licenid = {0}", LicenseCode), String.Empty, DataViewRowState.CurrentRows)
            For index = 0 To rows.Length - 1
                Dim row = rows(index)
                result.ImportRow(row)
            Next

            table = result

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en método BookEventHandlers.GetAvailableHandlers: {0}.", ex.Message))
        End Try

        Return table

    End Function

#End Region

#Region " Handlers "

    ''' <summary>
    ''' Delegates to the toolbar's own DisableEditControls, so the exact set of controls that gets
    ''' locked is decided by the toolbar.
    ''' </summary>
    Public Shared Sub DisableEditControls(ByVal eBookForm As Object)

        Try
            If Not eBookForm Is Nothing Then
                eBookForm.ToolBar.DisableEditControls()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en método BookEventHandlers.DisableEditControls: {0}.", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Evento para proceso APP : 20187224, deshabilita el pedido si esta facturado
    ''' </summary>
    ''' <param name="eBookForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub DesactivarSiPedidoEstaFacturado(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                If eBookForm.CurDoc IsNot Nothing Then
                    If eBookForm.CurDoc.dtEnc IsNot Nothing AndAlso eBookForm.CurDoc.dtEnc.Rows.Count > 0 Then
                        ' The check runs only when the header has an idpedv that is non-blank,
                        ' numeric and greater than zero. For example, "0", "" or "abc" skip it
                        ' silently.
                        If Not String.IsNullOrEmpty(eBookForm.CurDoc.dtEnc.Rows(0)("idpedv").ToString.Trim) AndAlso IsNumeric(eBookForm.CurDoc.dtEnc.Rows(0)("idpedv")) AndAlso CInt(eBookForm.CurDoc.dtEnc.Rows(0)("idpedv")) > 0 Then

                            ' The table name is read from the first FORMA value in the global
                            ' temporary table ##EstadosPedidos. A missing value becomes an empty
                            ' string and raises the exception below, which ends in the message
                            ' box.
                            Dim TB_ESTADO As String = SqlHelper.ExecuteScalar(String.Format("select top 1 FORMA from ##EstadosPedidos"), LORVAVEX.EVRERA.Global.CONFIG.SystemConnectionString)
                            If String.IsNullOrEmpty(TB_ESTADO) Then Throw New Exception("El proceso de calculo de estado no generó la tabla ##EstadosPedidos")

                            ' A second level of indirection: the largest ZMM4905 value in the
                            ' table named above is itself used as the table to query next.
                            ' COALESCE turns an empty table into '' so the guard below catches it.
                            Dim TB_ESTADO_ZMM4905 As String = SqlHelper.ExecuteScalar(String.Format("select coalesce(max(ZMM4905),'') from {0}", TB_ESTADO), LORVAVEX.EVRERA.Global.CONFIG.SystemConnectionString)
                            If String.IsNullOrEmpty(TB_ESTADO_ZMM4905) Then Throw New Exception("El proceso de calculo de estado no generó los datos de la ZMM4905")

                            Dim estadoFacturado As Object
                            ' The discriminant comes from DocumentoActual.Encabezado, not from the
                            ' idpedv value checked above. Single quotes are doubled so a value
                            ' like O'Neil stays inside the SQL literal.
                            estadoFacturado = SqlHelper.ExecuteScalar(String.Format("select top 1 1 from {0} where yzv3p=39 and YBO3O=0 and YBO3W = '{1}'", TB_ESTADO_ZMM4905, Convert.ToString(eBookForm.DocumentoActual.Encabezado.Discriminante).Replace("'", "''")), LORVAVEX.EVRERA.Global.CONFIG.SystemConnectionString)
                            Dim facturado As Boolean
                            ' "select top 1 1" yields 1 when a matching row exists, which CBool
                            ' turns into True. No row gives Nothing, which is treated as not
                            ' invoiced.
                            If Not estadoFacturado Is Nothing AndAlso Not IsDBNull(estadoFacturado) Then
                                facturado = CBool(estadoFacturado)
                            Else
                                facturado = False
                            End If

                            If facturado Then
                                eBookForm.ToolBar.DisableEditControls()
                                MessageBox.Show("Los servicios o la recepcion de Mercancia de este pedido ya fueron facturados !!", "Pedido Facturado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en método BookEventHandlers.DesactivarSiPedidoEstaFacturado: {0}.", ex.Message))
        End Try

    End Sub

    Public Shared Sub InventDisableEditControls(ByVal eBookForm As Object)

        Try

            ' The movement type is read from the header through the toolbar before the null check
            ' that follows it.
            Dim tableName As String = eBookForm.ToolBar.GetEncValue("TipoMov").ToString.Trim
            If Not eBookForm Is Nothing Then
                ' Only the three movement codes listed lock the form. Besides the toolbar edit
                ' controls, the PcEnc header container is disabled, which blocks its child
                ' controls as well.
                If tableName = "IN0AP" Or tableName = "IN0AS" Or tableName = "IN0AE" Then
                    eBookForm.ToolBar.DisableEditControls()
                    eBookForm.PcEnc.Enabled = False
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en método BookEventHandlers.DisableEditControls: {0}.", ex.Message))
        End Try

    End Sub

    Public Shared Sub ComprasEnabledForReqCompra(ByVal eBookForm As Object)

        Try

            If Not eBookForm Is Nothing Then
                Dim tableName As String = eBookForm.ToolBar.GetEncValue("TipoMov").ToString.Trim

                ' Loads the "CPREQ" book and positions it on document number 1, so the comparison
                ' below always uses that first document's "@TipoMov", whatever document the form
                ' shows.
                Dim bDoc As New CLS_Book_Document(New CLS_Book().GetBook("CPREQ"))

                bDoc.SetNumDocto(1)

                If Not bDoc.dtEnc Is Nothing Then
                    If bDoc.dtEnc.Rows.Count > 0 Then
                        ' The form's TipoMov is compared with that of the loaded requisition
                        ' document, and the form is changed only when they are equal and the
                        ' status is exactly "Revisado" (case-sensitive, after trimming).
                        If bDoc.dtEnc.Rows(0).Item("@TipoMov") = tableName Then
                            Dim Estatus As String = eBookForm.ToolBar.GetEncValue("Estatus").ToString.Trim
                            Dim dtg As New DataGridView

                            If Estatus = "Revisado" Then
                                ' The form's own grid replaces the newly created one, so column
                                ' "I" and the header height are changed on the visible grid, and
                                ' the header value "Cerrado" is then set to False.
                                dtg = eBookForm.DtGrd
                                dtg.Columns("I").Visible = False
                                dtg.ColumnHeadersHeight = 33
                                eBookForm.ToolBar.SetEncValue("Cerrado", False)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en método BookEventHandlers.ComprasEnabledForReqCompra: {0}.", ex.Message))
        End Try

    End Sub
#End Region

End Class
