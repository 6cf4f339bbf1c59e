Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.XtraLayout

Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ProgramReports
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.eBook.FormDialogs
Imports DataGridEx

Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Linq

Partial Public Class xCRC150410
	Inherits MinetraGeneralXtraForm

#Region " Private Properties "
	<System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)>
	Private y As LayoutControlItem
	<System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)>
	Private lb As CLS_BookDataset
	<System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)>
	Private dck As CLS_WelraviaConfigurationInfo
	<System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)>
	Private dcl As Integer
	<System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)>
	Private dcm As Integer
#End Region ' Private Properties

#Region "Public Functions"

	Private Function BindAdditionalFields() As Boolean
		Dim ctrlXtraUserControl As Object = Nothing
		Dim tabPageIndex As Integer
		Dim x As CLS_CustomerAdditionalInfo
		Dim headerControl As BookHeaderXtraUserControl

		Try
			If (Me.xtraTabControlAdditionalTables.TabPages.Count > 1 AndAlso AdditionalBooks.Count > 0) Then
				For tabPageIndex = 1 To (Me.xtraTabControlAdditionalTables.TabPages.Count - 1) Step 1

					ctrlXtraUserControl = Me.xtraTabControlAdditionalTables.TabPages(tabPageIndex).Controls(0)
					If (Not ctrlXtraUserControl Is Nothing) Then
						If (GetType(BookHeaderXtraUserControl).Equals(ctrlXtraUserControl.GetType)) Then
							headerControl = CType(ctrlXtraUserControl, BookHeaderXtraUserControl)
							x = Nothing
							For Each bookInfo As CLS_CustomerAdditionalInfo In AdditionalBooks
								If (bookInfo.BookId = headerControl.Book.Id) Then
									x = bookInfo
									Exit For
								End If
							Next
							If (Not x Is Nothing) Then
								headerControl.objDocumentUI.WriteinHeaderField(x.RelationFieldName, Me.ClientId)
								headerControl.Save()
							End If
						ElseIf (GetType(TabularBookXtraUserControl).Equals(ctrlXtraUserControl.GetType)) Then
							Dim tabularControl As TabularBookXtraUserControl
							Dim rowIndex As Integer
							Dim Rows As DataRow()
							tabularControl = CType(ctrlXtraUserControl, TabularBookXtraUserControl)

							x = Nothing
							For Each bookInfo As CLS_CustomerAdditionalInfo In AdditionalBooks
								If (bookInfo.BookId = tabularControl.Book.Id) Then
									x = bookInfo
									Exit For
								End If
							Next

							If (Not x Is Nothing) Then
								Rows = CType(tabularControl.BookGridControl.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
								For rowIndex = 0 To (Rows.Length - 1) Step 1
									Rows(rowIndex)(x.RelationFieldName) = Me.ClientId
								Next
								tabularControl.BookDataset.Update()
							End If
						End If
					End If
				Next
			End If
			BindAdditionalFields = True
		Catch ex As Exception
			MessageBox.Show(String.Format("No se pudieron asociar los campos adicionales Capturados.[{0}]", ex.Message))
		End Try
	End Function
#End Region ' Publics Methods

#Region " Event Procedures xbtnCreateReport"
	Private Sub xbtnCreateReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
		If (bEnableEvents = True) Then
			bEnableEvents = False
			Cursor = Cursors.WaitCursor
			Try

				If (BindAdditionalFields() = True) Then
					Me.CreateReportByCustomer("RPT_9._JUN_CREDIT", Me.ClientId, Me.BookId)
				Else
					MessageBox.Show("No se pudieron guardar los datos capturados en los libros adicionales.")
				End If
			Catch ex As Exception
				MessageBox.Show(String.Format("Ocurrió el siguiente error al generar el documento.[{0}]", ex.Message))
			Finally
				SetProgramMessage(String.Empty)
				bEnableEvents = True
				Cursor = Cursors.Arrow
			End Try
		End If
	End Sub
#End Region

#Region " Event Procedures eBook Sender "
#Region " Sender eBook Tool Bar Items "
	Private Sub CreateReportByCustomer(ByVal strReportCode As String, ByVal CustomerId As Integer, ByVal iCurrentBookId As Integer)

		Dim strIndex As String
		Dim r As DataRow
		Dim p As CLS_EmailTemplateInfo
		Dim objEmailSender As String

		Try
			If (Not String.IsNullOrEmpty(strReportCode) AndAlso CustomerId > 0 AndAlso iCurrentBookId > 0) Then
				'Obtenemos los destinatarios 
				Dim dtCustomerInfo As DataTable
				dtCustomerInfo = Me.lb.HeaderTable
				If (Not dtCustomerInfo Is Nothing AndAlso dtCustomerInfo.Rows.Count > 0) Then
					Dim dtEmail As DataTable
					dtEmail = CreateEmailsTable(dtCustomerInfo)
					If (Not dtEmail Is Nothing AndAlso dtEmail.Rows.Count > 0) Then
						Dim iEmailId As Integer

						'Obtenemos la plantilla 
						Dim objEmailTemplate As New CLS_EmailTemplate
						p = objEmailTemplate.GetEmailTemplate(CustomerId)
						SetProgramMessage("Generando documento Recibo de pago de Letra de Cambio...")
						For Each r In dtEmail.Rows
							objEmailSender = r("EmailSender").ToString.Trim
							strIndex = r("CustomerName").ToString.Trim
							iEmailId = 0
							If Not IsDBNull(r("Index")) Then
								If IsNumeric(r("Index")) AndAlso CInt(r("Index")) > 0 Then
									iEmailId = CInt(r("Index"))
								End If
							End If

							' Generamos Archivos PDF
							If (iEmailId > 0) Then
								If (Not String.IsNullOrEmpty(objEmailSender) AndAlso CLS_Email.IsValidEmailAddress(objEmailSender)) Then
									Dim strSubject As String
									Dim sTo As New List(Of String)
									sTo.Add(objEmailSender)
									Dim sAttachments As New List(Of String)
									SetProgramMessage("Creando PDF...")
									Dim strPDFFileName As String = Me.CreatePDFReport(iEmailId, iCurrentBookId, strReportCode)

									' Generamos los correos 
									If Not String.IsNullOrEmpty(strPDFFileName) Then
										sAttachments.Add(strPDFFileName)
										SetProgramMessage(String.Format("Creando documento de Recibo de pago de Letra de Cambio para [{0}].", strIndex))
										strSubject = p.Body
										strSubject = Replace(strSubject, "[AGENT_FIRST_NAME]", gUsuario.Nombre)

										Dim objPasswordDataset As New CLS_BookDataset(New CLS_PasswordsTable().BookName, String.Format("SELECT [{0}] FROM [{1}]", Replace(gUsuario.Iniciales, "]", "]]"), New CLS_PasswordsTable().BookName))
										If objPasswordDataset.HeaderTable IsNot Nothing AndAlso objPasswordDataset.HeaderTable.Rows.Count > 0 AndAlso objPasswordDataset.HeaderTable.Columns.Contains(gUsuario.Iniciales) Then
											strSubject = Replace(strSubject, "[AGENT_PASSWORD]", objPasswordDataset.HeaderTable.Rows(0)(gUsuario.Iniciales).ToString.Trim)
										End If

										CLS_Email.SendEmailMessage(dck.SmtpServer, dck.SmtpPort, _
										dck.SmtpLogin, dck.SmtpPass, p.EmailSender, p.DisplayName, _
										sTo, p.Subject, strSubject, False, True, sAttachments, dck.SmtpSSL)

										Try
											If System.IO.File.Exists(strPDFFileName) = True Then
												System.IO.File.Delete(strPDFFileName)
											End If
										Catch
										End Try

									Else
										MessageBox.Show(String.Format("No existe el archivo requerido 1 para [{0}] documento Recibo de pago de Letra de Cambio, por lo tanto no fue generado correctamente.", strIndex))
									End If
								Else
									MessageBox.Show(String.Format("No se creo el documento de Recibo de pago de Letra de Cambio para [{0}] por que las direcciones de correo son incorrectas.", strIndex), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Return
								End If
							End If
						Next
						MessageBox.Show("Proceso terminado.", "Reportes", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
				Else
					MessageBox.Show("No se tienen los datos capturados por favor guarde los cambios e intente nuevamente.")
				End If
			Else
				MessageBox.Show("Se requieren datos válidos para generar el documento Recibo de pago de Letra de Cambio.")
			End If
		Catch ex As Exception
			MessageBox.Show(String.Format("Ocurrió el siguiente error al crear el documento Recibo de pago de Letra de Cambio.[{0}]", ex.Message))
		End Try
	End Sub

	Private Function CreateEmailsTable(ByVal dt As DataTable) As DataTable
		Dim r As DataRow
		Dim frm As EA300030

		CreateEmailsTable = Nothing
		Try
			If (Not dt Is Nothing) Then

				Dim dtEmails As DataTable
				dtEmails = dt.Clone
				Dim listedRows As New List(Of DataRow)

				If (dt.Rows.Count) > 1 Then

					Using dlgOptions As New EA300030
						frm = dlgOptions

						With frm
							.lblTitle.Text = "Seleccione los correos electrónicos a los cuales desee enviar mensaje"
							For Each r In dt.Rows
								If Not IsDBNull(r("Index")) Then
									If IsNumeric(r("Index")) AndAlso CInt(r("Index")) > 0 Then
										.clbOptions.Items.Add(String.Format("{0} - {1}", r("CustomerName").ToString.Trim, r("EmailSender").ToString.Trim))
										listedRows.Add(r)
									End If
								End If
							Next
						End With

						If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

							Dim iIndex As Integer
							For Each iIndex In frm.clbOptions.CheckedIndices
								dtEmails.ImportRow(listedRows(iIndex))
							Next

						End If
						frm = Nothing
					End Using
				Else
					dtEmails.ImportRow(dt.Rows(0))
				End If

				CreateEmailsTable = dtEmails
			End If
		Catch ex As Exception
			MessageBox.Show(String.Format("No se pudieron obtener las direcciones de correo para generar el envio de correo.[{0}]", ex.Message))
		End Try
	End Function

	Private Function CreatePDFReport(ByVal iClientEmail As Integer, ByVal iCurrentBookId As Integer, ByVal sReport As String) As String
		CreatePDFReport = String.Empty

		Try
			Dim objReportBAL As New CLS_ReportBAL
			Dim strRptFileName As String
			If objReportBAL.GetReport(iCurrentBookId).Id > 0 Then
				strRptFileName = objReportBAL.GetRPTFilePath(Environment.CurrentDirectory, iCurrentBookId)
				If Not String.IsNullOrEmpty(strRptFileName) Then
					Dim bAreCustomerClaimValidData As Boolean = True
					Dim arrClaimParameters As New ArrayList
					arrClaimParameters.Add(iClientEmail)
					arrClaimParameters.Add(gUsuario.Nombre)

					Dim lstClaimReportVariables As List(Of CLS_ReportQuestionInfo)
					lstClaimReportVariables = objReportBAL.GetReportVariables(iCurrentBookId)
					Dim htCustomerClaimAnswers As Hashtable
					htCustomerClaimAnswers = CLS_Report.LoadReportAnswers(Me, lstClaimReportVariables, arrClaimParameters, bAreCustomerClaimValidData)
					If bAreCustomerClaimValidData Then

						Dim objClaimtRPT As CrystalDecisions.CrystalReports.Engine.ReportDocument
						objClaimtRPT = CLS_Report.LoadRPT(strRptFileName, htCustomerClaimAnswers)
						Dim fileName As String
						Dim DirectoryPath As String
						Dim claimPDFDestination As CrystalDecisions.Shared.DiskFileDestinationOptions
						Dim strPDFPath As String

						fileName = String.Format("{0}_{1}.pdf", sReport, iClientEmail, Format(DateTime.Now, "dd/MM/yyyy-HH-mm-ss"))
						DirectoryPath = String.Format("{0}\{1}", Environment.CurrentDirectory, gUsuario.Iniciales)
						strPDFPath = String.Format("{0}\{1}", DirectoryPath, fileName)

						If Not IO.Directory.Exists(DirectoryPath) Then
							IO.Directory.CreateDirectory(DirectoryPath)
						End If

						claimPDFDestination = New CrystalDecisions.Shared.DiskFileDestinationOptions
						claimPDFDestination.DiskFileName = strPDFPath
						objClaimtRPT.ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
						objClaimtRPT.ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
						objClaimtRPT.ExportOptions.ExportFormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
						objClaimtRPT.ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
						objClaimtRPT.ExportOptions.DestinationOptions = claimPDFDestination
						objClaimtRPT.Export()
						objClaimtRPT.Close()
						objClaimtRPT.Dispose()
						claimPDFDestination = Nothing
						CreatePDFReport = strPDFPath
					Else
						CreatePDFReport = String.Empty
					End If
				Else
					MessageBox.Show("No está definido el archivo RPT del Documento.")
					CreatePDFReport = String.Empty
				End If
			Else
				MessageBox.Show("No está definido el Reporte del Documento.")
				CreatePDFReport = String.Empty
			End If
		Catch ex As Exception
			MessageBox.Show(String.Format("No se pudieron obtener los datos necesarios para generar el archivo PDF.[{0}]", ex.Message))
		End Try
	End Function
#End Region
#End Region
End Class
