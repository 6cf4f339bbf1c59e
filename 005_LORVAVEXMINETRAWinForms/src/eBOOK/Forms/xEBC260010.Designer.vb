Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC260010
    Inherits eBookGeneralRibbonForm

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        ToolTipSeparatorItem1 = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem2 = New DevExpress.Utils.ToolTipTitleItem()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(xEBC260010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiView = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFind = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.clnId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.clnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.clnDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rpiLUETemplate = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.clnTemplateId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rpiLUEBook = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpiLUETemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpiLUEBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.bbiDelete, Me.bbiView, Me.bbiPrint, Me.bbiExportToExcel, Me.bbiFind})
        Me.RibbonControl.LargeImages = Me.ImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject(y.a(183244958)),DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, y.a(183245000))
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, y.a(183245090))
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, y.a(183245104))
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, y.a(183245061))
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = y.a(183263744)
        Me.RibbonPage1.Text = y.a(183310700)
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiAdd)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiEdit)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiDelete)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiView)
        Me.RibbonPageGroup1.Name = y.a(183263850)
        Me.RibbonPageGroup1.Text = y.a(183243345)
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = y.a(183259263)
        Me.bbiAdd.Id = 8
        Me.bbiAdd.LargeImageIndex = 0
        Me.bbiAdd.Name = y.a(183259209)
        Me.bbiAdd.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiEdit
        '
        Me.bbiEdit.Caption = y.a(183259296)
        Me.bbiEdit.Id = 9
        Me.bbiEdit.LargeImageIndex = 2
        Me.bbiEdit.Name = y.a(183259309)
        Me.bbiEdit.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = y.a(183265246)
        Me.bbiDelete.Id = 10
        Me.bbiDelete.LargeImageIndex = 1
        Me.bbiDelete.Name = y.a(183243595)
        Me.bbiDelete.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiView
        '
        Me.bbiView.Caption = y.a(183066730)
        Me.bbiView.Id = 11
        Me.bbiView.LargeImageIndex = 3
        Me.bbiView.Name = y.a(183066751)
        ToolTipTitleItem1.Text = y.a(183066730)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = y.a(183066718)
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = y.a(183253665)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bbiView.SuperTip = SuperToolTip1
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiPrint)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiExportToExcel)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiFind)
        Me.RibbonPageGroup2.Name = y.a(183259637)
        Me.RibbonPageGroup2.Text = y.a(183263869)
        '
        'bbiPrint
        '
        Me.bbiPrint.Caption = y.a(183257689)
        Me.bbiPrint.Id = 12
        Me.bbiPrint.LargeImageIndex = 5
        Me.bbiPrint.Name = y.a(183260716)
        '
        'bbiExportToExcel
        '
        Me.bbiExportToExcel.Caption = y.a(183257772)
        Me.bbiExportToExcel.Id = 13
        Me.bbiExportToExcel.LargeImageIndex = 4
        Me.bbiExportToExcel.Name = y.a(183257735)
        '
        'bbiFind
        '
        Me.bbiFind.Caption = y.a(183264287)
        Me.bbiFind.Id = 14
        Me.bbiFind.LargeImageIndex = 6
        Me.bbiFind.Name = y.a(183363856)
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection.ImageStream = CType(resources.GetObject(y.a(183243249)),DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, y.a(183066875))
        Me.ImageCollection.Images.SetKeyName(1, y.a(183066830))
        Me.ImageCollection.Images.SetKeyName(2, y.a(183066912))
        Me.ImageCollection.Images.SetKeyName(3, y.a(183311943))
        Me.ImageCollection.Images.SetKeyName(4, y.a(183261182))
        Me.ImageCollection.Images.SetKeyName(5, y.a(183263918))
        Me.ImageCollection.Images.SetKeyName(6, y.a(183261161))
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = y.a(183066939)
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rpiLUETemplate, Me.rpiLUEBook})
        Me.GridControl1.Size = New System.Drawing.Size(782, 417)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.clnId, Me.clnName, Me.clnDescription, Me.clnTemplateId})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupPanelText = y.a(183066893)
        Me.GridView1.Name = y.a(183066968)
        Me.GridView1.OptionsBehavior.Editable = false
        Me.GridView1.OptionsBehavior.ReadOnly = true
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = false
        '
        'clnId
        '
        Me.clnId.Caption = y.a(183251657)
        Me.clnId.FieldName = y.a(183251657)
        Me.clnId.Name = y.a(183251670)
        Me.clnId.Visible = true
        Me.clnId.VisibleIndex = 0
        '
        'clnName
        '
        Me.clnName.Caption = y.a(183057019)
        Me.clnName.FieldName = y.a(183283801)
        Me.clnName.Name = y.a(183067055)
        Me.clnName.Visible = true
        Me.clnName.VisibleIndex = 1
        '
        'clnDescription
        '
        Me.clnDescription.Caption = y.a(183067009)
        Me.clnDescription.ColumnEdit = Me.rpiLUETemplate
        Me.clnDescription.FieldName = y.a(183067035)
        Me.clnDescription.Name = y.a(183067116)
        Me.clnDescription.Visible = true
        Me.clnDescription.VisibleIndex = 2
        '
        'rpiLUETemplate
        '
        Me.rpiLUETemplate.AutoHeight = false
        Me.rpiLUETemplate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.rpiLUETemplate.Name = y.a(183067087)
        Me.rpiLUETemplate.NullText = String.Empty
        '
        'clnTemplateId
        '
        Me.clnTemplateId.Caption = y.a(183401672)
        Me.clnTemplateId.ColumnEdit = Me.rpiLUEBook
        Me.clnTemplateId.FieldName = y.a(183285647)
        Me.clnTemplateId.Name = y.a(183401687)
        Me.clnTemplateId.Visible = true
        Me.clnTemplateId.VisibleIndex = 3
        '
        'rpiLUEBook
        '
        Me.rpiLUEBook.AutoHeight = false
        Me.rpiLUEBook.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.rpiLUEBook.Name = y.a(183401768)
        Me.rpiLUEBook.NullText = String.Empty
        '
        'xEBC260010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = y.a(183068201)
        Me.Text = y.a(183068222)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(false)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpiLUETemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpiLUEBook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents clnId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clnDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rpiLUETemplate As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents bbiView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFind As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents clnTemplateId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rpiLUEBook As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
End Namespace
