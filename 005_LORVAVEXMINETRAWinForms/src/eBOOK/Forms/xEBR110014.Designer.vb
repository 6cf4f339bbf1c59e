Imports DevExpress.XtraBars

Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBR110014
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

        Public WithEvents ReportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Friend WithEvents ExportExcelButton As DevExpress.XtraBars.BarButtonItem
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR110014))
            Me.ReportDoc = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
            Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.HelpRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.OpenInExcelButton = New DevExpress.XtraBars.BarButtonItem()
            Me.PrintRptButton = New DevExpress.XtraBars.BarButtonItem()
            Me.ExportPdfButton = New DevExpress.XtraBars.BarButtonItem()
            Me.ReportButton = New DevExpress.XtraBars.BarButtonItem()
            Me.ExportExcelButton = New DevExpress.XtraBars.BarButtonItem()
            Me.PrintAllButton = New DevExpress.XtraBars.BarButtonItem()
            Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection()
            Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
            Me.RptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            Me.FilterBarXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ExportExcelButton, Me.OpenInExcelButton, Me.PrintRptButton, Me.ExportPdfButton, Me.PrintAllButton, Me.ReportButton})
            Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
            Me.RibbonControl.MaxItemId = 12
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.HelpRibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.RptViewer)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 159)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 389)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Print_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Excel2010_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "PDF_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Report_32x32.png")
            '
            'RibbonPage1
            '
            Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
            Me.RibbonPage1.Name = "RibbonPage1"
            Me.RibbonPage1.Text = "Reportes"
            Me.HelpRibbonPage.Name = "HelpRibbonPage"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.OpenInExcelButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintRptButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportPdfButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.ReportButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportExcelButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintAllButton)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "Operaciones"
            '
            'OpenInExcelButton
            '
            Me.OpenInExcelButton.Caption = "Abrir en Excel"
            Me.OpenInExcelButton.Id = 7
            Me.OpenInExcelButton.ImageOptions.ImageIndex = 5
            Me.OpenInExcelButton.ImageOptions.LargeImageIndex = 2
            Me.OpenInExcelButton.Name = "OpenInExcelButton"
            ToolTipTitleItem1.Text = "Abrir en Excel"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "En caso de que el servidor de minetra no tenga configurado el servidor de correos," & _
    " se puede usar este botón para generar el reporte y luego poder enviarlo por cor" & _
    "reo."
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "Presione F1 para ayuda"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.OpenInExcelButton.SuperTip = SuperToolTip1
            '
            'PrintRptButton
            '
            Me.PrintRptButton.Caption = "Imprimir Reporte"
            Me.PrintRptButton.Id = 8
            Me.PrintRptButton.ImageOptions.ImageIndex = 6
            Me.PrintRptButton.ImageOptions.LargeImageIndex = 1
            Me.PrintRptButton.Name = "PrintRptButton"
            ToolTipTitleItem3.Text = "Imprimir Reporte"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Imprimir el Reporte."
            ToolTipTitleItem4.LeftIndent = 6
            ToolTipTitleItem4.Text = "Presione F1 para ayuda"
            SuperToolTip2.Items.Add(ToolTipTitleItem3)
            SuperToolTip2.Items.Add(ToolTipItem2)
            SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip2.Items.Add(ToolTipTitleItem4)
            Me.PrintRptButton.SuperTip = SuperToolTip2
            '
            'ExportPdfButton
            '
            Me.ExportPdfButton.Caption = "Exportar PDF"
            Me.ExportPdfButton.Id = 9
            Me.ExportPdfButton.ImageOptions.ImageIndex = 4
            Me.ExportPdfButton.ImageOptions.LargeImageIndex = 3
            Me.ExportPdfButton.Name = "ExportPdfButton"
            '
            'ReportButton
            '
            Me.ReportButton.Caption = "Exportar Reporte"
            Me.ReportButton.Id = 11
            Me.ReportButton.ImageOptions.LargeImageIndex = 6
            Me.ReportButton.Name = "ReportButton"
            '
            'ExportExcelButton
            '
            Me.ExportExcelButton.Caption = "Exportar Excel"
            Me.ExportExcelButton.Id = 6
            Me.ExportExcelButton.ImageOptions.ImageIndex = 3
            Me.ExportExcelButton.ImageOptions.LargeImageIndex = 0
            Me.ExportExcelButton.Name = "ExportExcelButton"
            ToolTipTitleItem5.Text = "Exportar el Erporte a Excel"
            ToolTipItem3.LeftIndent = 6
            ToolTipItem3.Text = "Exportar el Reporte."
            ToolTipTitleItem6.LeftIndent = 6
            ToolTipTitleItem6.Text = "Presione F1 para ayuda"
            SuperToolTip3.Items.Add(ToolTipTitleItem5)
            SuperToolTip3.Items.Add(ToolTipItem3)
            SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
            SuperToolTip3.Items.Add(ToolTipTitleItem6)
            Me.ExportExcelButton.SuperTip = SuperToolTip3
            Me.ExportExcelButton.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            '
            'PrintAllButton
            '
            Me.PrintAllButton.Caption = "Imprimir todos los reportes"
            Me.PrintAllButton.Description = "Imprime todos los reportes al mismo tiempo"
            Me.PrintAllButton.Id = 10
            Me.PrintAllButton.ImageOptions.LargeImageIndex = 4
            Me.PrintAllButton.Name = "PrintAllButton"
            ToolTipTitleItem7.Text = "Imprimir Reportes"
            ToolTipItem4.LeftIndent = 6
            ToolTipItem4.Text = "Imprime todos los reportes."
            ToolTipTitleItem8.LeftIndent = 6
            ToolTipTitleItem8.Text = "Presione F1 para ayuda"
            SuperToolTip4.Items.Add(ToolTipTitleItem7)
            SuperToolTip4.Items.Add(ToolTipItem4)
            SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
            SuperToolTip4.Items.Add(ToolTipTitleItem8)
            Me.PrintAllButton.SuperTip = SuperToolTip4
            '
            'GeneralLargeImageCollection
            '
            Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralLargeImageCollection.Images.SetKeyName(0, "PrintPreview_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(1, "Print_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(2, "ExportToMicrosoftExcel_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(3, "Help_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(4, "Copy_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(5, "data_32x32.png")
            Me.GeneralLargeImageCollection.Images.SetKeyName(6, "Email_32x32.png")
            '
            'RptViewer
            '
            Me.RptViewer.ActiveViewIndex = -1
            Me.RptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.RptViewer.Cursor = System.Windows.Forms.Cursors.Default
            Me.RptViewer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RptViewer.EnableRefresh = False
            Me.RptViewer.Location = New System.Drawing.Point(0, 0)
            Me.RptViewer.Name = "RptViewer"
            Me.RptViewer.ShowGroupTreeButton = False
            Me.RptViewer.ShowLogo = False
            Me.RptViewer.ShowParameterPanelButton = False
            Me.RptViewer.ShowRefreshButton = False
            Me.RptViewer.Size = New System.Drawing.Size(782, 331)
            Me.RptViewer.TabIndex = 0
            Me.RptViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            '
            'FilterBarXtraUserControl1
            '
            Me.FilterBarXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Top
            Me.FilterBarXtraUserControl1.Location = New System.Drawing.Point(0, 130)
            Me.FilterBarXtraUserControl1.Name = "FilterBarXtraUserControl1"
            Me.FilterBarXtraUserControl1.SearchCaption = "Generar Reporte"
            Me.FilterBarXtraUserControl1.Size = New System.Drawing.Size(782, 29)
            Me.FilterBarXtraUserControl1.TabIndex = 5
            '
            'xEBR110014
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.Controls.Add(Me.FilterBarXtraUserControl1)
            Me.Name = "xEBR110014"
            Me.Text = "Embarques Navieros"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Me.Controls.SetChildIndex(Me.RibbonControl, 0)
            Me.Controls.SetChildIndex(Me.FilterBarXtraUserControl1, 0)
            Me.Controls.SetChildIndex(Me.ClientPanel, 0)
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents HelpRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents OpenInExcelButton As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents PrintRptButton As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents ExportPdfButton As BarButtonItem
        Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
        Friend WithEvents PrintAllButton As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents ReportButton As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents FilterBarXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl
        Private WithEvents RptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    End Class
End Namespace
