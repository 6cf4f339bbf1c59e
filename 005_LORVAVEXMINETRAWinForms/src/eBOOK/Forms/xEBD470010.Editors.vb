' The dashboard editor's (xEBD470010) editors and grid that its code pieces use and its designer does not
' declare, created by InitializeEditors from InitializeComponent, and the helpers those pieces call.
Namespace eBOOK.Forms
    Partial Public Class xEBD470010
        Inherits eBookGeneralRibbonForm

        ' Dashboard header.
        Friend WithEvents DashboardNameTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents DashboardDescriptionTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents DashboardPathTextEdit As DevExpress.XtraEditors.ButtonEdit
        Friend WithEvents UpdateByPrilazaBox As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents ReloadDashboardCheckEdit As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents ReloadDashboardIntervalTextEdit As DevExpress.XtraEditors.TimeSpanEdit
        Friend WithEvents DashboardFullPathcc1 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents SaveDashboardAction As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BtnLoadDashboard As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BtnLoadReportQuestions As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents TmRefresh As System.Windows.Forms.Timer

        ' Questions.
        Friend WithEvents DashboardQuestionGridCtrl As DevExpress.XtraGrid.GridControl
        Friend WithEvents DashboardQuestionGridView As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents HelpRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Friend WithEvents QuestionTitleTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionParamNameTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionTypeBarCbo As DevExpress.XtraEditors.ComboBoxEdit
        Friend WithEvents QuestionMinvalueTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionMaxValueTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionSQLForValueTextEdit As DevExpress.XtraEditors.ButtonEdit
        Friend WithEvents QuestionSqlForDisplayValueTextEdit As DevExpress.XtraEditors.ButtonEdit
        Friend WithEvents QuestionDefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionDateDefaultDateTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionDateShowDateTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents QuestionTenorShowDateTextEdit As DevExpress.XtraEditors.TextEdit

        ' Question detail panel of the first piece.
        Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtDescription As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtTitlePage As DevExpress.XtraEditors.TextEdit
        Friend WithEvents cmbHelp1Id As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtHelp1Description As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtEnviromentFilter As DevExpress.XtraEditors.ComboBoxEdit
        Friend WithEvents txtEnvironmentVariable As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtDefaultValue As DevExpress.XtraEditors.TextEdit
        Friend WithEvents cmbTitlePage As DevExpress.XtraEditors.ComboBoxEdit
        Friend WithEvents txtCarta As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txtData As DevExpress.XtraEditors.TextEdit
        Friend WithEvents cmbVariable As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Friend WithEvents cmbTypeVariable As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Friend WithEvents cmbHelp1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Friend WithEvents LayoutControlItemData As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents colFieldName As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colState As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFilterColumnName As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colHelp1Id As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colSTCustomFlag1 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFieldType As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFilterName As DevExpress.XtraGrid.Columns.GridColumn

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeEditors()
            DashboardNameTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "DashboardNameTextEdit"}
            DashboardDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "DashboardDescriptionTextEdit"}
            DashboardPathTextEdit = New DevExpress.XtraEditors.ButtonEdit With {.Name = "DashboardPathTextEdit"}
            UpdateByPrilazaBox = New DevExpress.XtraEditors.CheckEdit With {.Name = "UpdateByPrilazaBox"}
            ReloadDashboardCheckEdit = New DevExpress.XtraEditors.CheckEdit With {.Name = "ReloadDashboardCheckEdit"}
            ReloadDashboardIntervalTextEdit = New DevExpress.XtraEditors.TimeSpanEdit With {.Name = "ReloadDashboardIntervalTextEdit"}
            DashboardFullPathcc1 = New DevExpress.XtraLayout.LayoutControlItem With {.Name = "DashboardFullPathcc1", .Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never}
            SaveDashboardAction = New DevExpress.XtraBars.BarButtonItem With {.Name = "SaveDashboardAction"}
            BtnLoadDashboard = New DevExpress.XtraBars.BarButtonItem With {.Name = "BtnLoadDashboard"}
            BtnLoadReportQuestions = New DevExpress.XtraBars.BarButtonItem With {.Name = "BtnLoadReportQuestions"}
            TmRefresh = New System.Windows.Forms.Timer()

            DashboardQuestionGridCtrl = New DevExpress.XtraGrid.GridControl With {.Name = "DashboardQuestionGridCtrl", .Dock = DockStyle.Fill}
            DashboardQuestionGridView = New DevExpress.XtraGrid.Views.Grid.GridView(DashboardQuestionGridCtrl)
            DashboardQuestionGridCtrl.MainView = DashboardQuestionGridView
            HelpRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            QuestionTitleTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionTitleTextEdit"}
            QuestionParamNameTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionParamNameTextEdit"}
            QuestionTypeBarCbo = New DevExpress.XtraEditors.ComboBoxEdit With {.Name = "QuestionTypeBarCbo"}
            QuestionMinvalueTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionMinvalueTextEdit"}
            QuestionMaxValueTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionMaxValueTextEdit"}
            QuestionSQLForValueTextEdit = New DevExpress.XtraEditors.ButtonEdit With {.Name = "QuestionSQLForValueTextEdit"}
            QuestionSqlForDisplayValueTextEdit = New DevExpress.XtraEditors.ButtonEdit With {.Name = "QuestionSqlForDisplayValueTextEdit"}
            QuestionDefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionDefaultValueTextEdit"}
            QuestionDateDefaultDateTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionDateDefaultDateTextEdit"}
            QuestionDateShowDateTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionDateShowDateTextEdit"}
            QuestionTenorShowDateTextEdit = New DevExpress.XtraEditors.TextEdit With {.Name = "QuestionTenorShowDateTextEdit"}

            txtCode = New DevExpress.XtraEditors.TextEdit
            txtName = New DevExpress.XtraEditors.TextEdit
            txtDescription = New DevExpress.XtraEditors.TextEdit
            txtTitlePage = New DevExpress.XtraEditors.TextEdit
            cmbHelp1Id = New DevExpress.XtraEditors.TextEdit
            txtHelp1Description = New DevExpress.XtraEditors.TextEdit
            txtEnviromentFilter = New DevExpress.XtraEditors.ComboBoxEdit
            txtEnvironmentVariable = New DevExpress.XtraEditors.TextEdit
            txtDefaultValue = New DevExpress.XtraEditors.TextEdit
            cmbTitlePage = New DevExpress.XtraEditors.ComboBoxEdit
            txtCarta = New DevExpress.XtraEditors.TextEdit
            txtData = New DevExpress.XtraEditors.TextEdit
            cmbVariable = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            cmbTypeVariable = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            cmbHelp1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            LayoutControlItemData = New DevExpress.XtraLayout.LayoutControlItem
            BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
            GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
            colFieldName = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "FieldName"}
            colDescription = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "Description"}
            colState = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "State"}
            colFilterColumnName = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "FilterColumnName"}
            colHelp1Id = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "Help1Id"}
            colSTCustomFlag1 = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "STCustomFlag1"}
            colFieldType = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "FieldType"}
            colFilterName = New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "FilterName"}

            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {SaveDashboardAction, BtnLoadDashboard, BtnLoadReportQuestions})
            Me.GroupControl2.Controls.Add(DashboardQuestionGridCtrl)

            AddHandler Me.Activated, AddressOf FormActivated
            AddHandler SaveDashboardAction.ItemClick, AddressOf SaveDashboardAction_ItemClick
            AddHandler BtnLoadDashboard.ItemClick, AddressOf BtnLoadDashboard_ItemClick
            AddHandler BtnLoadReportQuestions.ItemClick, AddressOf BtnLoadReportQuestions_ItemClick
            AddHandler DashboardPathTextEdit.ButtonClick, AddressOf CmdSelDashboard_ButtonClick
            AddHandler ReloadDashboardCheckEdit.CheckedChanged, AddressOf PrilazaEnableRefresh_CheckedChanged
            AddHandler DashboardQuestionGridView.FocusedRowChanged, AddressOf DashboardQuestionGridView_FocusedRowChanged
            AddHandler QuestionSQLForValueTextEdit.ButtonClick, AddressOf QuestionSQLForValueTextEdit_ButtonClick
            AddHandler QuestionSQLForValueTextEdit.DoubleClick, AddressOf QuestionSQLForValueTextEdit_DoubleClick
            AddHandler QuestionSQLForValueTextEdit.KeyDown, AddressOf F4Key_PreviewKeyDown
            AddHandler QuestionSQLForValueTextEdit.MouseEnter, AddressOf QuestionSQLForValueTextEdit_MouseEnter
            AddHandler QuestionSQLForValueTextEdit.MouseLeave, AddressOf QuestionSQLForValueTextEdit_MouseLeave
        End Sub

        ''' <summary>Question editors take input only while the grid has a question to edit.</summary>
        Private Sub RefreshQuestionEditState()
            Dim bHasQuestion As Boolean = DashboardQuestionGridCtrl.DataSource IsNot Nothing AndAlso DashboardQuestionGridView.DataRowCount > 0
            For Each oEdit As Control In New Control() {QuestionTitleTextEdit, QuestionParamNameTextEdit, QuestionTypeBarCbo, QuestionMinvalueTextEdit, QuestionMaxValueTextEdit, QuestionSQLForValueTextEdit, QuestionSqlForDisplayValueTextEdit, QuestionDefaultValueTextEdit, QuestionDateDefaultDateTextEdit, QuestionDateShowDateTextEdit, QuestionTenorShowDateTextEdit}
                oEdit.Enabled = bHasQuestion
            Next
        End Sub

        ''' <summary>One column per question field shown, the help column edited through the help look-up.</summary>
        Private Sub SetUpQuestionGrid()
            DashboardQuestionGridView.PopulateColumns()
            QuestionGridColumn = DashboardQuestionGridView.Columns.ColumnByFieldName("HelpId")
            If QuestionGridColumn IsNot Nothing Then QuestionGridColumn.ColumnEdit = HelpRepositoryItemLookUpEdit
        End Sub

        ''' <summary>The question types are the field types the questions are loaded with.</summary>
        Private Sub SetUpQuestionTypeBarCbo()
            QuestionTypeBarCbo.Properties.Items.Clear()
            QuestionTypeBarCbo.Properties.Items.AddRange(System.Enum.GetNames(GetType(CoreFoundation.eBOOK.DataLayer.FieldType)))
        End Sub

        ''' <summary>The question editors show, and write back to, the focused question.</summary>
        Private Sub SetUpSelectedParamCofigUI()
            Dim oQuestion As Object = DashboardQuestionGridView.GetFocusedRow()
            If oQuestion Is Nothing Then Return
            BindQuestionEdit(QuestionTitleTextEdit, oQuestion, "FilterPrompt")
            BindQuestionEdit(QuestionParamNameTextEdit, oQuestion, "FilterName")
            BindQuestionEdit(QuestionTypeBarCbo, oQuestion, "FieldType")
            BindQuestionEdit(QuestionSQLForValueTextEdit, oQuestion, "FieldTable")
            BindQuestionEdit(QuestionSqlForDisplayValueTextEdit, oQuestion, "FieldName")
            BindQuestionEdit(QuestionDefaultValueTextEdit, oQuestion, "DefaultValue")
            RefreshQuestionEditState()
        End Sub

        Private Sub BindQuestionEdit(oEdit As Control, oQuestion As Object, sField As String)
            oEdit.DataBindings.Clear()
            oEdit.DataBindings.Add("EditValue", oQuestion, sField, True, DataSourceUpdateMode.OnPropertyChanged)
        End Sub

        ''' <summary>A valid editor shows no error.</summary>
        Private Sub SetValidResultToEdit(oEdit As DevExpress.XtraEditors.BaseEdit, sMessage As String)
            oEdit.ErrorText = String.Empty
        End Sub

        ''' <summary>An editor left unconfirmed shows what it expects.</summary>
        Private Sub SetInvalidResultToEdit(oEdit As DevExpress.XtraEditors.BaseEdit, sMessage As String)
            oEdit.ErrorText = sMessage
        End Sub

        ''' <summary>The dashboard name as stored: the text without surrounding blanks.</summary>
        Private Function NormalString(oValue As Object) As String
            If oValue Is Nothing OrElse IsDBNull(oValue) Then Return String.Empty
            Return oValue.ToString.Trim
        End Function

        ''' <summary>F4 on a question's SQL: the statement is edited in an input box and written back.</summary>
        Private Sub F4KeyPressMethod(sender As Object)
            Dim oEdit As DevExpress.XtraEditors.BaseEdit = TryCast(sender, DevExpress.XtraEditors.BaseEdit)
            If oEdit Is Nothing Then Return
            Dim sSql As String = InputBox(String.Empty, Me.Text, oEdit.Text)
            If Not String.IsNullOrEmpty(sSql) Then oEdit.Text = sSql
        End Sub

        ''' <summary>The dashboard layout file: its name in the editor's text, its content in the Tag.</summary>
        Private Sub SelectDashboard()
            Dim sFile As String = CLS_FileAccess.PerformOpenFileDialog("Dashboard XML (.XML)|*.xml", String.Empty, String.Empty)
            If String.IsNullOrEmpty(sFile) Then Return
            DashboardPathTextEdit.Text = System.IO.Path.GetFileName(sFile)
            DashboardPathTextEdit.Tag = CLS_FileAccess.ReadTextFile(sFile)
        End Sub

    End Class
End Namespace
