Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC280012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso box IsNot Nothing Then
            box.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private box As System.ComponentModel.IContainer
#Enable Warning IDE1006 ' Naming Styles

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.box = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC280012))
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SelectBookXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.box)
        Me.SelectBookRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.SelectBookRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ShowFilterPanelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ShowAllBooksInTreeListBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelExportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelExportBarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.CloseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.RefreshDataBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SelectBookRibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.CollapseAllGroupBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ShowLimitsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ClearFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ShowAllBooksInTreeListBarButtonItem, Me.PrintBarButtonItem, Me.ExcelExportBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExcelExportBarButtonItem1, Me.CloseBarButtonItem, Me.FindBarButtonItem, Me.ShowFilterPanelBarButtonItem, Me.RefreshDataBarButtonItem, Me.ClearFilterBarButtonItem, Me.ShowLimitsBarButtonItem, Me.CollapseAllGroupBarButtonItem, Me.BarButtonItem1})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 21
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.SelectBookRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(1086, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SelectBookXtraUserControl1)
        Me.ClientPanel.Controls.Add(Me.PanelControl2)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(1086, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "QUERY-Flat-B-01.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Hourglass.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Exit.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "REPORTS-Flat-B-07.ico")
        '
        'SelectBookXtraUserControl1
        '
        Me.SelectBookXtraUserControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectBookXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectBookXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.SelectBookXtraUserControl1.Name = "SelectBookXtraUserControl1"
        Me.SelectBookXtraUserControl1.OriginalDatatable = Nothing
        Me.SelectBookXtraUserControl1.Size = New System.Drawing.Size(786, 380)
        Me.SelectBookXtraUserControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.CancelSimpleButton)
        Me.PanelControl2.Controls.Add(Me.OkSimpleButton)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 377)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1086, 37)
        Me.PanelControl2.TabIndex = 1
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cerrarx32
        Me.CancelSimpleButton.Location = New System.Drawing.Point(1003, 5)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkSimpleButton.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.exportcojonudo
        Me.OkSimpleButton.Location = New System.Drawing.Point(922, 5)
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.OkSimpleButton.TabIndex = 0
        Me.OkSimpleButton.Text = "Aceptar"
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "Ojo.ico")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "selectall_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "export_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "DPULOAD.ICO")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "close2_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "Preview_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "Search_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "PRJGRO01.ICO")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "copy_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(9, "delete_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(10, "filter_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(11, "edit_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(12, "delete_16x16.png")
        '
        'SelectBookRibbonPage
        '
        Me.SelectBookRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SelectBookRibbonPageGroup, Me.SelectBookRibbonPageGroup8})
        Me.SelectBookRibbonPage.Name = "SelectBookRibbonPage"
        Me.SelectBookRibbonPage.Text = "LIBRO"
        '
        'SelectBookRibbonPageGroup
        '
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.ShowFilterPanelBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.ShowAllBooksInTreeListBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.ExcelExportBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.ExcelExportBarButtonItem1)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.CloseBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.FindBarButtonItem)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.BarButtonItem1)
        Me.SelectBookRibbonPageGroup.ItemLinks.Add(Me.RefreshDataBarButtonItem)
        Me.SelectBookRibbonPageGroup.Name = "SelectBookRibbonPageGroup"
        Me.SelectBookRibbonPageGroup.Text = "LIBRO"
        '
        'ShowFilterPanelBarButtonItem
        '
        Me.ShowFilterPanelBarButtonItem.Caption = "Filtrar Procesos por Tipo de Libro/Plantilla"
        Me.ShowFilterPanelBarButtonItem.Id = 15
        Me.ShowFilterPanelBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ShowFilterPanelBarButtonItem.Name = "ShowFilterPanelBarButtonItem"
        ToolTipTitleItem1.Text = "Filtrar Procesos por Tipo de Libro/Plantilla"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Pulse en este botón para visualizar sólo los procesos correspondientes a un tipo " &
    "de libro/plantilla"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ShowFilterPanelBarButtonItem.SuperTip = SuperToolTip1
        '
        'ShowAllBooksInTreeListBarButtonItem
        '
        Me.ShowAllBooksInTreeListBarButtonItem.Caption = "Mostrar todos los libros"
        Me.ShowAllBooksInTreeListBarButtonItem.Id = 8
        Me.ShowAllBooksInTreeListBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.ShowAllBooksInTreeListBarButtonItem.Name = "ShowAllBooksInTreeListBarButtonItem"
        ToolTipTitleItem3.Text = "Mostrar todos los libros"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Pulse en este botón para visualizar todos los libros de la plataforma eBook."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ShowAllBooksInTreeListBarButtonItem.SuperTip = SuperToolTip2
        '
        'PrintBarButtonItem
        '
        Me.PrintBarButtonItem.Caption = "Imprimir..."
        Me.PrintBarButtonItem.Id = 9
        Me.PrintBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.PrintBarButtonItem.Name = "PrintBarButtonItem"
        ToolTipTitleItem5.Text = "Imprimir..."
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Pulse en este botón para imprimir la tabla de procesos del libro."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.PrintBarButtonItem.SuperTip = SuperToolTip3
        Me.PrintBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExcelExportBarButtonItem
        '
        Me.ExcelExportBarButtonItem.Caption = "Exportar a Excel"
        Me.ExcelExportBarButtonItem.Id = 10
        Me.ExcelExportBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.ExcelExportBarButtonItem.Name = "ExcelExportBarButtonItem"
        ToolTipTitleItem7.Text = "Exportar a Excel"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Pulse en este botón para exportar la mesa de procesos a Excel"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ExcelExportBarButtonItem.SuperTip = SuperToolTip4
        Me.ExcelExportBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Preliminar impresión"
        Me.PrintPreviewBarButtonItem.Id = 11
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem9.Text = "Preliminar impresión"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Pulse en este botón para visualizar una primera opción de la tabla de procesos y " &
    "que pueda ser impreso."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip5
        Me.PrintPreviewBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExcelExportBarButtonItem1
        '
        Me.ExcelExportBarButtonItem1.Caption = "Exportar a Excel"
        Me.ExcelExportBarButtonItem1.Id = 12
        Me.ExcelExportBarButtonItem1.ImageOptions.LargeImageIndex = 3
        Me.ExcelExportBarButtonItem1.Name = "ExcelExportBarButtonItem1"
        ToolTipTitleItem11.Text = "Exportar a Excel"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Pulse en este botón para exportar el espacio de trabajo a formato Microsoft Excel" &
    "."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ExcelExportBarButtonItem1.SuperTip = SuperToolTip6
        Me.ExcelExportBarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'CloseBarButtonItem
        '
        Me.CloseBarButtonItem.Caption = "Cerrar"
        Me.CloseBarButtonItem.Id = 13
        Me.CloseBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.CloseBarButtonItem.Name = "CloseBarButtonItem"
        ToolTipTitleItem13.Text = "Cerrar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Pulse en este botón para cerrar este formulario."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.CloseBarButtonItem.SuperTip = SuperToolTip7
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Buscar"
        Me.FindBarButtonItem.Id = 14
        Me.FindBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        ToolTipTitleItem15.Text = "Buscar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Pulse en esta botón para abrir un cuadro de diálogo en el cual podrá buscar un te" &
    "xto incluido en la tabla de procesos que aparece a la izquierda."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.FindBarButtonItem.SuperTip = SuperToolTip8
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Ver proceso"
        Me.BarButtonItem1.Id = 20
        Me.BarButtonItem1.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Select_24x24
        Me.BarButtonItem1.ImageOptions.LargeImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Select_24x24
        Me.BarButtonItem1.Name = "BarButtonItem1"
        ToolTipTitleItem17.Text = "Ver proceso"
        ToolTipItem9.Text = "Pulse en este botón para seleccionar el proceso actualmente seleccionado."
        ToolTipItem10.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipItem10)
        Me.BarButtonItem1.SuperTip = SuperToolTip9
        '
        'RefreshDataBarButtonItem
        '
        Me.RefreshDataBarButtonItem.Caption = "Refrescar datos"
        Me.RefreshDataBarButtonItem.Id = 16
        Me.RefreshDataBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.RefreshDataBarButtonItem.Name = "RefreshDataBarButtonItem"
        ToolTipTitleItem18.Text = "Refrescar datos"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Pulse en este botón para refrescar los datos"
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip10.Items.Add(ToolTipTitleItem18)
        SuperToolTip10.Items.Add(ToolTipItem11)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        Me.RefreshDataBarButtonItem.SuperTip = SuperToolTip10
        '
        'SelectBookRibbonPageGroup8
        '
        Me.SelectBookRibbonPageGroup8.ItemLinks.Add(Me.CollapseAllGroupBarButtonItem)
        Me.SelectBookRibbonPageGroup8.ItemLinks.Add(Me.ShowLimitsBarButtonItem)
        Me.SelectBookRibbonPageGroup8.ItemLinks.Add(Me.ClearFilterBarButtonItem)
        Me.SelectBookRibbonPageGroup8.Name = "SelectBookRibbonPageGroup8"
        Me.SelectBookRibbonPageGroup8.Text = "Herramientas"
        '
        'CollapseAllGroupBarButtonItem
        '
        Me.CollapseAllGroupBarButtonItem.Caption = "Colapsar grupos"
        Me.CollapseAllGroupBarButtonItem.Id = 19
        Me.CollapseAllGroupBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.CollapseAllGroupBarButtonItem.Name = "CollapseAllGroupBarButtonItem"
        ToolTipTitleItem20.Text = "Colapsar grupos"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Pulse en este botón para colapsar la agrupación de la tabla de procesos." & vbCrLf
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip11.Items.Add(ToolTipTitleItem20)
        SuperToolTip11.Items.Add(ToolTipItem12)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        Me.CollapseAllGroupBarButtonItem.SuperTip = SuperToolTip11
        '
        'ShowLimitsBarButtonItem
        '
        Me.ShowLimitsBarButtonItem.Caption = "Mostrar Límites en Procesos"
        Me.ShowLimitsBarButtonItem.Id = 18
        Me.ShowLimitsBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.ShowLimitsBarButtonItem.Name = "ShowLimitsBarButtonItem"
        ToolTipTitleItem22.Text = "Mostrar Límites en Procesos"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Pulse en este botón para mostrar los límites en los procesos."
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip12.Items.Add(ToolTipTitleItem22)
        SuperToolTip12.Items.Add(ToolTipItem13)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        Me.ShowLimitsBarButtonItem.SuperTip = SuperToolTip12
        '
        'ClearFilterBarButtonItem
        '
        Me.ClearFilterBarButtonItem.Caption = "Borrar filtros"
        Me.ClearFilterBarButtonItem.Id = 17
        Me.ClearFilterBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.ClearFilterBarButtonItem.Name = "ClearFilterBarButtonItem"
        ToolTipTitleItem24.Text = "Borrar filtros"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Pulse en este botón para borrar todos los filtros que se hayan podido realizar."
        ToolTipTitleItem25.LeftIndent = 6
        ToolTipTitleItem25.Text = "Pulse F1 para obtener ayuda"
        SuperToolTip13.Items.Add(ToolTipTitleItem24)
        SuperToolTip13.Items.Add(ToolTipItem14)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        Me.ClearFilterBarButtonItem.SuperTip = SuperToolTip13
        '
        'xEBC280012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(1086, 579)
        Me.IconOptions.Icon = CType(resources.GetObject("$this.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "xEBC280012"
        Me.Text = "LIBROS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SelectBookXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ShowAllBooksInTreeListBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SelectBookRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SelectBookRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrintBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelExportBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelExportBarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CloseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ShowFilterPanelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RefreshDataBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClearFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ShowLimitsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CollapseAllGroupBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SelectBookRibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
