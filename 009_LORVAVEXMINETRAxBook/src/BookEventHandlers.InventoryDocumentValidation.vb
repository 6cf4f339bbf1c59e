' Checks an inventory document before it is saved, using the form's detail grid, its document
' number and its work-order (frontier) text box. When the saved header matches the number and a
' frontier integration is named, each requested quantity is taken from the matching lines of the
' frontier document. That document is then saved as "Autorizada" if any quantity remains on it, or
' "Concluida" if none does, and grid rows whose request is fully covered are deleted. Every other
' case falls through to a per-row check of the output unit and a nonzero quantity. Any exception
' is shown in a message box.
Imports LORVAVEX.MINETRA.xBook.My
Imports System.Data
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Partial Public Class BookEventHandlers

#Region "---> Inventarios"

#Region "---> Documentos (Incluye las integraciones)"
	''' <summary>
	''' eBookForm has no declared type, so its members are bound at run time. It must expose
	''' dgvDetail, txtOrdenTrabajo, txtDocumento and txtDocumentoFrontera. Returns True when the
	''' document may go on, and False after showing a message.
	''' </summary>
	Public Shared Function InventValidDocument(ByVal eBookForm) As Boolean
		Try
			Dim dgvDetails As DataGridView = eBookForm.dgvDetail
			' A grid with one row or fewer is rejected, so a grid holding a single row also fails
			' here.
			If dgvDetails.RowCount <= 1 Then
				MessageBox.Show("No existe detalle agregado al documento.") : Return False
			End If
			'obtiene los valores del documento. 
			Dim xIntegrationOT As String = eBookForm.txtOrdenTrabajo.Text.Trim()
			Dim Documento As CLS_Book_Document
			Documento = New CLS_Book_Document((New CLS_Book()).GetBook("Documentos_Inventario_Encabezado"))
			' The text is converted to Integer implicitly. Non-numeric text throws and ends in the
			' outer Catch.
			Dim Numdocto As Integer = eBookForm.txtDocumento.Text.Trim()
			Documento.SetNumDocto(Numdocto)
			'Si el número de documento corresponde al encabezado
			If Documento.dtEnc IsNot Nothing AndAlso Documento.dtEnc.Rows.Count > 0 AndAlso (Numdocto.ToString() = Documento.dtEnc.Rows(0)("Numdocto") OrElse Numdocto.ToString() = Documento.dtEnc.Rows(0)("Numdocto")) Then
				' The integration path runs only when this header table name is non-empty and the
				' work-order text box is not blank.
				Dim IntegrationOT As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("Documentos_Inventario_Encabezado")
				If xIntegrationOT.Length > 0 Then
					If (Not String.IsNullOrEmpty(IntegrationOT)) Then
						' Single quotes in the typed text are doubled so the text stays inside the
						' SQL string literal.
						Dim xOrdenTrabajo As New CLS_BookDataset("Documentos_Inventario_Encabezado", "SELECT * FROM Encabezado_Integraciones WHERE [Documento] = '" & xIntegrationOT.Replace("'", "''") & "'")
						Dim DocumentoFrontera As CLS_Book_Document
						DocumentoFrontera = New CLS_Book_Document((New CLS_Book()).GetBook("Documentos_Inventario_Encabezado"))
						If Not (xOrdenTrabajo.HeaderTable Is Nothing) Then
							'Valida que exista la Integración 
							If xOrdenTrabajo.HeaderTable.Rows.Count > 0 Then
								' Only the first integration row is used, and its no_requisa
								' selects which frontier document is loaded.
								DocumentoFrontera.SetNumDocto(xOrdenTrabajo.HeaderTable.Rows(0)("no_requisa")) 'Actualiza el ID del documento
								'obtiene el ID del documento de la Frontera
								Dim IdDocumentoIntegration As Integer = 0
								If eBookForm.txtDocumentoFrontera.Text <> String.Empty Then
									' Non-numeric text in the frontier box throws here and is
									' reported by the outer Catch.
									IdDocumentoIntegration = Convert.ToInt32(eBookForm.txtDocumentoFrontera.Text)
								End If
								'Valida si el Documento Integración está en la Frontera
								Dim DocumentoIntegration As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM Encabezado_Integraciones WHERE [Documento] = '{0}' AND [No_requisa] = '{1}';", xIntegrationOT.Replace("'", "''"), IdDocumentoIntegration), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
								' The count must match both the document and the frontier number.
								' When it is zero, the Else branch acts only if no frontier number
								' was typed.
								If DocumentoIntegration > 0 Then

									Dim sqlDetalleFrontera As String = String.Format("SELECT * FROM Partidas_Integraciones WHERE [Documento] = '{0}' AND [No_Requisa] = '{1}';", xIntegrationOT.Replace("'", "''"), IdDocumentoIntegration)
									Dim dtDetalleFrontera As New DataTable
									dtDetalleFrontera = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sqlDetalleFrontera, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
									Dim ExisteFormDocIntegration As Boolean = False
									Dim idxFormDocIntegration As Integer

									'Recorrer los detalles para verificar que la frontera contenga la Forma tabla relacionada con el Documento Integración 
									For Each dr As DataRow In dtDetalleFrontera.Rows
										' The query already filtered on this number, so the flag
										' is True whenever a returned row carries the same value.
										If dr("No_Requisa") = IdDocumentoIntegration Then
											ExisteFormDocIntegration = True
											idxFormDocIntegration = dr("No_requisa")
										End If
									Next

									'Valida si la frontera tiene la Integracion tipo Pedido 
									If xOrdenTrabajo.HeaderTable.Rows(0)("Clase") = "Documentos_Inventario_Encabezado" AndAlso Not ExisteFormDocIntegration Then
										' A frontier of the inventory-document class must have a
										' detail row for the typed number, or the document is
										' refused.
										MsgBox("El número de documento frontera " & xIntegrationOT & " no existe, o no está relacionado con la forma tabla de la transacción actual", MsgBoxStyle.OkOnly) : Return False
									End If

									'Valida si la frontera tiene la integración tipo OT
									If xOrdenTrabajo.HeaderTable.Rows(0)("Clase") = "Integraciones_Ordenes_de_Trabajo_Encabezado" OrElse xOrdenTrabajo.HeaderTable.Rows(0)("Clase") = "Integraciones_Mantenimiento_Encabezado" Then
										' The grid values are copied into a working table so
										' requests can be reduced without changing grid cells.
										' Remanente is filled with 0. A missing column name makes
										' the cell lookup throw.
										Dim dtDetalles As New DataTable
										dtDetalles.Columns.Add("Clave")
										dtDetalles.Columns.Add("Solicitada")
										dtDetalles.Columns.Add("Remanente")
										dtDetalles.Columns.Add("ClaveContable")
										dtDetalles.Columns.Add("Unidad")
										dtDetalles.Columns.Add("LinkDetalle")
										dtDetalles.Columns.Add("IdActivo")
										dtDetalles.Columns.Add("Notas")
										dtDetalles.Columns.Add("Urgencia")

										For i As Integer = 0 To dgvDetails.Rows.Count - 1
											dtDetalles.Rows.Add(dgvDetails.Rows(i).Cells("Clave").Value, dgvDetails.Rows(i).Cells("Solicitada").Value, 0, dgvDetails.Rows(i).Cells("ClaveContable").Value, dgvDetails.Rows(i).Cells("Unidad").Value, dgvDetails.Rows(i).Cells("LinkDetalle").Value, dgvDetails.Rows(i).Cells("IdActivo").Value, dgvDetails.Rows(i).Cells("Notas").Value, dgvDetails.Rows(i).Cells("urgencia").Value)
										Next

										' Every grid line is compared with every frontier line by
										' key. If two frontier lines share a key, the request left
										' over after the first one is applied to the second.
										For Each drDetalles As DataRow In dtDetalles.Rows
											For Each drDetOT As DataRow In DocumentoFrontera.dtDet.Rows
												If drDetOT("Interno") = drDetalles("Clave").ToString() Then
													If drDetOT("Cantidad") > 0 Then
														' A nonzero frontier number counts as True. The
														' quantity already recorded under that file number
														' is added back before the request is subtracted.
														If IdDocumentoIntegration Then
															Dim sql As String = String.Format("SELECT SUM(CANTIDAD) FROM PARTIDAS_INVENTARIO_FORMAS WHERE [EXPEDIENTE]={0} AND [INTERNO]='{1}'", IdDocumentoIntegration, drDetOT("Interno").ToString().Replace("'", "''"))
															Dim total As Double = 0
															total = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
															drDetOT("Cantidad") = drDetOT("Cantidad") + total - CDbl(drDetalles("Solicitada").ToString())
														Else
															drDetOT("Cantidad") -= CDbl(drDetalles("Solicitada").ToString())
														End If

														' With 4 left and 7 requested, Cantidad becomes -3,
														' so faltante is 3, Cantidad is clamped to 0 and 3
														' stay requested.
														Dim faltante As Double = Math.Max(0, -CDbl(drDetOT("Cantidad")))
														If drDetOT("Cantidad") < 0 Then
															drDetOT("Cantidad") = 0
														End If
														' What remains requested is the part of the request
														' the linked quantity could not cover. With 6
														' requested and 8 left, this gives 0.
														drDetalles("Solicitada") = faltante
													Else
														' When the frontier line has nothing left, it
														' restarts from its own Solicitada. With 10 there
														' and 4 requested, Cantidad becomes 6 and the
														' request becomes -6, which later counts as covered.
														drDetOT("Cantidad") = drDetOT("Solicitada") - CDbl(drDetalles("Solicitada").ToString())
														If drDetOT("Cantidad") < 0 Then
															drDetOT("Cantidad") = 0
														End If
														drDetalles("Solicitada") = CDbl(drDetalles("Solicitada").ToString()) - drDetOT("Solicitada")
													End If
												End If
											Next
										Next

										'Verifica si quedó remanente en el Documento frontera para que quede como Autorizada en la partida de la Frontera 
										Dim DetalleAutorizado As Boolean = False
										' A single line with a positive quantity is enough to keep
										' the frontier document authorized.
										For Each drDoct As DataRow In DocumentoFrontera.dtDet.Rows
											If drDoct("Cantidad") > 0 Then DetalleAutorizado = True
										Next

										If DetalleAutorizado Then
											' The status and reason are set before Save, so the
											' saved header carries them.
											DocumentoFrontera.dtEnc.Rows(0)("Status") = "Autorizada"
											DocumentoFrontera.dtEnc.Rows(0)("Motivo_Cancelacion") = "LayOut"
											DocumentoFrontera.Save()
										Else
											DocumentoFrontera.dtEnc.Rows(0)("Status") = "Concluida"
											DocumentoFrontera.Save()
										End If

										' The grid must be bound to a DataTable, or this
										' assignment fails.
										Dim xdt As DataTable
										xdt = dgvDetails.DataSource
										Dim drdg As DataRow()

										' An empty filter with CurrentRows returns the rows that
										' are not yet deleted, as an array. Deleting rows while
										' looping over the array therefore does not disturb the
										' loop.
										drdg = xdt.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
										Dim cubiertas As New System.Collections.Generic.List(Of DataRow)
										For i As Integer = 0 To dtDetalles.Rows.Count - 1
											' Grid row i is paired with working row i by position.
											' A grid row with no bound DataRowView is skipped.
											Dim drv As DataRowView = TryCast(dgvDetails.Rows(i).DataBoundItem, DataRowView)
											If drv IsNot Nothing AndAlso CDbl(dtDetalles.Rows(i)("Solicitada").ToString()) <= 0 Then cubiertas.Add(drv.Row)
										Next
										If Not drdg Is Nothing Then
											If drdg.Length > 0 Then
												For Each row As DataRow In drdg
													' Delete only marks the row, and it is dropped when
													' the table's changes are accepted or saved. Rows whose
													' adjusted request is at zero or below are treated as
													' fully covered.
													If row("Solicitada") <= 0 OrElse cubiertas.Contains(row) Then row.Delete()
												Next
											End If
										End If
										' Returning here skips the manual unit and quantity checks
										' below.
										Return True
									End If
								Else
									' If a frontier number was typed but not found, nothing is
									' adjusted, yet the method still returns True further down.
									If IdDocumentoIntegration = 0 Then
										Dim dtDetalles As New DataTable
										dtDetalles.Columns.Add("Clave")
										dtDetalles.Columns.Add("Solicitada")
										dtDetalles.Columns.Add("Remanente")
										dtDetalles.Columns.Add("ClaveContable")
										dtDetalles.Columns.Add("Unidad")
										dtDetalles.Columns.Add("LinkDetalle")
										dtDetalles.Columns.Add("IdActivo")
										dtDetalles.Columns.Add("Notas")
										dtDetalles.Columns.Add("Urgencia")

										For i As Integer = 0 To dgvDetails.Rows.Count - 1
											dtDetalles.Rows.Add(dgvDetails.Rows(i).Cells("Clave").Value, dgvDetails.Rows(i).Cells("Solicitada").Value, 0, dgvDetails.Rows(i).Cells("ClaveContable").Value, dgvDetails.Rows(i).Cells("Unidad").Value, dgvDetails.Rows(i).Cells("LinkDetalle").Value, dgvDetails.Rows(i).Cells("IdActivo").Value, dgvDetails.Rows(i).Cells("Notas").Value, dgvDetails.Rows(i).Cells("urgencia").Value)
										Next

										For Each drDetalles As DataRow In dtDetalles.Rows
											For Each drDetOT As DataRow In DocumentoFrontera.dtDet.Rows
												If drDetOT("Interno") = drDetalles("Clave").ToString() Then
													If drDetOT("Cantidad") > 0 Then
														' There is no add-back of earlier quantities on this
														' path, because no frontier number was given.
														drDetOT("Cantidad") = drDetOT("Cantidad") - CDbl(drDetalles("Solicitada").ToString())
														Dim faltante As Double = Math.Max(0, -CDbl(drDetOT("Cantidad")))
														If drDetOT("Cantidad") < 0 Then
															drDetOT("Cantidad") = 0
														End If
														drDetalles("Solicitada") = faltante
													Else
														drDetOT("Cantidad") = drDetOT("Solicitada") - CDbl(drDetalles("Solicitada").ToString())
														If drDetOT("Cantidad") < 0 Then
															drDetOT("Cantidad") = 0
														End If
														drDetalles("Solicitada") = CDbl(drDetalles("Solicitada").ToString()) - drDetOT("Solicitada")
													End If
												End If
											Next
										Next

										'Verifica si quedó remanente en el Documento frontera para que quede como Autorizada en la partida de la Frontera 
										Dim DetalleAutorizado As Boolean = False
										For Each drDoct As DataRow In DocumentoFrontera.dtDet.Rows
											If drDoct("Cantidad") > 0 Then DetalleAutorizado = True
										Next

										If DetalleAutorizado Then
											DocumentoFrontera.dtEnc.Rows(0)("Status") = "Autorizada"
											DocumentoFrontera.dtEnc.Rows(0)("Motivo_Cancelacion") = "LayOut"
											DocumentoFrontera.Save()
										Else
											DocumentoFrontera.dtEnc.Rows(0)("Status") = "Concluida"
											DocumentoFrontera.Save()
										End If

										Dim xdt As DataTable
										xdt = dgvDetails.DataSource
										Dim drdg As DataRow()

										drdg = xdt.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
										Dim cubiertas As New System.Collections.Generic.List(Of DataRow)
										For i As Integer = 0 To dtDetalles.Rows.Count - 1
											Dim drv As DataRowView = TryCast(dgvDetails.Rows(i).DataBoundItem, DataRowView)
											If drv IsNot Nothing AndAlso CDbl(dtDetalles.Rows(i)("Solicitada").ToString()) <= 0 Then cubiertas.Add(drv.Row)
										Next
										If Not drdg Is Nothing Then
											If drdg.Length > 0 Then
												For Each row As DataRow In drdg
													If row("Solicitada") <= 0 OrElse cubiertas.Contains(row) Then row.Delete()
												Next
											End If
										End If
									End If
									' Reached whenever the count found no match, whether or not an
									' adjustment ran. It skips the manual checks.
									Return True
								End If
							End If
						End If
					End If
				End If
			End If
			'va en el caso de que las partidas no vengan de Ordenes de trabajo o partidas son agregadas manualmente
			Dim drdgseleccionados As DataRow()
			' Reached when the header does not match, no work order is typed, no integration row
			' exists, or the frontier is not a work-order or maintenance class.
			drdgseleccionados = (CType(dgvDetails.DataSource, DataTable)).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
			If Not drdgseleccionados Is Nothing Then
				If drdgseleccionados.Length > 0 Then
					For Each row As DataRow In drdgseleccionados
						' The unit check receives the whole grid but is called once for each row,
						' so it repeats per row.
						If Not xBook.Inventarios_ValidaUnidadSalida(eBookForm, dgvDetails) Then Return False
						Dim sClave As String = row("Clave").ToString()
						Dim bQuantity As Double

						' An empty or unconvertible quantity is read as 0 and then rejected.
						Try : bQuantity = row("Solicitada") : Catch : bQuantity = 0 : End Try
						If bQuantity = 0 Then
							MessageBox.Show(String.Format("No tiene Cantidad asignada a la Clave : {0}", sClave)) : Return False
						End If
					Next
				End If
			End If

			Return True

		Catch ex As Exception
			' After the message the function ends without a Return, so it yields the Boolean
			' default, False.
			MessageBox.Show(String.Format("No se pudo Verificar la Validex del Documento. {0}", ex.Message))
		End Try
	End Function
#End Region

#End Region


End Class
