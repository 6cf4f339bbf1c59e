' Imports a dashboard definition and turns its static filters into editable question rows. The
' load-dashboard button opens the xEBD480010 dialog with the current dashboard XML and the grid's
' questions. On return, the chosen name goes into DashboardPathTextEdit.Text and the XML into its
' Tag. The user may then be asked to refresh the questions, which runs the load-questions handler.
' That handler parses the XML in Tag and adds one grid row per distinct filter name, using the
' dialog's questions as overrides. Both handlers share the bEnableEvents flag to block re-entry,
' clearing it on entry and restoring it in Finally.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.Forms
    Partial Public Class xEBD470010
        Inherits eBookGeneralRibbonForm

#Region "Variables"
        Private ClmDefaultValue As GridColumn
        ''' <summary>
        ''' Category lookup table searched by its PARS_CDTCAT text column to find the PARI_ICODCAT
        ''' code for the default-value editor.
        ''' </summary>
        Private BdCategorias As DataTable
        ''' <summary>
        ''' Questions taken from the dashboard dialog when the user agrees to refresh. It stays
        ''' Nothing until then, and the load-questions handler uses it to override generated rows by
        ''' FilterName.
        ''' </summary>
        Private ReportQuestionInfo As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)

#End Region

#Region "Constructor"

#End Region

#Region "Eventos y Métodos Privados"

        ''' <summary>
        ''' Turns the typed category text into its code and stores it in TxtDefaultValue.Tag, but
        ''' only while Tag is 0. If no row matches, or the code is DBNull, Tag stays 0. e.Cancel is
        ''' never set, so focus can leave even when lookup fails.
        ''' </summary>
        Private Sub TxtDefaultValue_Validating(sender As Object, e As ComponentModel.CancelEventArgs)
            Dim BrFilas() As DataRow
            Dim Ex As Exception
            Try
                If Not String.IsNullOrEmpty(TxtDefaultValue.Text) Then
                    If TxtDefaultValue.Tag IsNot Nothing AndAlso TxtDefaultValue.Tag = 0 Then
                        ' Apostrophes are doubled so the text stays a valid filter literal. If
                        ' several rows match, only the first is used.
                        BrFilas = BdCategorias.Select(String.Format("PARS_CDTCAT = '{0}'", TxtDefaultValue.Text.Replace("'", "''")), String.Empty, DataViewRowState.CurrentRows)
                        If BrFilas.Length > 0 Then
                            If Not IsDBNull(BrFilas(0)("PARI_ICODCAT")) Then TxtDefaultValue.Tag = BrFilas(0)("PARI_ICODCAT")
                        End If
                    End If
                End If
            Catch Ex
                MessageBox.Show(String.Format("Validating: {0}", Ex.Message))
            End Try
        End Sub

#End Region

#Region "Eventos y Métodos Públicos"

#End Region

