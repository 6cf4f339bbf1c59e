Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC760010
    Inherits eBookGeneralRibbonForm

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
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC760010))
        Me.dvdPrintGrid1 = New DevExpress.XtraGrid.GridControl()
        Me.dvdPrintView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DxBtAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.DxBtModify = New DevExpress.XtraBars.BarButtonItem()
        Me.DxBtRemove = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DxBtListCatalogSelection = New DevExpress.XtraBars.BarButtonItem()
        Me.DxBtViewListCatalog = New DevExpress.XtraBars.BarButtonItem()
        Me.DxBtPrintCatalogId = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DxBtSetToList = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvdPrintGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvdPrintView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.DxBtAdd, Me.DxBtModify, Me.DxBtRemove, Me.DxBtListCatalogSelection, Me.DxBtViewListCatalog, Me.DxBtPrintCatalogId, Me.DxBtSetToList})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.dvdPrintGrid1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "BookRegisters16.jpg")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "List16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Print16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "CellSelection.ico")
        '
        'dvdPrintGrid1
        '
        Me.dvdPrintGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvdPrintGrid1.Location = New System.Drawing.Point(0, 0)
        Me.dvdPrintGrid1.MainView = Me.dvdPrintView1
        Me.dvdPrintGrid1.MenuManager = Me.RibbonControl
        Me.dvdPrintGrid1.Name = "dvdPrintGrid1"
        Me.dvdPrintGrid1.Size = New System.Drawing.Size(782, 404)
        Me.dvdPrintGrid1.TabIndex = 0
        Me.dvdPrintGrid1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dvdPrintView1})
        '
        'dvdPrintView1
        '
        Me.dvdPrintView1.GridControl = Me.dvdPrintGrid1
        Me.dvdPrintView1.GroupPanelText = "Arrastre aquí una columna para agrupar por ésta"
        Me.dvdPrintView1.Name = "dvdPrintView1"
        Me.dvdPrintView1.OptionsBehavior.Editable = False
        Me.dvdPrintView1.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Operaciones Grupo Catalogación"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DxBtAdd)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DxBtModify)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DxBtRemove)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Operaciones Grupo Catalogación"
        '
        'DxBtAdd
        '
        Me.DxBtAdd.Caption = "Adicionar"
        Me.DxBtAdd.Id = 7
        Me.DxBtAdd.LargeImageIndex = 0
        Me.DxBtAdd.Name = "DxBtAdd"
        ToolTipTitleItem1.Text = "Adicionar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agrega una nueva lista."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Enter F1 para abrir el Libro Evolución de los Contratos."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.DxBtAdd.SuperTip = SuperToolTip1
        '
        'DxBtModify
        '
        Me.DxBtModify.Caption = "Modificar"
        Me.DxBtModify.Id = 8
        Me.DxBtModify.LargeImageIndex = 2
        Me.DxBtModify.Name = "DxBtModify"
        ToolTipTitleItem3.Text = "Modificar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Modificar lista seleccionada."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Enter F1 para abrir el Libro Evolución de los Contratos."
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.DxBtModify.SuperTip = SuperToolTip2
        '
        'DxBtRemove
        '
        Me.DxBtRemove.Caption = "Eliminar"
        Me.DxBtRemove.Id = 9
        Me.DxBtRemove.LargeImageIndex = 1
        Me.DxBtRemove.Name = "DxBtRemove"
        ToolTipTitleItem5.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Elimina la lista seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Enter F1 para abrir el Libro Evolución de los Contratos."
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DxBtRemove.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.DxBtListCatalogSelection)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Listas por Catalogacion"
        '
        'DxBtListCatalogSelection
        '
        Me.DxBtListCatalogSelection.Caption = "Listar contratos por catalogación"
        Me.DxBtListCatalogSelection.Id = 10
        Me.DxBtListCatalogSelection.LargeImageIndex = 3
        Me.DxBtListCatalogSelection.Name = "DxBtListCatalogSelection"
        ToolTipTitleItem7.Text = "Listar contratos por catalogación"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Lista los contratos seleccionados."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Enter F1 para abrir el Libro Evolución de los Contratos."
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.DxBtListCatalogSelection.SuperTip = SuperToolTip4
        '
        'DxBtViewListCatalog
        '
        Me.DxBtViewListCatalog.Caption = "Imprimir"
        Me.DxBtViewListCatalog.Id = 11
        Me.DxBtViewListCatalog.LargeImageIndex = 7
        Me.DxBtViewListCatalog.Name = "DxBtViewListCatalog"
        '
        'DxBtPrintCatalogId
        '
        Me.DxBtPrintCatalogId.Caption = "Exportar a Excel"
        Me.DxBtPrintCatalogId.Id = 12
        Me.DxBtPrintCatalogId.LargeImageIndex = 6
        Me.DxBtPrintCatalogId.Name = "DxBtPrintCatalogId"
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "dhtmlwindow.bmp")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "configure.bmp")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "eBookSubOptions.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "eBookSubAnexo.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "newsletter.bmp")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "Exportar.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "export.bmp")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "Exportar.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "export.bmp")
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.DxBtViewListCatalog)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.DxBtPrintCatalogId)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.DxBtSetToList)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Exportar a Excel"
        '
        'DxBtSetToList
        '
        Me.DxBtSetToList.Caption = "Establecer a Lista"
        Me.DxBtSetToList.Id = 13
        Me.DxBtSetToList.LargeImageIndex = 8
        Me.DxBtSetToList.Name = "DxBtSetToList"
        '
        'xEBC760010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC760010"
        Me.Text = "Reporte Trabajos por Catalogación"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvdPrintGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvdPrintView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dvdPrintGrid1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents dvdPrintView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DxBtAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DxBtModify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DxBtRemove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DxBtListCatalogSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DxBtViewListCatalog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DxBtPrintCatalogId As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DxBtSetToList As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
