Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC800010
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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem2 = New DevExpress.Utils.ToolTipTitleItem()
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem4 = New DevExpress.Utils.ToolTipTitleItem()
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem5 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem6 = New DevExpress.Utils.ToolTipTitleItem()
        SuperToolTip4 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem7 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem8 = New DevExpress.Utils.ToolTipTitleItem()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(xEBC800010))
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnPreviewGrid = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExportGridToExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDetalle = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnFindPanel = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnPreviewGrid, Me.btnExportGridToExcel, Me.btnDetalle, Me.btnFindPanel, Me.btnAdd, Me.btnEdit, Me.btnEliminar})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 14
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
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "form_blue_green_plus_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "make_request_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "form_blue_green_edit_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "16x16_form_blue_green_edit.png")
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(782, 417)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupPanelText = "Arrastre aquí una columna para agrupar"
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = ""
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnPreviewGrid)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnExportGridToExcel)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnDetalle)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Reportes"
        '
        'btnPreviewGrid
        '
        Me.btnPreviewGrid.Caption = "Previsualizar Grid"
        Me.btnPreviewGrid.Id = 7
        Me.btnPreviewGrid.LargeImageIndex = 0
        Me.btnPreviewGrid.Name = "btnPreviewGrid"
        ToolTipTitleItem1.Text = "Previsualizar Grid"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Visualizar el reporte sin condición."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para obtener ayuda[BUTON_TITLE{00F80F18-BA59-41cc-BDD3-D373E9C8D9B3" & _
    "}]"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.btnPreviewGrid.SuperTip = SuperToolTip1
        '
        'btnExportGridToExcel
        '
        Me.btnExportGridToExcel.Caption = "Exportar Grid a Excel"
        Me.btnExportGridToExcel.Id = 8
        Me.btnExportGridToExcel.LargeImageIndex = 2
        Me.btnExportGridToExcel.Name = "btnExportGridToExcel"
        ToolTipTitleItem3.Text = "Exportar Grid a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exportar Grid a Excel."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para obtener ayuda[BUTON_TITLE{00F80F18-BA59-41cc-BDD3-D373E9C8D9B3" & _
    "}]"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.btnExportGridToExcel.SuperTip = SuperToolTip2
        '
        'btnDetalle
        '
        Me.btnDetalle.Caption = "Detalle de Configuración"
        Me.btnDetalle.Id = 9
        Me.btnDetalle.LargeImageIndex = 1
        Me.btnDetalle.Name = "btnDetalle"
        ToolTipTitleItem5.Text = "Detalle de Configuración"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Visualizar el detalle de la configuración seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione F1 para obtener ayuda[BUTON_TITLE{00F80F18-BA59-41cc-BDD3-D373E9C8D9B3" & _
    "}]"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.btnDetalle.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnFindPanel)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Búsqueda"
        '
        'btnFindPanel
        '
        Me.btnFindPanel.Caption = "Buscar"
        Me.btnFindPanel.Id = 10
        Me.btnFindPanel.LargeImageIndex = 3
        Me.btnFindPanel.Name = "btnFindPanel"
        ToolTipTitleItem7.Text = "Buscar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mostrar el panel de búsqueda."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Presione F1 para obtener ayuda[BUTON_TITLE{00F80F18-BA59-41cc-BDD3-D373E9C8D9B3" & _
    "}]"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.btnFindPanel.SuperTip = SuperToolTip4
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnAdd)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnEdit)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnEliminar)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Acciones"
        '
        'btnAdd
        '
        Me.btnAdd.Caption = "Ingresar"
        Me.btnAdd.Id = 11
        Me.btnAdd.LargeImageIndex = 7
        Me.btnAdd.Name = "btnAdd"
        '
        'btnEdit
        '
        Me.btnEdit.Caption = "Modificar"
        Me.btnEdit.Id = 12
        Me.btnEdit.LargeImageIndex = 6
        Me.btnEdit.Name = "btnEdit"
        '
        'btnEliminar
        '
        Me.btnEliminar.Caption = "Eliminar"
        Me.btnEliminar.Id = 13
        Me.btnEliminar.LargeImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "form_blue_excel_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "page_blue_red_pdf_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "form_blue_excel_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "search_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "add_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "write_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "Edit_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "write_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "cancel_32_32.png")
        '
        'xEBC800010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC800010"
        Me.Text = "Configuración de Polizas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnPreviewGrid As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents btnExportGridToExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDetalle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFindPanel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
