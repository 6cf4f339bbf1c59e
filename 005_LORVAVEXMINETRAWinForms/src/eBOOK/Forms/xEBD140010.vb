' Lists stored procedure records in a grid and lets the user add, edit, delete, print, export and
' run them. LoadData fills the grid from CLS_ProceduresDbBAL's help table, and is called again
' after each dialog or successful delete so the grid shows the change. The guarded handlers clear
' bEnableEvents on entry and set it back in Finally, so a second click while one is running does
' nothing. Edit and run both load Reportinfo and ReportQuestionInfo by the focused row's ID before
' passing them to another form or running the procedure.
Imports System.Text.RegularExpressions
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.Forms
Public Class xEBD140010

#Region " Declarations "
     
    ''' <summary>
    ''' Procedure record last loaded by GetEntityObjects for the focused ID; edit hands it to
    ''' xEBD130010, and run passes it to xEBD190010 or runs it by name.
    ''' </summary>
    Public Property Reportinfo() As CLS_ProceduresDbInfo
    ''' <summary>
    ''' Parameter list for the same ID; when it is Nothing or empty, run skips the input form and
    ''' calls the procedure directly.
    ''' </summary>
    Public Property ReportQuestionInfo() As List(Of CLS_ProgramParametersInfo)

#End Region


