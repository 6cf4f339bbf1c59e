Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_TabularBookCapture
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_TabularBookCapture))
        Me.MINETRA_VIEWDETAILS = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MINETRA_GRIDDETAIL = New DevExpress.XtraGrid.GridControl()
        Me.MINETRA_VIEWDETAIL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MINETRA_BUTTONCANCEL = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_LAYOUTCONTROL = New DevExpress.XtraLayout.LayoutControl()
        Me.MINETRA_BUTTONSAVEDETAILS = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_BOOKCAPTURE = New LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture()
        Me.MINETRA_BUTTONDELETEDETAIL = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_BUTTONEDITDETAIL = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_BUTTONNEW = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_BUTTONEXPORTEXCEL = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_BUTTONIMPORTEXCEL = New DevExpress.XtraEditors.SimpleButton()
        Me.MINETRA_LAYOUTCONTROLGROUP = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.MINETRA_LAYOUTGROUPDETAIL = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.MINETRA_LAYOUTITEMGRIDDETAIL = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTEMPTYGRID = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MINETRA_LAYOUTITEMNEW = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTITEMEDIT = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTITEMDELETE = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTEMPTYEDIT = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MINETRA_LAYOUTITEMSAVEDETAILS = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_LAYOUTITEMCANCELDETAILS = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MINETRA_OPENFILEDIALOG = New System.Windows.Forms.OpenFileDialog()
        Me.MINETRA_SAVEFILEDIALOG = New System.Windows.Forms.SaveFileDialog()
        CType(Me.MINETRA_VIEWDETAILS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_GRIDDETAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_VIEWDETAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTCONTROL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MINETRA_LAYOUTCONTROL.SuspendLayout()
        CType(Me.MINETRA_LAYOUTCONTROLGROUP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTGROUPDETAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMGRIDDETAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTEMPTYGRID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMNEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMEDIT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMDELETE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMEXPORTEXCEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMIMPORTEXCEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTCONTROLGROUPEDIT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTEMPTYEDIT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMSAVEDETAILS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MINETRA_LAYOUTITEMCANCELDETAILS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MINETRA_VIEWDETAILS
        '
        Me.MINETRA_VIEWDETAILS.GridControl = Me.MINETRA_GRIDDETAIL
        Me.MINETRA_VIEWDETAILS.Name = "MINETRA_VIEWDETAILS"
        Me.MINETRA_VIEWDETAILS.OptionsBehavior.Editable = False
        Me.MINETRA_VIEWDETAILS.OptionsBehavior.ReadOnly = True
        Me.MINETRA_VIEWDETAILS.OptionsView.ShowGroupPanel = False
        Me.MINETRA_VIEWDETAILS.ViewCaption = "Detalle"
        '
        'MINETRA_GRIDDETAIL
        '
        GridLevelNode1.LevelTemplate = Me.MINETRA_VIEWDETAILS
        GridLevelNode1.RelationName = "HEAD_DET"
        Me.MINETRA_GRIDDETAIL.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.MINETRA_GRIDDETAIL.Location = New System.Drawing.Point(3, 3)
        Me.MINETRA_GRIDDETAIL.MainView = Me.MINETRA_VIEWDETAIL
        Me.MINETRA_GRIDDETAIL.Name = "MINETRA_GRIDDETAIL"
        Me.MINETRA_GRIDDETAIL.Size = New System.Drawing.Size(713, 276)
        Me.MINETRA_GRIDDETAIL.TabIndex = 4
        Me.MINETRA_GRIDDETAIL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MINETRA_VIEWDETAIL, Me.MINETRA_VIEWDETAILS})
        '
        'MINETRA_VIEWDETAIL
        '
        Me.MINETRA_VIEWDETAIL.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.MINETRA_VIEWDETAIL.GridControl = Me.MINETRA_GRIDDETAIL
        Me.MINETRA_VIEWDETAIL.Name = "MINETRA_VIEWDETAIL"
        Me.MINETRA_VIEWDETAIL.OptionsBehavior.Editable = False
        Me.MINETRA_VIEWDETAIL.OptionsBehavior.ReadOnly = True
        Me.MINETRA_VIEWDETAIL.OptionsDetail.ShowDetailTabs = False
        Me.MINETRA_VIEWDETAIL.OptionsView.ShowDetailButtons = False
        Me.MINETRA_VIEWDETAIL.OptionsView.ShowGroupPanel = False
        '
        'MINETRA_BUTTONCANCEL
        '
        Me.MINETRA_BUTTONCANCEL.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONCANCEL.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONCANCEL.Location = New System.Drawing.Point(720, 311)
        Me.MINETRA_BUTTONCANCEL.Name = "MINETRA_BUTTONCANCEL"
        Me.MINETRA_BUTTONCANCEL.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONCANCEL.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONCANCEL.TabIndex = 10
        Me.MINETRA_BUTTONCANCEL.Text = "Cancelar"
        '
        'MINETRA_LAYOUTCONTROL
        '
        Me.MINETRA_LAYOUTCONTROL.AllowCustomization = False
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONCANCEL)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONSAVEDETAILS)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BOOKCAPTURE)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONDELETEDETAIL)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONEDITDETAIL)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONNEW)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_GRIDDETAIL)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONEXPORTEXCEL)
        Me.MINETRA_LAYOUTCONTROL.Controls.Add(Me.MINETRA_BUTTONIMPORTEXCEL)
        Me.MINETRA_LAYOUTCONTROL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MINETRA_LAYOUTCONTROL.Location = New System.Drawing.Point(0, 0)
        Me.MINETRA_LAYOUTCONTROL.Name = "MINETRA_LAYOUTCONTROL"
        Me.MINETRA_LAYOUTCONTROL.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(841, 288, 650, 400)
        Me.MINETRA_LAYOUTCONTROL.Root = Me.MINETRA_LAYOUTCONTROLGROUP
        Me.MINETRA_LAYOUTCONTROL.Size = New System.Drawing.Size(793, 566)
        Me.MINETRA_LAYOUTCONTROL.TabIndex = 11
        Me.MINETRA_LAYOUTCONTROL.Text = "LayoutControl1"
        '
        'MINETRA_BUTTONSAVEDETAILS
        '
        Me.MINETRA_BUTTONSAVEDETAILS.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONSAVEDETAILS.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONSAVEDETAILS.Location = New System.Drawing.Point(720, 285)
        Me.MINETRA_BUTTONSAVEDETAILS.Name = "MINETRA_BUTTONSAVEDETAILS"
        Me.MINETRA_BUTTONSAVEDETAILS.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONSAVEDETAILS.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONSAVEDETAILS.TabIndex = 9
        Me.MINETRA_BUTTONSAVEDETAILS.Text = "Guardar"
        '
        'MINETRA_BOOKCAPTURE
        '
        Me.MINETRA_BOOKCAPTURE.BookDataSet = Nothing
        Me.MINETRA_BOOKCAPTURE.BookDoc = Nothing
        Me.MINETRA_BOOKCAPTURE.BookId = 0
        Me.MINETRA_BOOKCAPTURE.ExitBarButtonItem = Nothing
        Me.MINETRA_BOOKCAPTURE.FormParent = Nothing
        Me.MINETRA_BOOKCAPTURE.HeaderFields = Nothing
        Me.MINETRA_BOOKCAPTURE.Location = New System.Drawing.Point(3, 285)
        Me.MINETRA_BOOKCAPTURE.Name = "MINETRA_BOOKCAPTURE"
        Me.MINETRA_BOOKCAPTURE.objDocumentUI = Nothing
        Me.MINETRA_BOOKCAPTURE.ParameterValues = CType(resources.GetObject("MINETRA_BOOKCAPTURE.ParameterValues"), System.Collections.Hashtable)
        Me.MINETRA_BOOKCAPTURE.ProgressBarEditItem = Nothing
        Me.MINETRA_BOOKCAPTURE.ReadOnly = False
        Me.MINETRA_BOOKCAPTURE.RepositoryItemProgressBar1 = Nothing
        Me.MINETRA_BOOKCAPTURE.SavedDocumentNumber = 0
        Me.MINETRA_BOOKCAPTURE.SessionId = 0
        Me.MINETRA_BOOKCAPTURE.Size = New System.Drawing.Size(713, 278)
        Me.MINETRA_BOOKCAPTURE.TabIndex = 8
        Me.MINETRA_BOOKCAPTURE.UrlDocumentation = Nothing
        '
        'MINETRA_BUTTONDELETEDETAIL
        '
        Me.MINETRA_BUTTONDELETEDETAIL.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONDELETEDETAIL.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONDELETEDETAIL.Location = New System.Drawing.Point(720, 55)
        Me.MINETRA_BUTTONDELETEDETAIL.Name = "MINETRA_BUTTONDELETEDETAIL"
        Me.MINETRA_BUTTONDELETEDETAIL.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONDELETEDETAIL.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONDELETEDETAIL.TabIndex = 7
        Me.MINETRA_BUTTONDELETEDETAIL.Text = "Eliminar"
        '
        'MINETRA_BUTTONEDITDETAIL
        '
        Me.MINETRA_BUTTONEDITDETAIL.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONEDITDETAIL.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONEDITDETAIL.Location = New System.Drawing.Point(720, 29)
        Me.MINETRA_BUTTONEDITDETAIL.Name = "MINETRA_BUTTONEDITDETAIL"
        Me.MINETRA_BUTTONEDITDETAIL.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONEDITDETAIL.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONEDITDETAIL.TabIndex = 6
        Me.MINETRA_BUTTONEDITDETAIL.Text = "Editar"
        '
        'MINETRA_BUTTONNEW
        '
        Me.MINETRA_BUTTONNEW.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONNEW.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONNEW.Location = New System.Drawing.Point(720, 3)
        Me.MINETRA_BUTTONNEW.Name = "MINETRA_BUTTONNEW"
        Me.MINETRA_BUTTONNEW.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONNEW.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONNEW.TabIndex = 5
        Me.MINETRA_BUTTONNEW.Text = "Nuevo"
        '
        'MINETRA_BUTTONEXPORTEXCEL
        '
        Me.MINETRA_BUTTONEXPORTEXCEL.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONEXPORTEXCEL.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONEXPORTEXCEL.Location = New System.Drawing.Point(720, 81)
        Me.MINETRA_BUTTONEXPORTEXCEL.Name = "MINETRA_BUTTONEXPORTEXCEL"
        Me.MINETRA_BUTTONEXPORTEXCEL.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONEXPORTEXCEL.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONEXPORTEXCEL.TabIndex = 11
        Me.MINETRA_BUTTONEXPORTEXCEL.Text = "Exportar"
        '
        'MINETRA_BUTTONIMPORTEXCEL
        '
        Me.MINETRA_BUTTONIMPORTEXCEL.ImageOptions.Image = CType(resources.GetObject("MINETRA_BUTTONIMPORTEXCEL.ImageOptions.Image"), System.Drawing.Image)
        Me.MINETRA_BUTTONIMPORTEXCEL.Location = New System.Drawing.Point(720, 107)
        Me.MINETRA_BUTTONIMPORTEXCEL.Name = "MINETRA_BUTTONIMPORTEXCEL"
        Me.MINETRA_BUTTONIMPORTEXCEL.Size = New System.Drawing.Size(70, 22)
        Me.MINETRA_BUTTONIMPORTEXCEL.StyleController = Me.MINETRA_LAYOUTCONTROL
        Me.MINETRA_BUTTONIMPORTEXCEL.TabIndex = 12
        Me.MINETRA_BUTTONIMPORTEXCEL.Text = "Importar"
        '
        'MINETRA_LAYOUTCONTROLGROUP
        '
        Me.MINETRA_LAYOUTCONTROLGROUP.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.MINETRA_LAYOUTCONTROLGROUP.GroupBordersVisible = False
        Me.MINETRA_LAYOUTCONTROLGROUP.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.MINETRA_LAYOUTGROUPDETAIL, Me.MINETRA_LAYOUTCONTROLGROUPEDIT})
        Me.MINETRA_LAYOUTCONTROLGROUP.Name = "MINETRA_LAYOUTCONTROLGROUP"
        Me.MINETRA_LAYOUTCONTROLGROUP.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MINETRA_LAYOUTCONTROLGROUP.Size = New System.Drawing.Size(793, 566)
        Me.MINETRA_LAYOUTCONTROLGROUP.TextVisible = False
        '
        'MINETRA_LAYOUTGROUPDETAIL
        '
        Me.MINETRA_LAYOUTGROUPDETAIL.AllowCustomizeChildren = False
        Me.MINETRA_LAYOUTGROUPDETAIL.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.MINETRA_LAYOUTITEMGRIDDETAIL, Me.MINETRA_LAYOUTEMPTYGRID, Me.MINETRA_LAYOUTITEMNEW, Me.MINETRA_LAYOUTITEMEDIT, Me.MINETRA_LAYOUTITEMDELETE, Me.MINETRA_LAYOUTITEMEXPORTEXCEL, Me.MINETRA_LAYOUTITEMIMPORTEXCEL})
        Me.MINETRA_LAYOUTGROUPDETAIL.Location = New System.Drawing.Point(0, 0)
        Me.MINETRA_LAYOUTGROUPDETAIL.Name = "MINETRA_LAYOUTGROUPDETAIL"
        Me.MINETRA_LAYOUTGROUPDETAIL.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MINETRA_LAYOUTGROUPDETAIL.Size = New System.Drawing.Size(793, 282)
        Me.MINETRA_LAYOUTGROUPDETAIL.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MINETRA_LAYOUTGROUPDETAIL.Tag = ""
        Me.MINETRA_LAYOUTGROUPDETAIL.Text = "Registros"
        Me.MINETRA_LAYOUTGROUPDETAIL.TextVisible = False
        '
        'MINETRA_LAYOUTITEMGRIDDETAIL
        '
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.AllowHide = False
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.Control = Me.MINETRA_GRIDDETAIL
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.Location = New System.Drawing.Point(0, 0)
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.Name = "MINETRA_LAYOUTITEMGRIDDETAIL"
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.Size = New System.Drawing.Size(717, 280)
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMGRIDDETAIL.TextVisible = False
        '
        'MINETRA_LAYOUTEMPTYGRID
        '
        Me.MINETRA_LAYOUTEMPTYGRID.AllowHide = False
        Me.MINETRA_LAYOUTEMPTYGRID.AllowHotTrack = False
        Me.MINETRA_LAYOUTEMPTYGRID.Location = New System.Drawing.Point(717, 130)
        Me.MINETRA_LAYOUTEMPTYGRID.MaxSize = New System.Drawing.Size(69, 0)
        Me.MINETRA_LAYOUTEMPTYGRID.MinSize = New System.Drawing.Size(69, 10)
        Me.MINETRA_LAYOUTEMPTYGRID.Name = "MINETRA_LAYOUTEMPTYGRID"
        Me.MINETRA_LAYOUTEMPTYGRID.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTEMPTYGRID.Size = New System.Drawing.Size(74, 150)
        Me.MINETRA_LAYOUTEMPTYGRID.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.MINETRA_LAYOUTEMPTYGRID.TextSize = New System.Drawing.Size(0, 0)
        '
        'MINETRA_LAYOUTITEMNEW
        '
        Me.MINETRA_LAYOUTITEMNEW.AllowHide = False
        Me.MINETRA_LAYOUTITEMNEW.Control = Me.MINETRA_BUTTONNEW
        Me.MINETRA_LAYOUTITEMNEW.Location = New System.Drawing.Point(717, 0)
        Me.MINETRA_LAYOUTITEMNEW.Name = "MINETRA_LAYOUTITEMNEW"
        Me.MINETRA_LAYOUTITEMNEW.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMNEW.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMNEW.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMNEW.TextVisible = False
        '
        'MINETRA_LAYOUTITEMEDIT
        '
        Me.MINETRA_LAYOUTITEMEDIT.AllowHide = False
        Me.MINETRA_LAYOUTITEMEDIT.Control = Me.MINETRA_BUTTONEDITDETAIL
        Me.MINETRA_LAYOUTITEMEDIT.Location = New System.Drawing.Point(717, 26)
        Me.MINETRA_LAYOUTITEMEDIT.Name = "MINETRA_LAYOUTITEMEDIT"
        Me.MINETRA_LAYOUTITEMEDIT.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMEDIT.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMEDIT.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMEDIT.TextVisible = False
        '
        'MINETRA_LAYOUTITEMDELETE
        '
        Me.MINETRA_LAYOUTITEMDELETE.AllowHide = False
        Me.MINETRA_LAYOUTITEMDELETE.Control = Me.MINETRA_BUTTONDELETEDETAIL
        Me.MINETRA_LAYOUTITEMDELETE.Location = New System.Drawing.Point(717, 52)
        Me.MINETRA_LAYOUTITEMDELETE.Name = "MINETRA_LAYOUTITEMDELETE"
        Me.MINETRA_LAYOUTITEMDELETE.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMDELETE.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMDELETE.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMDELETE.TextVisible = False
        '
        'MINETRA_LAYOUTITEMEXPORTEXCEL
        '
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.Control = Me.MINETRA_BUTTONEXPORTEXCEL
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.Location = New System.Drawing.Point(717, 78)
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.Name = "MINETRA_LAYOUTITEMEXPORTEXCEL"
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.TextVisible = False
        Me.MINETRA_LAYOUTITEMEXPORTEXCEL.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'MINETRA_LAYOUTITEMIMPORTEXCEL
        '
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.Control = Me.MINETRA_BUTTONIMPORTEXCEL
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.Location = New System.Drawing.Point(717, 104)
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.Name = "MINETRA_LAYOUTITEMIMPORTEXCEL"
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.TextVisible = False
        Me.MINETRA_LAYOUTITEMIMPORTEXCEL.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'MINETRA_LAYOUTCONTROLGROUPEDIT
        '
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.AllowCustomizeChildren = False
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL, Me.MINETRA_LAYOUTEMPTYEDIT, Me.MINETRA_LAYOUTITEMSAVEDETAILS, Me.MINETRA_LAYOUTITEMCANCELDETAILS})
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Location = New System.Drawing.Point(0, 282)
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Name = "MINETRA_LAYOUTCONTROLGROUPEDIT"
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Size = New System.Drawing.Size(793, 284)
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.Text = "Captura"
        Me.MINETRA_LAYOUTCONTROLGROUPEDIT.TextVisible = False
        '
        'MINETRA_LAYOUTITEMBOOKOBJECTDETAIL
        '
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.AllowHide = False
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.Control = Me.MINETRA_BOOKCAPTURE
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.Location = New System.Drawing.Point(0, 0)
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.Name = "MINETRA_LAYOUTITEMBOOKOBJECTDETAIL"
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.Size = New System.Drawing.Size(717, 282)
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL.TextVisible = False
        '
        'MINETRA_LAYOUTEMPTYEDIT
        '
        Me.MINETRA_LAYOUTEMPTYEDIT.AllowHide = False
        Me.MINETRA_LAYOUTEMPTYEDIT.AllowHotTrack = False
        Me.MINETRA_LAYOUTEMPTYEDIT.Location = New System.Drawing.Point(717, 52)
        Me.MINETRA_LAYOUTEMPTYEDIT.MaxSize = New System.Drawing.Size(72, 0)
        Me.MINETRA_LAYOUTEMPTYEDIT.MinSize = New System.Drawing.Size(72, 10)
        Me.MINETRA_LAYOUTEMPTYEDIT.Name = "MINETRA_LAYOUTEMPTYEDIT"
        Me.MINETRA_LAYOUTEMPTYEDIT.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTEMPTYEDIT.Size = New System.Drawing.Size(74, 230)
        Me.MINETRA_LAYOUTEMPTYEDIT.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.MINETRA_LAYOUTEMPTYEDIT.TextSize = New System.Drawing.Size(0, 0)
        '
        'MINETRA_LAYOUTITEMSAVEDETAILS
        '
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.AllowHide = False
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.Control = Me.MINETRA_BUTTONSAVEDETAILS
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.Location = New System.Drawing.Point(717, 0)
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.Name = "MINETRA_LAYOUTITEMSAVEDETAILS"
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMSAVEDETAILS.TextVisible = False
        '
        'MINETRA_LAYOUTITEMCANCELDETAILS
        '
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.AllowHide = False
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.Control = Me.MINETRA_BUTTONCANCEL
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.Location = New System.Drawing.Point(717, 26)
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.Name = "MINETRA_LAYOUTITEMCANCELDETAILS"
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.ShowInCustomizationForm = False
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.Size = New System.Drawing.Size(74, 26)
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.TextSize = New System.Drawing.Size(0, 0)
        Me.MINETRA_LAYOUTITEMCANCELDETAILS.TextVisible = False
        '
        'MINETRA_OPENFILEDIALOG
        '
        Me.MINETRA_OPENFILEDIALOG.FileName = "OpenFileDialog1"
        '
        'CTRL_TabularBookCapture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MINETRA_LAYOUTCONTROL)
        Me.Name = "CTRL_TabularBookCapture"
        Me.Size = New System.Drawing.Size(793, 566)
        CType(Me.MINETRA_VIEWDETAILS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_GRIDDETAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_VIEWDETAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTCONTROL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MINETRA_LAYOUTCONTROL.ResumeLayout(False)
        CType(Me.MINETRA_LAYOUTCONTROLGROUP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTGROUPDETAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMGRIDDETAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTEMPTYGRID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMNEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMEDIT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMDELETE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMEXPORTEXCEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMIMPORTEXCEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTCONTROLGROUPEDIT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMBOOKOBJECTDETAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTEMPTYEDIT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMSAVEDETAILS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MINETRA_LAYOUTITEMCANCELDETAILS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MINETRA_BUTTONDELETEDETAIL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_BUTTONEDITDETAIL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_BUTTONNEW As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_GRIDDETAIL As DevExpress.XtraGrid.GridControl
    Friend WithEvents MINETRA_VIEWDETAIL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MINETRA_BUTTONCANCEL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_BUTTONSAVEDETAILS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_BOOKCAPTURE As LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture
    Friend WithEvents MINETRA_LAYOUTCONTROL As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MINETRA_LAYOUTCONTROLGROUP As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MINETRA_LAYOUTGROUPDETAIL As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MINETRA_LAYOUTITEMGRIDDETAIL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTEMPTYGRID As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MINETRA_LAYOUTITEMNEW As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTITEMEDIT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTITEMDELETE As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTCONTROLGROUPEDIT As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MINETRA_LAYOUTITEMBOOKOBJECTDETAIL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTEMPTYEDIT As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MINETRA_LAYOUTITEMSAVEDETAILS As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_LAYOUTITEMCANCELDETAILS As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_VIEWDETAILS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MINETRA_BUTTONEXPORTEXCEL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_LAYOUTITEMEXPORTEXCEL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_BUTTONIMPORTEXCEL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MINETRA_LAYOUTITEMIMPORTEXCEL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MINETRA_OPENFILEDIALOG As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MINETRA_SAVEFILEDIALOG As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
