Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC440013
    Inherits eBookGeneralRibbonForm

    'Descartar invalidaciones de formulario para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem2 = New DevExpress.Utils.ToolTipTitleItem()
        SuperToolTip1 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem()
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem4 = New DevExpress.Utils.ToolTipTitleItem()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(xEBC440013))
        Me.SelectionPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.components = New System.ComponentModel.Container()
        Me.ButtonsImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FiltersGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FiltersGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.OperationsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.OperationsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditFiltersBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DocumentRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectionPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectionPanelControl.SuspendLayout()
        CType(Me.ButtonsImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltersGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltersGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddFilterBarButtonItem, Me.EditFiltersBarButtonItem, Me.DeleteFilterBarButtonItem, Me.ExportExcelBarButtonItem, Me.PrintBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.OperationsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.FiltersGridControl)
        Me.ClientPanel.Controls.Add(Me.SelectionPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "stop_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "apply_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "print_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "export_32x32.png")
        '
        'SelectionPanelControl
        '
        Me.SelectionPanelControl.Controls.Add(Me.CloseSimpleButton)
        Me.SelectionPanelControl.Controls.Add(Me.AcceptSimpleButton)
        Me.SelectionPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SelectionPanelControl.Location = New System.Drawing.Point(0, 363)
        Me.SelectionPanelControl.Name = "btm"
        Me.SelectionPanelControl.Size = New System.Drawing.Size(782, 41)
        Me.SelectionPanelControl.TabIndex = 0
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.ImageIndex = 1
        Me.CloseSimpleButton.ImageList = Me.ButtonsImageCollection
        Me.CloseSimpleButton.Location = New System.Drawing.Point(702, 12)
        Me.CloseSimpleButton.Name = "btc"
        Me.CloseSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseSimpleButton.TabIndex = 1
        Me.CloseSimpleButton.Text = "Cerrar"
        '
        'ButtonsImageCollection
        '
        Me.ButtonsImageCollection.ImageStream = CType(resources.GetObject("bts.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ButtonsImageCollection.Images.SetKeyName(0, "stop_32x32.png")
        Me.ButtonsImageCollection.Images.SetKeyName(1, "apply_32x32.png")
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.ImageIndex = 0
        Me.AcceptSimpleButton.ImageList = Me.ButtonsImageCollection
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(616, 11)
        Me.AcceptSimpleButton.Name = "btancel"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.AcceptSimpleButton.TabIndex = 0
        Me.AcceptSimpleButton.Text = "Cancelar"
        '
        'FiltersGridControl
        '
        Me.FiltersGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FiltersGridControl.Location = New System.Drawing.Point(0, 0)
        Me.FiltersGridControl.MainView = Me.FiltersGridView
        Me.FiltersGridControl.MenuManager = Me.RibbonControl
        Me.FiltersGridControl.Name = "btg"
        Me.FiltersGridControl.Size = New System.Drawing.Size(782, 363)
        Me.FiltersGridControl.TabIndex = 1
        Me.FiltersGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FiltersGridView})
        '
        'FiltersGridView
        '
        Me.FiltersGridView.GridControl = Me.FiltersGridControl
        Me.FiltersGridView.GroupPanelText = "Arrastre la barra de columnas al area gris arriba"
        Me.FiltersGridView.Name = "btv"
        Me.FiltersGridView.OptionsBehavior.Editable = False
        Me.FiltersGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.FiltersGridView.OptionsView.ColumnAutoWidth = False
        '
        'OperationsRibbonPage
        '
        Me.OperationsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.OperationsRibbonPageGroup, Me.DocumentRibbonPageGroup})
        Me.OperationsRibbonPage.Name = "RibbonPage1"
        Me.OperationsRibbonPage.Text = "Operaciones"
        '
        'OperationsRibbonPageGroup
        '
        Me.OperationsRibbonPageGroup.ItemLinks.Add(Me.AddFilterBarButtonItem)
        Me.OperationsRibbonPageGroup.ItemLinks.Add(Me.EditFiltersBarButtonItem)
        Me.OperationsRibbonPageGroup.ItemLinks.Add(Me.DeleteFilterBarButtonItem)
        Me.OperationsRibbonPageGroup.Name = "RibbonPageGroup1"
        Me.OperationsRibbonPageGroup.Text = "Operaciones"
        '
        'AddFilterBarButtonItem
        '
        Me.AddFilterBarButtonItem.Caption = "Borrar Plantilla"
        Me.AddFilterBarButtonItem.Id = 7
        Me.AddFilterBarButtonItem.LargeImageIndex = 0
        Me.AddFilterBarButtonItem.Name = "btDeleteTemplate"
        ToolTipTitleItem1.Text = "Borrar Plantilla"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Elimina una plantilla propia del usuario"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para obtener más ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem1)
        SuperToolTip3.Items.Add(ToolTipItem1)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        Me.AddFilterBarButtonItem.SuperTip = SuperToolTip3
        '
        'EditFiltersBarButtonItem
        '
        Me.EditFiltersBarButtonItem.Caption = "Editar Condiciones"
        Me.EditFiltersBarButtonItem.Id = 8
        Me.EditFiltersBarButtonItem.LargeImageIndex = 2
        Me.EditFiltersBarButtonItem.Name = "btEditFilters"
        ToolTipTitleItem9.Text = "Editar Condiciones"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Editar las Condiciones de Búsqueda de una Plantilla"
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Presione F1 para obtener más ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem9)
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.EditFiltersBarButtonItem.SuperTip = SuperToolTip1
        '
        'DeleteFilterBarButtonItem
        '
        Me.DeleteFilterBarButtonItem.Caption = "Nueva Condición"
        Me.DeleteFilterBarButtonItem.Id = 9
        Me.DeleteFilterBarButtonItem.LargeImageIndex = 1
        Me.DeleteFilterBarButtonItem.Name = "btAddNewFilter"
        ToolTipTitleItem10.Text = "Nueva Condición"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Agrega una nueva condición a una Plantilla"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para obtener más ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem10)
        SuperToolTip2.Items.Add(ToolTipItem3)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.DeleteFilterBarButtonItem.SuperTip = SuperToolTip2
        '
        'DocumentRibbonPageGroup
        '
        Me.DocumentRibbonPageGroup.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.DocumentRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.DocumentRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.DocumentRibbonPageGroup.Name = "RibbonPageGroup2"
        Me.DocumentRibbonPageGroup.Text = "Documento"
        '
        'PrintBarButtonItem
        '
        Me.PrintBarButtonItem.Caption = "Imprimir"
        Me.PrintBarButtonItem.Id = 11
        Me.PrintBarButtonItem.LargeImageIndex = 7
        Me.PrintBarButtonItem.Name = "btnPrint"
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 10
        Me.ExportExcelBarButtonItem.LargeImageIndex = 6
        Me.ExportExcelBarButtonItem.Name = "bt"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("j.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "borrar.ico")
        Me.LargeImageCollection.Images.SetKeyName(1, "apply_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "IconoAdd.ico")
        Me.LargeImageCollection.Images.SetKeyName(3, "consultas.ico")
        Me.LargeImageCollection.Images.SetKeyName(4, "search_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "report_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "report_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "print_32x32.png")
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 12
        Me.SearchBarButtonItem.LargeImageIndex = 8
        Me.SearchBarButtonItem.Name = "btSearchInGrid"
        '
        'xEBC440013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC440013"
        Me.Text = "Configurar Plantilla del Libro Electrónico"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectionPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectionPanelControl.ResumeLayout(False)
        CType(Me.ButtonsImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltersGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltersGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SelectionPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FiltersGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FiltersGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonsImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OperationsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents OperationsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditFiltersBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DocumentRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
