Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC720012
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC720012))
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
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PivotGridControl1 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.FilterBarXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.CollapseAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExpandAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PrintPreviewBarButtonItem, Me.ExportToExcelBarButtonItem, Me.MenuItem3, Me.CollapseAllBarButtonItem, Me.ExpandAllBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1028, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PivotGridControl1)
        Me.ClientPanel.Controls.Add(Me.FilterBarXtraUserControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(1028, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "1162_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "chart_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Filter_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "messagebox_information.png")
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Properties_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(1, "Grid_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "printpreview_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "Export_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "Filter_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Properties_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(6, "Conclude_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Paper_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(8, "excel_32x32.png")
        '
        'PivotGridControl1
        '
        Me.PivotGridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl1.Location = New System.Drawing.Point(0, 29)
        Me.PivotGridControl1.Name = "PivotGridControl1"
        Me.PivotGridControl1.OptionsCustomization.AllowFilter = False
        Me.PivotGridControl1.Size = New System.Drawing.Size(1028, 388)
        Me.PivotGridControl1.TabIndex = 7
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Visualización"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CollapseAllBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExpandAllBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportToExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.MenuItem3)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 8
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 5
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem1.Text = "Vista Preliminar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Muestra a Través de una Vista Preliminar, el Contenido de la Utilidad o Reporte I" &
    "nvocado."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para Ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip1
        '
        'ExportToExcelBarButtonItem
        '
        Me.ExportToExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportToExcelBarButtonItem.Id = 9
        Me.ExportToExcelBarButtonItem.LargeImageIndex = 4
        Me.ExportToExcelBarButtonItem.Name = "ExportToExcelBarButtonItem"
        ToolTipTitleItem3.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Genera un Libro de Excel con el Contenido de la Utilidad o Reporte Invocado y lo " &
    "Carga para su Visualización."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Presione F1 para Ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExportToExcelBarButtonItem.SuperTip = SuperToolTip2
        '
        'MenuItem3
        '
        Me.MenuItem3.Caption = "VerDocumento"
        Me.MenuItem3.Id = 10
        Me.MenuItem3.LargeImageIndex = 2
        Me.MenuItem3.Name = "MenuItem3"
        ToolTipTitleItem5.Text = "VerDocumento"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Muestra la Información de la Utilidad o Reporte Invocado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione F1 para Ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.MenuItem3.SuperTip = SuperToolTip3
        '
        'FilterBarXtraUserControl1
        '
        Me.FilterBarXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterBarXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.FilterBarXtraUserControl1.Name = "FilterBarXtraUserControl1"
        Me.FilterBarXtraUserControl1.SearchCaption = "Definir Parámetros"
        Me.FilterBarXtraUserControl1.Size = New System.Drawing.Size(1028, 29)
        Me.FilterBarXtraUserControl1.TabIndex = 8
        '
        'CollapseAllBarButtonItem
        '
        Me.CollapseAllBarButtonItem.Caption = "Contraer"
        Me.CollapseAllBarButtonItem.Id = 11
        Me.CollapseAllBarButtonItem.LargeImageIndex = 6
        Me.CollapseAllBarButtonItem.Name = "CollapseAllBarButtonItem"
        ToolTipTitleItem7.Text = "Contraer"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite Contraer todos los Elementos Agrupados en la Tabla."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Presione F1 para Ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.CollapseAllBarButtonItem.SuperTip = SuperToolTip4
        '
        'ExpandAllBarButtonItem
        '
        Me.ExpandAllBarButtonItem.Caption = "Expandir"
        Me.ExpandAllBarButtonItem.Id = 12
        Me.ExpandAllBarButtonItem.LargeImageIndex = 8
        Me.ExpandAllBarButtonItem.Name = "ExpandAllBarButtonItem"
        ToolTipTitleItem9.Text = "Expandir"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite Detallar todos los Elementos Agrupados en la Tabla."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Presione F1 para Ayuda"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ExpandAllBarButtonItem.SuperTip = SuperToolTip5
        '
        'xEBC720012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1028, 579)
        Me.Name = "xEBC720012"
        Me.Text = "Reporte de Costos del Sistema de Ductería"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PivotGridControl1 As DevExpress.XtraPivotGrid.PivotGridControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportToExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl
    Friend WithEvents CollapseAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExpandAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
