#Region "Imports statements"

Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports System.Windows.Forms

#End Region

Partial Public Class BookEventHandlers

#Region "MultiInstance Book Handlers"
    ''' <summary>
    ''' Actualiza los registros hijos (SDestVta) del documento con los campos del template
    ''' </summary>
    ''' <returns>True o False</returns>
    ''' <remarks>Actualizar Hijos (CALLBACK)</remarks>
    Public Shared Function UpdateChildrenEvent(ByVal eBookEdit) As Boolean
        Try
            Dim FieldsWithIncrement As CLS_Template_Field_Collection
            Dim eBookHijo As CLS_Book_Document

            Dim dsTemplate As CLS_BookDataset
            Dim eBookPadre = eBookEdit
            If eBookPadre.Document.BookInfo.NumDocto <> String.Empty Then
                'Obener el template
                '---------------------------------------------------------------------
                'Aquí se obtiene el template
                Dim miBook As CLS_BookInfo = New CLS_Book().GetBook("SDestVta")
                eBookHijo = New CLS_Book_Document(miBook)
                '---------------------------------------------------------------------
                eBookHijo.SetNumDocto(eBookPadre.Document.BookInfo.NumDocto)
                'Hay que verificar si el objeto no viene nula la tabla
                If eBookHijo.dtEnc IsNot Nothing Then
                    If eBookHijo.dtEnc.Rows.Count > 0 Then

                        'Obtener los campos del template que se actualizarán
                        FieldsWithIncrement = CLS_Template_Field_Collection.getTemplateFields(miBook.Id, "SoLD")
                        Dim numDoctoFiltro As String = Convert.ToString(eBookPadre.Document.BookInfo.NumDocto).Replace("'", "''")
                        dsTemplate = New CLS_BookDataset("SDestVta", String.Format("Select * from SDestVta where NumDocto='{0}'", numDoctoFiltro))
                        'Verificar que el dataset tenga datos
                        If dsTemplate.HeaderTable IsNot Nothing Then
                            If dsTemplate.HeaderTable.Rows.Count > 0 Then
                                Dim miRow As System.Data.DataRow
                                Dim miField As CLS_Template_Fields
                                For Each miRow In dsTemplate.HeaderTable.Rows
                                    For Each miField In FieldsWithIncrement
                                        If String.Compare(miField.FieldName, "id", True) = 0 Then Continue For
                                        If String.Compare(miField.FieldName, "NumDocto", True) = 0 OrElse String.Compare(miField.FieldName, "NumRemision", True) = 0 Then Continue For
                                        miRow.Item(miField.FieldName) = eBookHijo.dtEnc.Rows(0).Item(miField.FieldName)
                                    Next
                                Next
                                'Grabar el dataset en la BD
                                dsTemplate.Update()
                            End If
                        End If
                        'Actualizar también los registros de la misma remisión
                        If Not IsDBNull(eBookHijo.dtEnc.Rows(0).Item("NumRemision")) AndAlso IsNumeric(eBookHijo.dtEnc.Rows(0).Item("NumRemision")) AndAlso CInt(eBookHijo.dtEnc.Rows(0).Item("NumRemision")) > 0 Then
                            dsTemplate = New CLS_BookDataset("SDestVta", String.Format("Select * from SDestVta where NumRemision='{0}' and NumDocto<>'{1}'", Convert.ToString(eBookHijo.dtEnc.Rows(0).Item("NumRemision")).Replace("'", "''"), numDoctoFiltro))
                            If dsTemplate.HeaderTable IsNot Nothing Then
                                If dsTemplate.HeaderTable.Rows.Count > 0 Then
                                    For Each miRow2 As System.Data.DataRow In dsTemplate.HeaderTable.Rows
                                        For Each miField2 As CLS_Template_Fields In FieldsWithIncrement
                                            If String.Compare(miField2.FieldName, "id", True) <> 0 AndAlso String.Compare(miField2.FieldName, "NumDocto", True) <> 0 AndAlso String.Compare(miField2.FieldName, "NumRemision", True) <> 0 Then
                                                miRow2.Item(miField2.FieldName) = eBookHijo.dtEnc.Rows(0).Item(miField2.FieldName)
                                            End If
                                        Next
                                    Next
                                    'Grabar el dataset en la BD
                                    dsTemplate.Update()
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            eBookPadre = Nothing
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    Public Shared Function PuedeConfirmarOCancelarEvento(ByVal eBookEdit) As Boolean
        Try
            Dim evento As String
            Dim Sistema As CLS_SystemInfo
            'Procesar el Evento
            evento = eBookEdit.Editor.TextboxValue("txtEstadoDoc")

            If String.Compare(evento, "Confirm", True) = 0 OrElse String.Compare(evento, "Cancelar", True) = 0 Then
                ' llamar al acceso a datos
                Sistema = New CLS_System().GetEntityObject("SISTEMA")
                If Not Sistema Is Nothing Then
                    If Sistema.Id > 0 Then
                        Dim thisPerms As CLS_PERMISOS
                        thisPerms = CLS_PERMISOS.GetAllPerms_(Sistema.Id, _
                            gUsuario.ID, gUsuario.Puesto, gUsuario.GroupId)

                        If Not thisPerms Is Nothing Then
                            If Not thisPerms(0) Then
                                MessageBox.Show("No tiene permiso para confirmar pedidos")
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
            'Si llegamos hasta aqui no hay Nada que evitare el Evento
            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al precargarEventos por Template:{0}", ex.Message))
        End Try
    End Function

    Public Shared Sub InventariosDeshabilitarClaveArticulo(ByVal eBookForm)
        Try

            If eBookForm IsNot Nothing Then
                eBookForm.Editor.SetTextboxEnabledProperty("txtPartida", True)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al deshabilitar el Numero de Partida:{0}", ex.Message))
        End Try
    End Sub

    Public Shared Sub comprasdeshabilitaoc(ByVal eBookForm)
        Try
            Dim dtValidation As New DataTable
            Dim noOC As String
            Dim dtESval As Boolean = False
            Dim dtValidation2 As DataTable
            dtValidation = SqlHelper.ExecuteDatatable("select * from systemconfiguration where systemkey='enablepurchase'", CONFIG.SystemConnectionString)
            Dim estatus As String = eBookForm.Editor.TextboxValue("txtEstadoDoc").ToString.Trim
            If dtValidation IsNot Nothing Then
                If dtValidation.Rows.Count > 0 Then
                    If dtValidation.Rows(0)("systemvalue").ToString.Trim = String.Empty Then
                    Else
                        dtESval = True
                    End If
                End If
            End If
            If dtESval = True Then
                If estatus <> "Pendiente" Then
                    SqlHelper.ExecuteNonQuery(String.Format("update documentos set docota=1 where prefijodoc='PE' and numdocto='{0}'", eBookForm.Editor.TextboxValue("txtOc").ToString.Trim.Replace("'", "''")), CONFIG.SystemConnectionString)
                End If
            End If

            noOC = eBookForm.Editor.TextboxValue("txtOc").ToString.Trim
            If Not eBookForm Is Nothing Then
                If Not String.IsNullOrEmpty(noOC) Then
                    eBookForm.Editor.SetTextboxEnabledProperty("txtOc", True)
                    If noOC <> String.Empty And dtESval = True Then
                        Dim enable As Boolean = False
                        Dim querystring As String = String.Format("select * from documentos where prefijodoc='PE' and numdocto='{0}'", noOC.Replace("'", "''"))
                        dtValidation2 = New DataTable
                        dtValidation2 = SqlHelper.ExecuteDatatable(querystring, CONFIG.SystemConnectionString)
                        If dtValidation2 IsNot Nothing AndAlso dtValidation2.Rows.Count > 0 Then
                            If dtValidation2.Rows(0)(0).ToString = "FINALIZADO" Then
                                enable = True
                            End If
                        End If
                        If enable = False Then
                            If Not estatus = "Pendiente" Then
                                SqlHelper.ExecuteNonQuery(String.Format("update documentos set docota=0 where prefijodoc='PE' and numdocto='{0}'", noOC.Replace("'", "''")), CONFIG.SystemConnectionString)
                            End If

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al deshabilitar el folio de la orden de compra:{0}", ex.Message))
        End Try
    End Sub

    Public Shared Sub inventariosafectaordencompra(ByVal eBookForm)
        Try

            Dim docrec As String
            docrec = eBookForm.Editor.TextboxValue("txtOc").ToString.Trim
            If docrec <> String.Empty Then
                If Not docrec = String.Empty Then
                    Dim intCount As Integer

                    Dim dtValidation As System.Data.DataTable
                    dtValidation = New DataTable
                    dtValidation = SqlHelper.ExecuteDatatable("select * from systemconfiguration where systemkey='enablepurchase'", CONFIG.SystemConnectionString)
                    If dtValidation IsNot Nothing Then
                        If dtValidation.Rows.Count > 0 Then
                            If dtValidation.Rows(0)("systemvalue").ToString.Trim = String.Empty Then
                            Else
                                intCount = SqlHelper.ExecuteScalar(String.Format("select sum(cantidad) from SPartidasRecepcion where NumDocto='{0}'", docrec.Replace("'", "''")), CONFIG.SystemConnectionString)
                                SqlHelper.ExecuteNonQuery(String.Format("Update documentos set observacion1='{0}', docota=100, facturado='{0}' where prefijodoc='PE' and numdocto='{1}'", intCount, docrec.Replace("'", "''")), CONFIG.SystemConnectionString)
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al deshabilitar el folio de la orden de compra:{0}", ex.Message))
        End Try
    End Sub

    Public Shared Function GarberexValidaNotaCredito(ByVal eBookForm) As Boolean
        Try
            Dim TextNotaCredito As String
            Dim ItemNoFactura As String
            Dim MontoNotaCredito As String
            Dim dtArtNotasCred As DataTable
            Dim dtArtReferenciado As System.Data.DataTable
            Dim dtNumFactura As System.Data.DataTable
            GarberexValidaNotaCredito = True
            TextNotaCredito = eBookForm.Editor.TextboxValue("txtNumFacturaNC").ToString.Trim
            ItemNoFactura = eBookForm.Editor.TextboxValue("txtNumeroFac").ToString.Trim
            MontoNotaCredito = eBookForm.Editor.TextboxValue("Monto").ToString.Trim
            If eBookForm Is Nothing Then
                Return GarberexValidaNotaCredito
            End If
            If IsNumeric(ItemNoFactura) And TextNotaCredito <> String.Empty Then
                dtArtNotasCred = SqlHelper.ExecuteDatatable("select * from administracion_vars_sistema where nombre='Productos Nota'", CONFIG.SystemConnectionString)
                dtArtReferenciado = SqlHelper.ExecuteDatatable(String.Format("select * from notas_credito where folio='{1}'", dtArtNotasCred.Rows(0)("systemvalue").ToString(), TextNotaCredito.Replace("'", "''")), CONFIG.SystemConnectionString)
                dtNumFactura = SqlHelper.ExecuteDatatable(String.Format("select * from notas_credito_lista where NoFactura='{0}' and folio='{1}' and articulo='{2}'", dtArtReferenciado.Rows(0)("systemvalue").ToString(), TextNotaCredito.Replace("'", "''"), ItemNoFactura.Replace("'", "''")), CONFIG.SystemConnectionString)
                If MontoNotaCredito > dtNumFactura.Rows(0)("Monto") Then
                    GarberexValidaNotaCredito = False
                    MessageBox.Show(String.Format("El folio de factura {0}, Articulo No. {1} debe de ser menor a {2}", TextNotaCredito, ItemNoFactura, dtNumFactura.Rows(0)("Monto").ToString))
                End If
            End If
            Return GarberexValidaNotaCredito
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al validar la nota de credito:{0}", ex.Message))
        End Try
    End Function
    Public Shared Function GarberexValidaFolioFactura(ByVal eBookForm) As Boolean
        Try
            Dim Numdocto As String
            Dim Ndocto As String
            Dim dtEspecificGrid As DataTable = CType(CType(eBookForm.DetailGrid, DataGridView).DataSource, DataTable)

            Dim rows As DataRow() = dtEspecificGrid.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
            Dim Count As Integer
            Dim row As DataRow
            If rows IsNot Nothing Then
                If rows.Length > 0 Then
                    For Count = 0 To rows.Length - 1
                        row = rows(Count)
                        Try
                            Ndocto = row("Ndocto")
                        Catch
                            Ndocto = String.Empty
                        End Try
                        If Ndocto = String.Empty Then
                            row("Numdocto") = 0
                            row("Especifico1") = String.Empty
                        End If
                    Next
                End If
            End If

            Numdocto = eBookForm.Editor.TextboxValue("txtNumdocto").ToString.Trim
            If String.IsNullOrEmpty(Numdocto) Then
                If rows IsNot Nothing Then
                    If rows.Length > 0 Then
                        For Each row2 As DataRow In rows
                            Try
                                Ndocto = row2("Ndocto")
                            Catch
                                Ndocto = String.Empty
                            End Try
                            If Ndocto = String.Empty Then
                                MessageBox.Show("Falta el folio de la Factura en las Partidas")
                                Return False
                            End If
                        Next
                    End If
                End If
            Else
                Return True
            End If
            Return True

        Catch ex As Exception
            MsgBox(String.Format("Error:{0}", ex.Message))
        End Try
    End Function
#End Region
End Class
