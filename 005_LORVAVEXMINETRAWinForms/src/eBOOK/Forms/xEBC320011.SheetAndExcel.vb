' A form for a grid of configuration rows that are edited like a spreadsheet, saved back to their
' table, and sent through an Excel workbook and back. LoadForm does its setup only on the first
' creation. Export writes the visible grid to a timestamped .xlsx file, opens it, stores its path
' in sExcelFilePath and enables import. Import reads that file, replaces every grid row and sets
' OpcionSobreescribir, so the next save empties the configuration table before the data adapter
' writes the rows. Export and import hold bEnableEvents false while they run, and most other
' handlers pass editor events on to shared helpers.
#Region "Imports"

Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBCUTIL0016
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

#End Region

Namespace eBook.Forms
	Partial Public Class xEBC320011
		Inherits eBookGeneralRibbonForm

#Region "Declarations"

		Friend WithEvents REGPAEDI As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
		Friend WithEvents bbiExportarExcel As DevExpress.XtraBars.BarButtonItem
		Friend WithEvents bbiImportarExcel As DevExpress.XtraBars.BarButtonItem
		Friend WithEvents ribpgExcel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
		Friend WithEvents colAuxiliar1 As DevExpress.XtraGrid.Columns.GridColumn
		Friend WithEvents cmsOpciones As ContextMenuStrip
		Friend WithEvents bbiOpcionHoja As DevExpress.XtraBars.BarButtonItem
		Friend WithEvents colAuxiliar2 As DevExpress.XtraGrid.Columns.GridColumn
		Private WithEvents SplashScreenManager1 As SplashScreenManager

#End Region

#Region "Properties"

		Dim __M_IdTablero As Integer

		''' <summary>
		''' Write-only property: the value is stored in __M_IdTablero and can't be read back through
		''' this property.
		''' </summary>
		Public WriteOnly Property IdTablero As Integer
			Set(ByVal Value As Integer)
				__M_IdTablero = Value
			End Set
		End Property

		Dim __M_AdvancedMode As Boolean

		Public Property AdvancedMode As Boolean
			Get
				Return __M_AdvancedMode
			End Get
			Set(ByVal Value As Boolean)
				__M_AdvancedMode = Value
			End Set
		End Property
#End Region