#Region "Eventos RibbonBar"

        Private Sub CmdSelDashboard_Click(sender As Object, e As EventArgs)
            Me.SelectDashboard()
        End Sub

        Private Sub CmdSelDashboard_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            Me.SelectDashboard()
        End Sub

        Private Sub BtnLoadDashboard_ItemClick(sender As Object, e As ItemClickEventArgs)
            Dim BrQuestionInfo As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
            Dim BoQuestionInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo
            ' While another handler has bEnableEvents False, this click does nothing.
            If Me.bEnableEvents Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    BrQuestionInfo = New List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)()
                    ' DashboardPathTextEdit.Tag holds the dashboard XML; an empty Tag means no dashboard is
                    ' chosen, so the dialog gets empty content and no questions.
                    If Not String.IsNullOrEmpty(DashboardPathTextEdit.Tag) Then
                        ' Each current grid question is converted to the report-question form, so
                        ' the dialog starts from the existing settings.
                        If DashboardQuestionInfo.Count > 0 Then
                            For Each BoQuestionInfo In DashboardQuestionInfo
                                BrQuestionInfo.Add(CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL.GetAsReportQuestion(BoQuestionInfo))
                            Next
                        End If
                    End If
                    ' With no dashboard chosen, the dialog gets empty XML and Nothing for
                    ' questions. Using disposes the dialog after it closes.
                    Using FormSelDashboard As New xEBD480010 With {
                        .FromDashboard = True,
                        .DashboardXMLContent = If(Not String.IsNullOrEmpty(DashboardPathTextEdit.Tag), DashboardPathTextEdit.Tag.ToString(), String.Empty),
                        .AllQuestions = If(Not String.IsNullOrEmpty(DashboardPathTextEdit.Tag), BrQuestionInfo, Nothing)
                    }
                        FormSelDashboard.ShowDialog()
                        ' An empty DashboardXMLName is treated as a cancel, and the name, Tag and
                        ' questions stay unchanged.
                        If Not String.IsNullOrEmpty(FormSelDashboard.DashboardXMLName) Then
                            DashboardPathTextEdit.Text = FormSelDashboard.DashboardXMLName
                            DashboardPathTextEdit.Tag = FormSelDashboard.DashboardXMLContent
                            ' The prompt appears when the grid has no questions yet or its count
                            ' differs from the dialog's. Example: 3 grid rows and 5 dialog
                            ' questions prompts, while 5 and 5 does not.
                            If DashboardQuestionInfo.Count = 0 Or (DashboardQuestionInfo.Count > 0 AndAlso Not DashboardQuestionInfo.Count = FormSelDashboard.AllQuestions.Count) Then
                                If MessageBox.Show("Desea recuperar/actualizar preguntas del dashboard?", "Minetra", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    ReportQuestionInfo = FormSelDashboard.AllQuestions
                                    ' The flag must be True before PerformClick, because the
                                    ' load-questions handler returns at once when it is False.
                                    ' Finally sets it True again afterwards.
                                    Me.bEnableEvents = True
                                    Me.BtnLoadReportQuestions.PerformClick()
                                End If
                            End If
                        End If
                    End Using
                Catch Ex As Exception
                    MessageBox.Show(String.Format("BtnLoadDashboard: {0}", Ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub

        Private Sub BtnLoadReportQuestions_ItemClick(sender As Object, e As ItemClickEventArgs)
            Dim BtDshQuestionsTable As DataTable
            Dim BrReportQuestions As XElement
            Dim BrStaticFilterInfo As IEnumerable(Of XElement)
            If Me.bEnableEvents Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' Loading questions requires a dashboard XML in Tag, and the error is reported
                    ' through the Catch message box.
                    If String.IsNullOrEmpty(DashboardPathTextEdit.Tag) Then
                        Throw New Exception("Necesita seleccionar un dashboard para cargar sus preguntas.")
                    End If
                    ' Two-column table of filter name and filter type, used as an ordered set of
                    ' distinct names.
                    BtDshQuestionsTable = New DataTable()
                    Dim ColumnFilter As New DataColumn("PARS_CQSTVC")
                    Dim ColumnType As New DataColumn("PARS_CTYPVC")
                    BtDshQuestionsTable.Columns.Add(ColumnFilter)
                    BtDshQuestionsTable.Columns.Add(ColumnType)
                    Dim BoDoc = XDocument.Parse(DashboardPathTextEdit.Tag.ToString())
                    ' Expects OperationResult as the root. If the root differs, Element returns
                    ' Nothing and the chained call throws, which the Catch reports. A missing
                    ' ReportQuestions element just yields no rows.
                    BrReportQuestions = BoDoc.Element("OperationResult").Element("ReportQuestions")
                    If BrReportQuestions IsNot Nothing Then
                        For Each elmParameter As XElement In BrReportQuestions.Elements("ReportQuestionInfo")
                            For Each elmValue As XElement In elmParameter.Elements("StaticFilters")
                                Dim hRow As DataRow
                                ' StaticFilters
                                BrStaticFilterInfo = elmValue.Elements("stFilters")
                                For Each elmStaticFilter As XElement In BrStaticFilterInfo
                                    ' Names are upper-cased before the duplicate check, so "Zona"
                                    ' and "ZONA" collapse into one row, keeping the type of the
                                    ' first seen. A missing Name or Type attribute throws.
                                    Dim sFilterName As String = elmStaticFilter.Attribute("Name").Value.ToUpper()
                                    Dim sFilterType As String = elmStaticFilter.Attribute("Type").Value
                                    If BtDshQuestionsTable.Select(String.Format("PARS_CQSTVC = '{0}'", sFilterName.Replace("'", "''"))).Length = 0 Then
                                        hRow = BtDshQuestionsTable.Rows.Add(New Object() {sFilterName, sFilterType})
                                    End If
                                Next
                            Next
                        Next
                    End If
                    For Each hRow As DataRow In BtDshQuestionsTable.Rows
                        ' This local hides the field of the same name, so the field is reached
                        ' only through Me.ReportQuestionInfo below.
                        Dim ReportQuestionInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo() With {
                            .FilterName = hRow(0),
                            .FilterPrompt = hRow(0).ToString().Replace("<STF>", String.Empty),
                            .CompareOperator = "LIKE",
                            .AyudaMultiple = False,
                            .Obligatorio = False,
                            .SoloLectura = False
                        }
                        ' "Date", "DateTime" and the two mask types map to Fecha, "Numeric" maps
                        ' to Numero, and any other type falls back to Texto.
                        Select Case hRow(1)
                            Case "Date", "DateTime", "Máscara de Fecha", "Máscara de Hora"
                                ReportQuestionInfo.FieldType = CoreFoundation.eBOOK.DataLayer.FieldType.Fecha
                            Case "Numeric"
                                ReportQuestionInfo.FieldType = CoreFoundation.eBOOK.DataLayer.FieldType.Numero
                            Case Else
                                ReportQuestionInfo.FieldType = CoreFoundation.eBOOK.DataLayer.FieldType.Texto
                        End Select
                        ' A saved question with the same FilterName replaces the generated
                        ' defaults. The generated name is upper-case, so a saved question matches
                        ' only if its FilterName is upper-case too.
                        If Me.ReportQuestionInfo IsNot Nothing AndAlso Me.ReportQuestionInfo.Exists(Function(a As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) a.FilterName = ReportQuestionInfo.FilterName) Then
                            Dim LDshQuestionInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                            LDshQuestionInfo = Me.ReportQuestionInfo.Find(Function(a As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) a.FilterName = ReportQuestionInfo.FilterName)
                            ReportQuestionInfo = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL.GetAsDashboardQuestion(LDshQuestionInfo)
                        End If
                        ' The grid's DataSource must be a List(Of CLS_DashboardQuestionInfo).
                        ' Names already in it are skipped, so running this again adds no
                        ' duplicates, and existing rows are not updated.
                        If Not CType(DashboardQuestionGridCtrl.DataSource, List(Of InternalBooks.CLS_DashboardQuestionInfo)).Exists(Function(a As InternalBooks.CLS_DashboardQuestionInfo) a.FilterName = ReportQuestionInfo.FilterName) Then
                            CType(DashboardQuestionGridCtrl.DataSource, List(Of InternalBooks.CLS_DashboardQuestionInfo)).Add(ReportQuestionInfo)
                            Me.DashboardQuestionGridCtrl.RefreshDataSource()
                            ' Focuses the row just appended.
                            Me.DashboardQuestionGridView.MoveLast()
                        End If
                    Next
                Catch Ex As Exception
                    MessageBox.Show(String.Format("BtnLoadReportQuestions: {0}", Ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' The interval editor and the refresh timer follow the checkbox together, so the timer
        ''' runs only while auto-reload is checked.
        ''' </summary>
        Private Sub PrilazaEnableRefresh_CheckedChanged(sender As Object, e As EventArgs)
            Me.ReloadDashboardIntervalTextEdit.Enabled = Me.ReloadDashboardCheckEdit.Checked
            Me.TmRefresh.Enabled = Me.ReloadDashboardCheckEdit.Checked
        End Sub
#End Region

    End Class
End Namespace