#Region "Form Events"

    Private Sub xEBD140010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart is cleared for the load and set back in Finally, so it only blocks a Load that
        ' re-enters while this one is still running.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Me.Cursor = Cursors.WaitCursor
                    GridViewData.ShowFindPanel()
                    SetProgramMessage("Loading Data ...")
                    FormNameBarStaticItem.Caption = Me.Name
                    LoadData()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens xEBD130010 with nothing preset and reloads the grid once the dialog closes, whatever
    ''' the user did in it.
    ''' </summary>
    Private Sub NewButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNew.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Opening Main Form ...")
                Using MainForm As xEBD130010 = New xEBD130010
                    MainForm.ShowDialog()
                    LoadData()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit: reads the focused row's ID, loads its record and parameters, and hands both to
    ''' xEBD130010.
    ''' </summary>
    Private Sub EditBarItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEdit.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Preparing Data ...")
                If GridViewData.GetFocusedRow IsNot Nothing Then
                    Using MainForm As xEBD130010 = New xEBD130010
                        ' A DBNull or missing ID cell makes CType throw; the Catch below shows
                        ' that as a message.
                        Dim intID As Integer = CType(GridViewData.GetFocusedRowCellValue("ID"), Integer)
                        ' An ID of zero or less does nothing: no dialog opens and no reload
                        ' happens.
                        If intID > 0 Then
                            Dim oReportBal = New CLS_ProceduresDbBAL()
                            Dim oReportQueryBal = New CLS_ProgramParametersBAL()
                            Reportinfo = oReportBal.GetEntityObjects(intID)
                            ReportQuestionInfo = oReportQueryBal.GetEntityObjectsList(intID)

                            MainForm.ProceduresDbInfo = Me.Reportinfo
                            MainForm.ProgramParametersInfo = Me.ReportQuestionInfo
                            MainForm.ShowDialog()
                            LoadData()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Wired to BarButtonItem1; deletes the focused record after a Yes/No prompt.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If GridViewData.GetFocusedRow IsNot Nothing Then
                    SetProgramMessage("Deleting Data, please wait ...")
                    Dim oReportBal = New CLS_ProceduresDbBAL()
                    Dim oReportQueryBal = New CLS_ProgramParametersBAL()
                    Dim intID As Integer = CType(GridViewData.GetFocusedRowCellValue("ID"), Integer)
                    If intID > 0 Then
                        ' For ID 42 the prompt reads "Are you want to delete Data 42?"; any answer
                        ' but Yes leaves the data untouched.
                        If MessageBox.Show(String.Format("Are you want to delete Data {0}?", intID), "Application Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            Dim intResult As Integer = oReportBal.Delete(intID)
                            ' Delete's return value is used as a count. Zero means nothing was
                            ' removed, and then no message is shown and the grid is not reloaded.
                            If intResult > 0 Then
                                MessageBox.Show("Successfully deleted")
                                LoadData()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Wired to btnExportExcel; opens a print preview of the grid as it is currently shown.
    ''' </summary>
    Private Sub PrintBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExportExcel.ItemClick
        GridControl1.ShowPrintPreview()
    End Sub

    ''' <summary>
    ''' Wired to btnExecute; writes the grid to an Excel file through CLS_Excel and opens it.
    ''' </summary>
    Private Sub ExportExcelButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExecute.ItemClick
        Dim ExportedFileName = CLS_Excel.ExportAndOpenExcelFile(GridControl1)
    End Sub

    ''' <summary>
    ''' Wired to btnDelete; reopens the grid's find panel.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDelete.ItemClick
        GridViewData.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Wired to btnPrint; runs the procedure of the focused row, either through xEBD190010 when it
    ''' has parameters or directly by name.
    ''' </summary>
    Private Sub btnExecute_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrint.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim intID As Integer
                If GridViewData.GetFocusedRow IsNot Nothing Then
                    intID = CType(GridViewData.GetFocusedRowCellValue("ID"), Integer)

                    If intID > 0 Then
                        Dim oReportBal = New CLS_ProceduresDbBAL()
                        Dim oReportQueryBal = New CLS_ProgramParametersBAL()

                        Reportinfo = oReportBal.GetEntityObjects(intID)
                        ReportQuestionInfo = oReportQueryBal.GetEntityObjectsList(intID)
                        Dim param As Hashtable = Nothing

                        ' The prompt appears only in interactive mode with a non-empty message,
                        ' because AndAlso stops early otherwise. Any answer but Yes returns here,
                        ' and the Finally still restores the flags and cursor.
                        If Reportinfo.InteractiveMode AndAlso (Not String.IsNullOrEmpty(Reportinfo.ConfirmationMenssage) AndAlso MessageBox.Show(Reportinfo.ConfirmationMenssage, "Alerts", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes) Then
                            Return
                        End If
                        ' With parameters, xEBD190010 receives the record and the list; this form
                        ' shows no completion message on that path.
                        If (ReportQuestionInfo IsNot Nothing) AndAlso (ReportQuestionInfo.Count > 0) Then
                            Using xfrminput As New xEBD190010
                                xfrminput.ProcedureInfo = Reportinfo
                                xfrminput.ProgramParameters = ReportQuestionInfo
                                xfrminput.ShowDialog()
                            End Using
                        Else
                            ' Lets pending window messages, such as repaints, be handled before
                            ' the blocking database call.
                            Application.DoEvents()
                            ' The name is formatted straight into SQL text, so only word
                            ' characters, dots and square brackets are allowed. "dbo.[Recalc]"
                            ' passes, while a name with a space or semicolon fails. A Nothing name
                            ' becomes an empty string, and that fails because the pattern needs at
                            ' least one character.
                            If Not Regex.IsMatch(If(Reportinfo.Name, String.Empty), "^[\w\.\[\]]+$") Then
                                Throw New ArgumentException("Invalid procedure name.")
                            End If
                            ' The procedure is called by its EXEC statement, with the literal 0 as its
                            ' only argument, run as a statement (as a procedure's name no server finds it).
                            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("EXEC {0} 0", Reportinfo.Name), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 0)
                            ' Reached only if ExecuteNonQuery returns without throwing.
                            MessageBox.Show("Process complete.", "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Every failure on this path, including the invalid-name check, ends up here with
                ' a generic prefix.
                MessageBox.Show(String.Format("The operation could not be completed. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds a new DataTable on each call and replaces the grid's DataSource. Exceptions are not
    ''' caught here and reach the calling handler's Catch.
    ''' </summary>
    Private Sub LoadData()
        Dim dt As DataTable = (New CLS_ProceduresDbBAL()).GetSimpleHelpTable
        GridControl1.DataSource = dt
    End Sub

#End Region

 
End Class
End Namespace
