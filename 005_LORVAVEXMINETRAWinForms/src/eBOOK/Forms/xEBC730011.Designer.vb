Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBC730011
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

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC730011))
            Me.FileRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RegistryRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.CreateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.EditRegistryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.DeleteRegistryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ExportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.GeneralRibbonImageCollection = New DevExpress.Utils.ImageCollection()
            Me.gridMain = New DevExpress.XtraGrid.GridControl()
            Me.gridviewMain = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GeneralRibbonImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.gridMain, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.gridviewMain, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            '
            '
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CreateBarButtonItem, Me.EditRegistryBarButtonItem, Me.DeleteRegistryBarButtonItem, Me.PrintBarButtonItem, Me.ExportBarButtonItem, Me.SearchBarButtonItem})
            Me.RibbonControl.LargeImages = Me.GeneralRibbonImageCollection
            Me.RibbonControl.MaxItemId = 14
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FileRibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.gridMain)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "kb_pad_24x24.gif")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "project.gif")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Print.gif")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "handbook.ico")
            '
            'FileRibbonPage
            '
            Me.FileRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RegistryRibbonPageGroup, Me.RibbonPageGroup1})
            Me.FileRibbonPage.Name = "FileRibbonPage"
            Me.FileRibbonPage.Text = "Archivo"
            '
            'RegistryRibbonPageGroup
            '
            Me.RegistryRibbonPageGroup.ItemLinks.Add(Me.CreateBarButtonItem)
            Me.RegistryRibbonPageGroup.ItemLinks.Add(Me.EditRegistryBarButtonItem)
            Me.RegistryRibbonPageGroup.ItemLinks.Add(Me.DeleteRegistryBarButtonItem)
            Me.RegistryRibbonPageGroup.Name = "RegistryRibbonPageGroup"
            Me.RegistryRibbonPageGroup.Text = "Registros"
            '
            'CreateBarButtonItem
            '
            Me.CreateBarButtonItem.Caption = "Modificar"
            Me.CreateBarButtonItem.Id = 8
            Me.CreateBarButtonItem.LargeImageIndex = 14
            Me.CreateBarButtonItem.Name = "CreateBarButtonItem"
            '
            'EditRegistryBarButtonItem
            '
            Me.EditRegistryBarButtonItem.Caption = "Ver"
            Me.EditRegistryBarButtonItem.Id = 9
            Me.EditRegistryBarButtonItem.LargeImageIndex = 15
            Me.EditRegistryBarButtonItem.Name = "EditRegistryBarButtonItem"
            '
            'DeleteRegistryBarButtonItem
            '
            Me.DeleteRegistryBarButtonItem.Caption = "Eliminar"
            Me.DeleteRegistryBarButtonItem.Id = 10
            Me.DeleteRegistryBarButtonItem.LargeImageIndex = 16
            Me.DeleteRegistryBarButtonItem.Name = "DeleteRegistryBarButtonItem"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintBarButtonItem)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportBarButtonItem)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "Imprimir"
            '
            'PrintBarButtonItem
            '
            Me.PrintBarButtonItem.Caption = "Imprimir"
            Me.PrintBarButtonItem.Id = 11
            Me.PrintBarButtonItem.LargeImageIndex = 18
            Me.PrintBarButtonItem.Name = "PrintBarButtonItem"
            '
            'ExportBarButtonItem
            '
            Me.ExportBarButtonItem.Caption = "Expotar"
            Me.ExportBarButtonItem.Id = 12
            Me.ExportBarButtonItem.LargeImageIndex = 17
            Me.ExportBarButtonItem.Name = "ExportBarButtonItem"
            '
            'GeneralRibbonImageCollection
            '
            Me.GeneralRibbonImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.GeneralRibbonImageCollection.ImageStream = CType(resources.GetObject("GeneralRibbonImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralRibbonImageCollection.Images.SetKeyName(0, "zoom.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(1, "Cut.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(2, "Refresh.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(3, "Copy.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(4, "Spreadsheet32x32.png")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(5, "NewWorksheet32x32.png")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(6, "Print.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(7, "Print.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(8, "Spreadsheet32x32.png")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(9, "NewWorksheet32x32.png")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(10, "pg-o.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(11, "Close.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(12, "Refresh.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(13, "file_windows.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(14, "edit_properties_24x24.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(15, "open_blue_24x24.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(16, "delete_24x24.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(17, "spreadsheet_24x24.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(18, "Print.gif")
            Me.GeneralRibbonImageCollection.Images.SetKeyName(19, "stamp_24x24.gif")
            '
            'gridMain
            '
            Me.gridMain.Dock = System.Windows.Forms.DockStyle.Fill
            Me.gridMain.Location = New System.Drawing.Point(0, 0)
            Me.gridMain.MainView = Me.gridviewMain
            Me.gridMain.Name = "gridMain"
            Me.gridMain.Size = New System.Drawing.Size(782, 404)
            Me.gridMain.TabIndex = 7
            Me.gridMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridviewMain})
            '
            'gridviewMain
            '
            Me.gridviewMain.GridControl = Me.gridMain
            Me.gridviewMain.GroupPanelText = "..."
            Me.gridviewMain.Name = "gridviewMain"
            Me.gridviewMain.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            Me.gridviewMain.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            Me.gridviewMain.OptionsBehavior.Editable = False
            Me.gridviewMain.OptionsSelection.EnableAppearanceFocusedCell = False
            '
            'SearchBarButtonItem
            '
            Me.SearchBarButtonItem.Caption = "Buscar"
            Me.SearchBarButtonItem.Id = 13
            Me.SearchBarButtonItem.LargeImageIndex = 19
            Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
            '
            'xEBC730011
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.Name = "xEBC730011"
            Me.Text = "Administración de servidores, usuarios y máquinas"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GeneralRibbonImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.gridviewMain, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents FileRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RegistryRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents GeneralRibbonImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents CreateBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents EditRegistryBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents DeleteRegistryBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents gridMain As DevExpress.XtraGrid.GridControl
        Friend WithEvents gridviewMain As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents PrintBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents ExportBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    End Class
End Namespace
