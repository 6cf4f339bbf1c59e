' xEBR120011.ConstructorAndPanels: what the three versions of the report wizard (xEBR120011.vb, .FieldSelection.vb, .UpdateAndTrf.vb) call and no part
' holds: the constructor, the field panels, grids and pages that the code uses and
' no designer declares, and the helper methods (books, relations, selected fields, questions, sources).
Namespace eBook.Forms
    Partial Public Class xEBR120011

        ''' <summary>The field panels of the chosen books (one BookFieldsXtraUserControl each, in Panel1) and the selected fields (Panel2).</summary>
        Friend WithEvents Xtp2 As DevExpress.XtraEditors.SplitContainerControl
        ''' <summary>Read-only copies of the field panels.</summary>
        Friend WithEvents Xtp3 As DevExpress.XtraEditors.XtraScrollableControl
        ''' <summary>The related books whose key fields join the report (column 0: book id).</summary>
        Friend WithEvents tlKeyFields As DevExpress.XtraTreeList.TreeList
        ''' <summary>The selected fields.</summary>
        Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
        ''' <summary>The report's preview data.</summary>
        Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
        ''' <summary>The report's name.</summary>
        Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
        Friend WithEvents ReportGetList2XtraUserControl As LORVAVEX.MINETRA.WinForms.eBook.Controls.ReportGetListXtraUserControl
        ''' <summary>The fields of an automatic update; bound in New to an empty table of the columns that .UpdateAndTrf.vb reads and writes.</summary>
        Friend WithEvents dgvFields As DevExpress.XtraGrid.GridControl

        Public Sub New()
            InitializeComponent()
            Xtp2 = New DevExpress.XtraEditors.SplitContainerControl() With {.Name = "Xtp2", .Dock = DockStyle.Fill}
            Xtp3 = New DevExpress.XtraEditors.XtraScrollableControl() With {.Name = "Xtp3", .Dock = DockStyle.Fill}
            tlKeyFields = New DevExpress.XtraTreeList.TreeList() With {.Name = "tlKeyFields"}
            GridControl1 = New DevExpress.XtraGrid.GridControl() With {.Name = "GridControl1", .Dock = DockStyle.Fill}
            GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
            GridControl1.MainView = GridView1
            GridControl2 = New DevExpress.XtraGrid.GridControl() With {.Name = "GridControl2", .Dock = DockStyle.Fill}
            GridControl2.MainView = GridView3
            TextEdit1 = New DevExpress.XtraEditors.TextEdit() With {.Name = "TextEdit1"}
            ReportGetList2XtraUserControl = New LORVAVEX.MINETRA.WinForms.eBook.Controls.ReportGetListXtraUserControl() With {.Name = "ReportGetList2XtraUserControl"}
            dgvFields = New DevExpress.XtraGrid.GridControl() With {.Name = "dgvFields"}
            Dim automaticFields As New DataTable("Fields")
            For Each name As String In New String() {"Field", "Section", "Source", "Subsection", "Label", "Tag", "Type", "Key", "Alias", "Filtro", "Kind", "Caption"}
                automaticFields.Columns.Add(name, GetType(String))
            Next
            automaticFields.Columns.Add("Order", GetType(Integer))
            automaticFields.Columns.Add("Masivo", GetType(Boolean))
            dgvFields.DataSource = automaticFields
            Xtp2.Panel2.Controls.Add(GridControl1)
            Me.WizardPageCaracters.Controls.Add(Xtp2)
            Me.WizardPageObservation.Controls.Add(Xtp3)
            Me.WizardPageFinalizar.Controls.Add(TextEdit1)
        End Sub

        ''' <summary>Loads the report named by ReportId and its questions; False when there is no such report.</summary>
        Private Function LoadData() As Boolean
            ReportInfo = bm.GetReport(ReportId)
            If ReportInfo Is Nothing Then Return False
            ReportQuestions = bm.GetReportVariables(ReportId)
            ReportGetList2XtraUserControl.ReportQuestions = ReportQuestions
            Return True
        End Function

        ''' <summary>A book can take part when its database answers; otherwise the page stays with the reason.</summary>
        Private Function ValidateBook(ByVal BookName As String, ByVal IsMaster As Boolean, ByVal Connection As String, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) As Boolean
            Try
                Using cn As New System.Data.SqlClient.SqlConnection(Connection)
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                e.Valid = False
                e.ErrorText = String.Format("{0}: {1}", BookName, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>One relation row: the two books' names and the related book's field that joins it to the master.</summary>
        Private Sub CreateRelation(ByVal MasterBookId As Integer, ByVal RelatedBookId As Integer)
            Dim bLogic As New CLS_Book()
            Dim master As CLS_BookInfo = bLogic.GetBook(MasterBookId)
            Dim related As CLS_BookInfo = bLogic.GetBook(RelatedBookId)
            Dim row As New DevExpress.XtraEditors.PanelControl() With {.Dock = DockStyle.Top, .Height = 28, .Tag = RelatedBookId}
            Dim caption As New DevExpress.XtraEditors.LabelControl() With {.Text = String.Format("{0} - {1}", If(master Is Nothing, String.Empty, master.Name), If(related Is Nothing, String.Empty, related.Name)), .Location = New Point(4, 6)}
            Dim keyField As New DevExpress.XtraEditors.ComboBoxEdit() With {.Location = New Point(260, 4), .Width = 200}
            Dim fields As New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl(RelatedBookId)
            For Each item As ListViewItem In fields.lsvCampos.Items
                keyField.Properties.Items.Add(item.SubItems(3).Text)
            Next
            row.Controls.Add(caption)
            row.Controls.Add(keyField)
            BookRelationsXtraUserControl.RelationConainerXtraScrollableControl.Controls.Add(row)
        End Sub

        ''' <summary>Shows the report's description in the observation memo.</summary>
        Private Sub LoadAdditionalConfiguration()
            If ReportInfo Is Nothing Then ReportInfo = New CLS_ReportInfo()
            If MemoEdit.Text.Trim = String.Empty Then MemoEdit.Text = ReportInfo.Description
        End Sub

        ''' <summary>Keeps the observation memo and the chosen master book in the report.</summary>
        Private Sub SaveAdditionalConfiguration()
            ReportInfo.Description = MemoEdit.Text.Trim
            If IsWorkspace Then ReportInfo.BookWorkSpaceId = MasterBookId
        End Sub

        ''' <summary>Adds the field panel of one book to Xtp2; ticking a field adds it to the selected fields.</summary>
        Private Sub AddBookGroupBox(ByVal BookId As Integer, ByVal IsMaster As Boolean, ByVal EnableCheck As Boolean)
            Dim panel As New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl(BookId) With {.isMasterBook = IsMaster, .EnableCheck = EnableCheck, .Dock = DockStyle.Top}
            AddHandler panel.FieldChecked, AddressOf CheckBookFieldsListView
            Me.Xtp2.Panel1.Controls.Add(panel)
        End Sub

        ''' <summary>Unticking a field on any panel of Xtp2 takes it out of the selected fields.</summary>
        Private Sub AddBookFieldsRemove()
            For Each panel As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl In Me.Xtp2.Panel1.Controls.OfType(Of LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl)()
                RemoveHandler panel.FieldChecked, AddressOf CheckBookFieldsListViewRemove
                AddHandler panel.FieldChecked, AddressOf CheckBookFieldsListViewRemove
            Next
        End Sub

        ''' <summary>Binds the selected-fields grid to an empty table of the columns that the field handlers fill.</summary>
        Private Sub LoadSelectedFields()
            If Me.GridControl1.DataSource IsNot Nothing Then Exit Sub
            Dim dt As New DataTable("SelectedFields")
            dt.Columns.Add("BookId", GetType(Integer))
            For Each name As String In New String() {"BookAlias", "SQLTableName"}
                dt.Columns.Add(name, GetType(String))
            Next
            dt.Columns.Add("SQLFieldId", GetType(Integer))
            For Each name As String In New String() {"FullFieldName", "SQLFieldName", "SQLFieldType", "SQLFieldLen", "AliasFullFieldName"}
                dt.Columns.Add(name, GetType(String))
            Next
            dt.Columns.Add("TreeListIndex", GetType(Integer))
            dt.Columns.Add("TotalRows", GetType(Integer))
            dt.Columns.Add("FormatIndex", GetType(String))
            dt.Columns.Add("IsChild", GetType(String))
            Me.GridControl1.DataSource = dt
        End Sub

        ''' <summary>Every character that is not a letter or digit becomes Replacement.</summary>
        Private Function CleanString(ByVal Text As String, ByVal Replacement As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(Text, "[^A-Za-z0-9]", Replacement)
        End Function

        ''' <summary>The report's name: eBOOK_REPORT_ and the master book's name.</summary>
        Private Function GetProperName() As String
            Dim book As CLS_BookInfo = New CLS_Book().GetBook(MasterBookId)
            Return "eBOOK_REPORT_" & CleanString(If(book Is Nothing, String.Empty, book.Name), "_")
        End Function

        Private Sub MoveToNextPage()
            If WizardControl.SelectedPageIndex < WizardControl.Pages.Count - 1 Then WizardControl.SelectedPageIndex += 1
        End Sub

        ''' <summary>The questions of the report being edited (none for a new one).</summary>
        Private Function LoadBookQuestions() As Boolean
            ReportQuestions = If(ReportId > 0, bm.GetReportVariables(ReportId), New List(Of CLS_ReportQuestionInfo))
            ReportGetList2XtraUserControl.ReportQuestions = ReportQuestions
            Return True
        End Function

        ''' <summary>True when the workspace report has questions to answer.</summary>
        Private Function LoadAnwsers() As Boolean
            Return ReportQuestions IsNot Nothing AndAlso ReportQuestions.Count > 0
        End Function

        ''' <summary>A ticked field goes into dgvFields: book id, section, source table, tag (its SQL name) and label.</summary>
        Private Sub FieldsCheckedHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
            Dim panel As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl = CType(sender, LORVAVEX.MINETRA.WinForms.eBook.Controls.BookFieldsXtraUserControl)
            If e.NewValue <> CheckState.Checked Then Exit Sub
            Dim item As ListViewItem = panel.lsvCampos.Items(e.Index)
            Dim source As DataTable = DirectCast(dgvFields.DataSource, DataTable)
            Dim row As DataRow = source.NewRow()
            row("Field") = panel.BookId
            row("Section") = item.SubItems(1).Text
            row("Source") = If(item.SubItems(1).Text = "H", panel.HeaderTableName, panel.DetailTableName)
            row("Label") = item.Text
            row("Tag") = item.SubItems(3).Text
            row("Order") = source.Rows.Count
            source.Rows.Add(row)
        End Sub

        ''' <summary>One line per source: its section and its table ("&lt;section-1&gt;=TABLE;").</summary>
        Private Function GetSources(ByVal sourceHash As Hashtable) As String
            Dim lines As New List(Of String)
            For Each de As DictionaryEntry In sourceHash
                lines.Add(String.Format("{0}={1};", de.Value, de.Key))
            Next
            lines.Sort()
            Return String.Join(vbCrLf, lines)
        End Function

        ''' <summary>One line per source and subsection of the fields ("&lt;section-1&gt;.SUB;").</summary>
        Private Function GetSubSections(ByVal sourceHash As Hashtable) As String
            Dim lines As New List(Of String)
            For Each row As DataRow In DirectCast(dgvFields.DataSource, DataTable).DefaultView.ToTable(True, "Source", "Subsection").Rows
                Dim section As Object = sourceHash(row("Source").ToString())
                If section IsNot Nothing AndAlso row("Subsection").ToString().Trim() <> String.Empty Then
                    lines.Add(String.Format("{0}.{1};", section, row("Subsection").ToString().Trim()))
                End If
            Next
            Return String.Join(vbCrLf, lines)
        End Function
    End Class
End Namespace
