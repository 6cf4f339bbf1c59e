Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC590011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC590011))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdExportToExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdImportFromExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdEditProcess = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAddSubProcess = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteSubProcess = New DevExpress.XtraBars.BarButtonItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdSearch, Me.cmdExportToExcel, Me.cmdImportFromExcel, Me.BarButtonItem2, Me.cmdEditProcess, Me.cmdAddSubProcess, Me.cmdDeleteSubProcess, Me.cmdOpen})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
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
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "edit_32x32.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "arrow-icon_16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "add_16x16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "refresh_16x16.png")
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemGridLookUpEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(782, 417)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupPanelText = "Arrastre aquí la cabecera de la columna de acuerdo al grupo que desee."
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        '
        'RepositoryItemGridLookUpEdit1
        '
        Me.RepositoryItemGridLookUpEdit1.AutoHeight = False
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemGridLookUpEdit1.Name = "RepositoryItemGridLookUpEdit1"
        Me.RepositoryItemGridLookUpEdit1.View = Me.GridView4
        '
        'GridView4
        '
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Caption = "Buscar"
        Me.cmdSearch.Id = 7
        Me.cmdSearch.LargeImageIndex = 0
        Me.cmdSearch.Name = "cmdSearch"
        ToolTipTitleItem17.Text = "Buscar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = ""
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = ""
        SuperToolTip1.Items.Add(ToolTipTitleItem17)
        SuperToolTip1.Items.Add(ToolTipItem8)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip1.Items.Add(ToolTipTitleItem18)
        Me.cmdSearch.SuperTip = SuperToolTip1
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "edit_32x32.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "refresh_32x32.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "add_32x32.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "excel.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "print-icon.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "televisor.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "process_64.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "process_64.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "televisor_32.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(9, "expand_all.ico")
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmdSearch)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmdExportToExcel)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmdImportFromExcel)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem2)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmdOpen)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        '
        'cmdExportToExcel
        '
        Me.cmdExportToExcel.Caption = "Exportar a Excel"
        Me.cmdExportToExcel.Id = 8
        Me.cmdExportToExcel.LargeImageIndex = 2
        Me.cmdExportToExcel.Name = "cmdExportToExcel"
        ToolTipTitleItem11.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = ""
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = ""
        SuperToolTip2.Items.Add(ToolTipTitleItem11)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem12)
        Me.cmdExportToExcel.SuperTip = SuperToolTip2
        '
        'cmdImportFromExcel
        '
        Me.cmdImportFromExcel.Caption = "Importar a Excel"
        Me.cmdImportFromExcel.Id = 9
        Me.cmdImportFromExcel.LargeImageIndex = 1
        Me.cmdImportFromExcel.Name = "cmdImportFromExcel"
        ToolTipTitleItem13.Text = "Importar a Excel"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = ""
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = ""
        SuperToolTip3.Items.Add(ToolTipTitleItem13)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem14)
        Me.cmdImportFromExcel.SuperTip = SuperToolTip3
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Imprimir"
        Me.BarButtonItem2.Id = 10
        Me.BarButtonItem2.LargeImageIndex = 3
        Me.BarButtonItem2.Name = "BarButtonItem2"
        ToolTipTitleItem15.Text = "Imprimir"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = ""
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = ""
        SuperToolTip4.Items.Add(ToolTipTitleItem15)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem16)
        Me.BarButtonItem2.SuperTip = SuperToolTip4
        '
        'cmdOpen
        '
        Me.cmdOpen.Caption = ""
        Me.cmdOpen.Id = 14
        Me.cmdOpen.LargeImageIndex = 9
        Me.cmdOpen.Name = "cmdOpen"
        ToolTipTitleItem3.Text = ""
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = ""
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = ""
        SuperToolTip5.Items.Add(ToolTipTitleItem3)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        Me.cmdOpen.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.cmdEditProcess)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.cmdAddSubProcess)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.cmdDeleteSubProcess)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Navegación"
        '
        'cmdEditProcess
        '
        Me.cmdEditProcess.Caption = "Procesos"
        Me.cmdEditProcess.Id = 11
        Me.cmdEditProcess.LargeImageIndex = 7
        Me.cmdEditProcess.Name = "cmdEditProcess"
        '
        'cmdAddSubProcess
        '
        Me.cmdAddSubProcess.Caption = "Ver Subconjuntos"
        Me.cmdAddSubProcess.Id = 12
        Me.cmdAddSubProcess.LargeImageIndex = 6
        Me.cmdAddSubProcess.Name = "cmdAddSubProcess"
        '
        'cmdDeleteSubProcess
        '
        Me.cmdDeleteSubProcess.Caption = "Aprobación"
        Me.cmdDeleteSubProcess.Id = 13
        Me.cmdDeleteSubProcess.LargeImageIndex = 8
        Me.cmdDeleteSubProcess.Name = "cmdDeleteSubProcess"
        '
        'xEBC590011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC590011"
        Me.Text = "Subconjuntos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents cmdExportToExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdImportFromExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents cmdEditProcess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAddSubProcess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdDeleteSubProcess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
