Imports CrystalDecisions.CrystalReports.Engine
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR110013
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
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR110013))
        Me.ReportDoc = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.Rbn_PG_Accept = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BtnExportData = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BtnPrintScreen = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnOpenExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnExpPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnOjiva = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnSendEMail = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BtnSearch, Me.BtnPrintScreen, Me.BtnOpenExcel, Me.BtnExpPDF, Me.BtnSendEMail, Me.BtnOjiva})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.Rbn_PG_Accept})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ReportViewer)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Windows.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "DatabaseDiagram_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Preview_32x32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "ReprocessHorizontal_32x32.png")
        '
        'Rbn_PG_Accept
        '
        Me.Rbn_PG_Accept.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.BtnExportData})
        Me.Rbn_PG_Accept.Name = "Rbn_PG_Accept"
        Me.Rbn_PG_Accept.Text = "  ReportFunction"
        '
        'BtnExportData
        '
        Me.BtnExportData.ItemLinks.Add(Me.BtnPrintScreen)
        Me.BtnExportData.ItemLinks.Add(Me.BtnOpenExcel)
        Me.BtnExportData.ItemLinks.Add(Me.BtnExpPDF)
        Me.BtnExportData.ItemLinks.Add(Me.BtnOjiva)
        Me.BtnExportData.ItemLinks.Add(Me.BtnSearch)
        Me.BtnExportData.ItemLinks.Add(Me.BtnSendEMail)
        Me.BtnExportData.Name = "BtnExportData"
        Me.BtnExportData.Text = "Operaciones"
        '
        'BtnPrintScreen
        '
        Me.BtnPrintScreen.Caption = "Exportar a Excel"
        Me.BtnPrintScreen.Id = 7
        Me.BtnPrintScreen.ImageIndex = 5
        Me.BtnPrintScreen.LargeImageIndex = 2
        Me.BtnPrintScreen.Name = "BtnPrintScreen"
        ToolTipTitleItem28.Text = "Exportar a Excel"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Genera un Reporte de Manifesto"
        ToolTipTitleItem29.LeftIndent = 6
        ToolTipTitleItem29.Text = "<b>F1</b> Ayuda"
        SuperToolTip16.Items.Add(ToolTipTitleItem28)
        SuperToolTip16.Items.Add(ToolTipItem15)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip16.Items.Add(ToolTipTitleItem29)
        Me.BtnPrintScreen.SuperTip = SuperToolTip16
        '
        'BtnOpenExcel
        '
        Me.BtnOpenExcel.Caption = "Exportar a PDF"
        Me.BtnOpenExcel.Id = 8
        Me.BtnOpenExcel.ImageIndex = 6
        Me.BtnOpenExcel.LargeImageIndex = 1
        Me.BtnOpenExcel.Name = "BtnOpenExcel"
        ToolTipTitleItem30.Text = "Exportar a PDF"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Graa un Archivo en Formato PDF"
        ToolTipTitleItem31.LeftIndent = 6
        ToolTipTitleItem31.Text = "<b>F1</b> Ayuda"
        SuperToolTip17.Items.Add(ToolTipTitleItem30)
        SuperToolTip17.Items.Add(ToolTipItem16)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip17.Items.Add(ToolTipTitleItem31)
        Me.BtnOpenExcel.SuperTip = SuperToolTip17
        '
        'BtnExpPDF
        '
        Me.BtnExpPDF.Caption = "Enviar a Correo"
        Me.BtnExpPDF.Id = 9
        Me.BtnExpPDF.ImageIndex = 4
        Me.BtnExpPDF.LargeImageIndex = 3
        Me.BtnExpPDF.Name = "BtnExpPDF"
        '
        'BtnOjiva
        '
        Me.BtnOjiva.Caption = "Exportar a Ojiva"
        Me.BtnOjiva.Id = 11
        Me.BtnOjiva.LargeImageIndex = 6
        Me.BtnOjiva.Name = "BtnOjiva"
        '
        'BtnSearch
        '
        Me.BtnSearch.Caption = "Cerrar"
        Me.BtnSearch.Id = 6
        Me.BtnSearch.ImageIndex = 3
        Me.BtnSearch.LargeImageIndex = 0
        Me.BtnSearch.Name = "BtnSearch"
        ToolTipTitleItem32.Text = "Cerrar"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Regresa al Men"
        ToolTipTitleItem33.LeftIndent = 6
        ToolTipTitleItem33.Text = "<b>F1</b> Ayuda"
        SuperToolTip18.Items.Add(ToolTipTitleItem32)
        SuperToolTip18.Items.Add(ToolTipItem24)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip18.Items.Add(ToolTipTitleItem33)
        Me.BtnSearch.SuperTip = SuperToolTip18
        '
        'BtnSendEMail
        '
        Me.BtnSendEMail.Caption = "Revisar Reporte"
        Me.BtnSendEMail.Description = "campos requeridos"
        Me.BtnSendEMail.Id = 10
        Me.BtnSendEMail.LargeImageIndex = 4
        Me.BtnSendEMail.Name = "BtnSendEMail"
        ToolTipTitleItem1.Text = "Revisar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Regresa a Reporte"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "<b>F1</b> Ayuda"
        SuperToolTip26.Items.Add(ToolTipTitleItem1)
        SuperToolTip26.Items.Add(ToolTipItem1)
        SuperToolTip26.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip26.Items.Add(ToolTipTitleItem2)
        Me.BtnSendEMail.SuperTip = SuperToolTip26
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "ExitApplication.png")
        Me.ImageCollection1.Images.SetKeyName(1, "CloseArrow_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "DepartmentVacations_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "Document_Compare_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "Paste_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Process_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(6, "WordArt - PreTransform - Waving 1.png")
        '
        'ReportViewer
        '
        Me.ReportViewer.ActiveViewIndex = -1
        Me.ReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReportViewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer.EnableRefresh = False
        Me.ReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer.Name = "ReportViewer"
        Me.ReportViewer.ShowGroupTreeButton = False
        Me.ReportViewer.ShowLogo = False
        Me.ReportViewer.ShowParameterPanelButton = False
        Me.ReportViewer.ShowRefreshButton = False
        Me.ReportViewer.Size = New System.Drawing.Size(782, 417)
        Me.ReportViewer.TabIndex = 0
        Me.ReportViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'xEBR110013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBR110013"
        Me.Text = "Revision de resultados de mitines"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ReportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents BtnSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Rbn_PG_Accept As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BtnExportData As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents BtnPrintScreen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnOpenExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnExpPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents BtnSendEMail As DevExpress.XtraBars.BarButtonItem
    Public WithEvents ReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents BtnOjiva As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