#Region "Methods"

		''' <summary>
		''' All setup runs only while bFirstCreation is True, and the Finally sets it False even
		''' after an error, so a failed load is not tried again on later calls.
		''' </summary>
		Private Sub LoadForm(ByVal sender As Object, ByVal e As EventArgs)
			Try
				If bFirstCreation Then
					FormNameBarStaticItem.Caption = Me.Name
					bHabilitarControles = True
					bFirstCreation = False
					bbiFuncDeshacer.Enabled = False

					' The wait form is shown before the heavy setup calls, and DoEvents lets it
					' paint before they block the UI thread.
					SplashScreenManager1.ShowWaitForm()
					Application.DoEvents()

					InitializeVariables()
					ConfigureSheet()
					LoadForms()
					InitializeMyComponentes()

					' The view's rows are copied into dtSheetVisualData, then the view is cleared
					' and released, so from here on only the table copy holds this data.
					dtSheetVisualData = CreateDataTableFromDataView(dvSheetVisualData)
					If Not (dvSheetVisualData Is Nothing) Then
						dvSheetVisualData.Clear()
						dvSheetVisualData = Nothing
					End If

					Me.WindowState = FormWindowState.Maximized

					AssignPerfilData()

					bbiFormatoCeldasHabilitarValoresCeros.Checked = oConfigTablero.ALLOWZEROS
					RefreshFocusedColumn()

					' This inner Try has an empty Catch, so a failed book or header lookup never
					' stops the form from loading; dtBookHeader is then left unassigned.
					Try
						Dim oLogicBookTmp = New CLS_Book
						oCurBook = oLogicBookTmp.GetBook("BookId")
						If Not oCurBook Is Nothing Then
							' The header table is read with its rows sorted by the [Numer.]
							' column, ascending.
							Dim sSQL As String = "SELECT * FROM (SELECT *"
							sSQL += " FROM " & oCurBook.HeaderTableName
							sSQL += " ORDER BY [Numer.]  ASC"
							sSQL += ")"
							dtBookHeader = SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)
						End If
					Catch
					End Try

				End If
			Catch ex As Exception
				MessageBox.Show("Ocurrió un error en el proceso: " & ex.TargetSite.Name.Trim & ControlChars.CrLf &
								ControlChars.CrLf & "Error: " & ex.Message, "Fabrikam Sistemas",
								MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				' The Finally always closes the wait form and sets the undo button and the design
				' menu group from bHabilitarControles, whether or not setup succeeded.
				bFirstCreation = False
				If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
				Application.DoEvents()
				bbiFuncDeshacer.Enabled = bHabilitarControles
				ribpgDisenMenus.Enabled = bHabilitarControles
			End Try
		End Sub

		''' <summary>
		''' Saves the grid rows to the configuration table, stores the allow-zeros setting and then
		''' lists the files that use this configuration.
		''' </summary>
		Private Sub bbiFP_GrabarCambios_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
			Dim oDataRows() As DataRow
			Dim iCounter As Integer
			Dim sMsg As String = String.Empty
			Try
				Cursor = Cursors.WaitCursor
				' Current rows (rows marked deleted are skipped) are sorted by LastCol and
				' renumbered in steps of 100; for example, values 150, 100, 275 become 100 for the
				' old 100, 200 for the old 150 and 300 for the old 275.
				oDataRows = dtConfigData.Select(String.Empty, "LastCol", DataViewRowState.CurrentRows)
				For iCounter = 0 To oDataRows.Length - 1
					oDataRows(iCounter)("LastCol") = ((iCounter + 1) * 100)
				Next

				' After an import, the grid rows were removed with Rows.Clear, which does not mark
				' them deleted, so the adapter would only insert the new rows; emptying the table
				' first stops the old rows from staying next to them.
				If OpcionSobreescribir Then SqlHelper.ExecuteNonQuery("DELETE FROM " & oConfigTablero.ARCHIVOCONFIGURACION, [GLOBAL].CONFIG.SystemConnectionString)

				con_DataTable.DataAdapter.Update(dtConfigData)
				' The flag is reset only after Update succeeds; if Update throws, the next save
				' deletes the table again.
				OpcionSobreescribir = False

				oConfigTablero.update_AllowZeros(bbiFormatoCeldasHabilitarValoresCeros.Checked)

				Dim tc As DataTable
				' The FileName of each control-table row that points at this configuration file is
				' joined with line breaks and added to the success message.
				tc = CLS_TABLEROCONTROL.FindbyConfigFile(oConfigTablero.ARCHIVOCONFIGURACION)
				If Not tc Is Nothing AndAlso tc.Rows.Count > 0 Then
					For Each oRow As DataRow In tc.Rows
						sMsg &= IIf(sMsg.Trim <> String.Empty, vbCrLf & oRow("FileName").ToString.Trim, oRow("FileName").ToString.Trim)
					Next
				End If
				MessageBox.Show("El archivo fue actualizado satisfactoriamente." &
								IIf(sMsg.Trim <> String.Empty, vbCrLf & vbCrLf & "Archivo(s): " & sMsg, String.Empty), "Fabrikam Sistemas",
								MessageBoxButtons.OK, MessageBoxIcon.Information)
				' When CloseAfter is set, the form is disposed right after a successful save.
				If CloseAfter Then Me.Dispose()
			Catch ex As Exception
				MessageBox.Show("Ocurrió un error en proceso: " & ex.TargetSite.Name.Trim & ControlChars.CrLf &
								ControlChars.CrLf & "Error: " & ex.Message, "Fabrikam Sistemas",
								MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				Cursor = Cursors.Default
			End Try
		End Sub

		Private Sub gc_FE_PA_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
			ValidateKeyDownEditFormat(sender, e)
		End Sub

		Private Sub Operadores_KeyPress_1(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
			ComboBoxCell_ButtonClick(sender)
		End Sub

		Private Sub rtbPlainText_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
			SetProgramMessage(vbCrLf)
		End Sub

		''' <summary>
		''' REGPAEDI editor events: leaving validates the value, entering shows cell information,
		''' KeyDown checks numeric keys and KeyPress stores the value into the table.
		''' </summary>
		Private Sub REGPAEDI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles REGPAEDI.Leave
			ValidateEditFormatValue(sender, e)
		End Sub

		Private Sub ComboBoxCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			ComboBoxCell_Clicked(sender, e)
		End Sub

		Private Sub CellEditor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
			ValidateKeyPressEditFormat(sender, e)
		End Sub

		Private Sub rtbPlainText_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
			GotFocus4Cell(sender)
		End Sub

		Private Sub rtbPlainText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
			Operadores_KeyDown_(sender, e)
		End Sub

		Private Sub REGPAEDI_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles REGPAEDI.Enter
			ShowCellInformation(sender, e)
		End Sub

		Private Sub bbiFuncGenerarArchivoEjecutable_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
			ClearCellInformation(sender, e)
		End Sub

		Private Sub rtbGeneric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
			SaveValuesToTable(sender, e)
		End Sub

		Private Sub rribgNuevoRegistro_Deshacer_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
			UndoGridChangesHandler(sender, e)
		End Sub

		Private Sub BH_DescripcionAcronimo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
			OpenSpecialRecordOnKey(sender, e)
		End Sub

		Private Sub rtbGeneric_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
			ShowCellInformation(sender, e)
		End Sub

		Private Sub rtbGeneric_Leave(sender As Object, e As EventArgs)
			ValidateEditFormatValue(sender, e)
		End Sub

		Private Sub rtbPlainText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
			Operadores_KeyPress_(sender, e)
		End Sub

		Private Sub REGPAEDI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles REGPAEDI.KeyDown
			ValidateNumericKeyDown(sender, e)
		End Sub

		Private Sub REGPAEDI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles REGPAEDI.KeyPress
			SaveValuesToTable(sender, e)
		End Sub

		Private Sub REGPAEDI_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles REGPAEDI.DoubleClick
			OpenSpecialRecordEvent(sender, e)
		End Sub

		''' <summary>
		''' bEnableEvents stops a second export or import from starting while this one runs; the
		''' Finally sets it back to True.
		''' </summary>
		Private Sub bbiExportarExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportarExcel.ItemClick
			If bEnableEvents Then
				bEnableEvents = False
				Try
					Cursor = Cursors.WaitCursor
					MessageBox.Show("El proceso tomará algunos minutos, le agradecemos su paciencia.",
						"Fabrikam Sistemas",
						MessageBoxButtons.OK, MessageBoxIcon.Information)

					SplashScreenManager1.ShowWaitForm()
					SplashScreenManager1.SetWaitFormCaption("Fabrikam Sistemas")
					SplashScreenManager1.SetWaitFormDescription("Proceso de actualización")
					Application.DoEvents()

					' The timestamp in the name, pattern Hoja_yyyyMMdd_HHmmss.xlsx, makes each
					' export's name unique down to the second.
					Dim sFileName As String = String.Format("Hoja_{0}.xlsx", Format(Now, "yyyyMMdd_HHmmss"))
					' Exports go to an Excel folder under the current working directory, which is
					' created when missing.
					Dim sDirectory As String = String.Format("{0}\Excel", Environment.CurrentDirectory)
					If Not Directory.Exists(sDirectory) Then Directory.CreateDirectory(sDirectory)

					' ToTable copies the view's visible rows in view order; the four hidden
					' columns are dropped and LastCol plus Columna1 to Columna8 are moved to the
					' first nine positions.
					Dim dtExport As DataTable = CType(gc_PAEditable.DataSource, DataView).ToTable
					dtExport.Columns.Remove("ColumnaOculta1")
					dtExport.Columns.Remove("ColumnaOculta2")
					dtExport.Columns.Remove("ColumnaOculta3")
					dtExport.Columns.Remove("ColumnaOculta4")
					dtExport.Columns("LastCol").SetOrdinal(0)
					dtExport.Columns("Columna1").SetOrdinal(1)
					dtExport.Columns("Columna2").SetOrdinal(2)
					dtExport.Columns("Columna3").SetOrdinal(3)
					dtExport.Columns("Columna4").SetOrdinal(4)
					dtExport.Columns("Columna5").SetOrdinal(5)
					dtExport.Columns("Columna6").SetOrdinal(6)
					dtExport.Columns("Columna7").SetOrdinal(7)
					dtExport.Columns("Columna8").SetOrdinal(8)

					Dim oStartInfo As ProcessStartInfo
					Dim sExcelPath As String
					' Any cell whose trimmed text is exactly "0" is blanked, so zeros show as
					' empty cells in the workbook.
					For Each oRow As DataRow In dtExport.Rows
						For Each oColumn As DataColumn In dtExport.Columns
							If oRow(oColumn).ToString.Trim = "0" Then oRow(oColumn) = ""
						Next
					Next

					Dim sFullPath As String = Path.Combine(sDirectory, sFileName)
					CLS_Excel.Save2ExcelFile(dtExport, sFullPath)
					sExcelPath = String.Format("{0}{1}", Funciones.mod_path_(sDirectory), sFileName)
					oStartInfo = New ProcessStartInfo
					' Starting the file as a process opens it in its associated application; the
					' Using disposes only the Process object and leaves that application open.
					Using oProcess As New Process
						oStartInfo.FileName = sExcelPath
						oStartInfo.WorkingDirectory = sDirectory
						oProcess.StartInfo = oStartInfo
						oProcess.Start()
					End Using
					' Import always reads the file from the last successful export, and it is
					' enabled only from this point.
					sExcelFilePath = sExcelPath

					bbiImportarExcel.Enabled = True
				Catch ex As Exception
					MessageBox.Show(String.Format("Ocurrió un error en proceso: {0}", ex.Message))
				Finally
					SetProgramMessage(String.Empty)
					If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
					Cursor = Cursors.Default
					bEnableEvents = True
				End Try
			End If
		End Sub

		''' <summary>
		''' Replaces every grid row with the rows of the first sheet of the last exported workbook.
		''' </summary>
		Private Sub bbiImportarExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImportarExcel.ItemClick
			If bEnableEvents Then
				bEnableEvents = False
				Dim oColumn As DataColumn
				Dim oDataRow, oNewRow As DataRow
				Dim iCounter As Integer = 0
				Try
					Cursor = Cursors.WaitCursor

					SplashScreenManager1.ShowWaitForm()
					SplashScreenManager1.SetWaitFormCaption("Fabrikam Sistemas")
					SplashScreenManager1.SetWaitFormDescription("Proceso de actualización")
					Application.DoEvents()

					' FormattedText reads each cell as the text it displays, so dates and numbers
					' arrive as strings and the code below converts them.
					Dim dsExcel As DataSet = SpreadsheetGear.Factory.GetWorkbook(sExcelFilePath).GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText)
					If Not dsExcel Is Nothing Then
						If dsExcel.Tables.Count > 0 Then
							Dim dtExcel As DataTable = dsExcel.Tables(0)
							Dim dtGrid As DataTable = CType(gc_PAEditable.DataSource, DataView).Table
							' Existing rows are removed before any row is copied, so if the copy
							' fails partway, the grid holds only the rows added so far.
							If Not dtGrid Is Nothing AndAlso dtGrid.Rows.Count > 0 Then dtGrid.Rows.Clear()

							For Each oDataRow In dtExcel.Rows
								iCounter += 1
								' LastCol is renumbered from the row order in Excel, whatever it
								' held there; the third data row gets 300, for example.
								oDataRow("LastCol") = (iCounter * 100)
								oNewRow = dtGrid.NewRow
								For Each oColumn In dtExcel.Columns
									' Each Excel column is matched to a grid column by name; a
									' name with no matching grid column makes this lookup fail,
									' and the Catch below handles it.
									If GetType(DateTime).Equals(dtGrid.Columns(oColumn.ColumnName).DataType) Then
										If IsDate(oDataRow(oColumn)) Then
											oNewRow(oColumn.ColumnName) = oDataRow(oColumn)
										ElseIf Not oDataRow(oColumn).ToString.Trim = String.Empty Then
											' Text that IsDate rejects is tried against these
											' patterns under the current culture; if none matches,
											' ParseExact throws and the import stops in the Catch.
											Dim dateFormats As String() = {"M/dd/yyyy", "dd/MM/yyyy", "dd-MM-yy", "dd-MM-yyyy", "dd/MM/yy H:mm"}
											Dim sValor As String = CStr(oDataRow(oColumn))
											oNewRow(oColumn.ColumnName) = DateTime.ParseExact(sValor, dateFormats, CultureInfo.CurrentCulture, DateTimeStyles.None)
										End If
									Else
										' Blank cells are not written, so the new row keeps that
										' column's default value.
										If Not oDataRow(oColumn).ToString.Trim = String.Empty Then oNewRow(oColumn.ColumnName) = oDataRow(oColumn)
									End If
								Next
								dtGrid.Rows.Add(oNewRow)
							Next

							' Marks the import for the next save, which then empties the
							' configuration table before writing.
							OpcionSobreescribir = True

							gc_PAEditable.RefreshDataSource()

							' Import stays disabled until the next export, so each exported file
							' can be imported only once.
							bbiImportarExcel.Enabled = False
							MessageBox.Show("El registro se ha actualizado satisfactoriamente.",
											String.Empty,
											MessageBoxButtons.OK, MessageBoxIcon.Information)
						End If
					End If

				Catch ex As Exception
					MessageBox.Show(String.Format("Ocurrió un error en proceso: {0}", ex.Message))
				Finally
					SetProgramMessage(String.Empty)
					If SplashScreenManager1.IsSplashFormVisible Then
						SplashScreenManager1.CloseWaitForm()
					End If
					Cursor = Cursors.Default
					bEnableEvents = True
				End Try
			End If
		End Sub

		''' <summary>
		''' These last handlers only pass the sender, and sometimes the event arguments, on to
		''' shared helpers that do the work.
		''' </summary>
		Private Sub ComboBoxCell_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
			ComboBoxCell_ButtonClick(sender)
		End Sub

		Private Sub UndoGridChangesHandler(ByVal sender As Object, ByVal e As System.EventArgs)
			UndoGridChanges(sender)
		End Sub

		Private Sub GotFocus4CellHandler(ByVal sender As Object, ByVal e As System.EventArgs)
			GotFocus4Cell(sender)
		End Sub

		Private Sub OpenSpecialRecordEvent(ByVal sender As Object, ByVal e As System.EventArgs)
			OpenSpecialRecord(sender)
		End Sub

#End Region

	End Class

End Namespace
