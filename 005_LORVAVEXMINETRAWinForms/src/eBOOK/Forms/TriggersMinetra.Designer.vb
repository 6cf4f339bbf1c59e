Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TriggersMinetra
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TriggersMinetra))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ConsultarRegistrosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AccesoRapidoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VisorReportesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExportarAExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImprimirVistaPreliminarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BuscarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AyudaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TriggersSQLGridControl = New DevExpress.XtraGrid.GridControl()
        Me.TriggersSQLGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TriggersSQLGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TriggersSQLGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ConsultarRegistrosBarButtonItem, Me.AccesoRapidoBarButtonItem, Me.VisorReportesBarButtonItem, Me.ImprimirVistaPreliminarBarButtonItem, Me.BuscarBarButtonItem, Me.AyudaBarButtonItem, Me.ExportarAExcelBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TriggersSQLGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "dt_3.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Printer_improve.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "table_export.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "document_type_pdf.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Acciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ConsultarRegistrosBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AccesoRapidoBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.VisorReportesBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Datos"
        '
        'ConsultarRegistrosBarButtonItem
        '
        Me.ConsultarRegistrosBarButtonItem.Caption = "Consultar Registros"
        Me.ConsultarRegistrosBarButtonItem.Id = 8
        Me.ConsultarRegistrosBarButtonItem.LargeImageIndex = 0
        Me.ConsultarRegistrosBarButtonItem.Name = "ConsultarRegistrosBarButtonItem"
        '
        'AccesoRapidoBarButtonItem
        '
        Me.AccesoRapidoBarButtonItem.Caption = "Crear/Configuar Triggers"
        Me.AccesoRapidoBarButtonItem.Id = 9
        Me.AccesoRapidoBarButtonItem.LargeImageIndex = 2
        Me.AccesoRapidoBarButtonItem.Name = "AccesoRapidoBarButtonItem"
        '
        'VisorReportesBarButtonItem
        '
        Me.VisorReportesBarButtonItem.Caption = "Modificar Estructura Tabla"
        Me.VisorReportesBarButtonItem.Id = 10
        Me.VisorReportesBarButtonItem.LargeImageIndex = 1
        Me.VisorReportesBarButtonItem.Name = "VisorReportesBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ExportarAExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ImprimirVistaPreliminarBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BuscarBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.AyudaBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Documento"
        '
        'ExportarAExcelBarButtonItem
        '
        Me.ExportarAExcelBarButtonItem.Caption = "Pdf"
        Me.ExportarAExcelBarButtonItem.Id = 14
        Me.ExportarAExcelBarButtonItem.LargeImageIndex = 8
        Me.ExportarAExcelBarButtonItem.Name = "ExportarAExcelBarButtonItem"
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        ToolTipTitleItem2.Text = "Descripción"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Exporta el informe actual el formato EXCEL"
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Presiona F1 para mas Ayuda."
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.ExportarAExcelBarButtonItem.SuperTip = SuperToolTip1
        '
        'ImprimirVistaPreliminarBarButtonItem
        '
        Me.ImprimirVistaPreliminarBarButtonItem.Caption = "Vista preliminar"
        Me.ImprimirVistaPreliminarBarButtonItem.Id = 11
        Me.ImprimirVistaPreliminarBarButtonItem.LargeImageIndex = 6
        Me.ImprimirVistaPreliminarBarButtonItem.Name = "ImprimirVistaPreliminarBarButtonItem"
        '
        'BuscarBarButtonItem
        '
        Me.BuscarBarButtonItem.Caption = "Buscar"
        Me.BuscarBarButtonItem.Id = 12
        Me.BuscarBarButtonItem.LargeImageIndex = 5
        Me.BuscarBarButtonItem.Name = "BuscarBarButtonItem"
        '
        'AyudaBarButtonItem
        '
        Me.AyudaBarButtonItem.Caption = "Ayuda"
        Me.AyudaBarButtonItem.Id = 13
        Me.AyudaBarButtonItem.LargeImageIndex = 7
        Me.AyudaBarButtonItem.Name = "AyudaBarButtonItem"
        '
        'TriggersSQLGridControl
        '
        Me.TriggersSQLGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TriggersSQLGridControl.Location = New System.Drawing.Point(0, 0)
        Me.TriggersSQLGridControl.MainView = Me.TriggersSQLGridView
        Me.TriggersSQLGridControl.MenuManager = Me.RibbonControl
        Me.TriggersSQLGridControl.Name = "TriggersSQLGridControl"
        Me.TriggersSQLGridControl.Size = New System.Drawing.Size(782, 417)
        Me.TriggersSQLGridControl.TabIndex = 0
        Me.TriggersSQLGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TriggersSQLGridView})
        '
        'TriggersSQLGridView
        '
        Me.TriggersSQLGridView.GridControl = Me.TriggersSQLGridControl
        Me.TriggersSQLGridView.GroupPanelText = "Administracion de Disparadores"
        Me.TriggersSQLGridView.Name = "TriggersSQLGridView"
        Me.TriggersSQLGridView.OptionsBehavior.Editable = False
        Me.TriggersSQLGridView.OptionsBehavior.[ReadOnly] = True
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "server_plus.png")
        Me.ImageCollection1.Images.SetKeyName(1, "server_link.png")
        Me.ImageCollection1.Images.SetKeyName(2, "text_linespacing.png")
        Me.ImageCollection1.Images.SetKeyName(3, "pdf.png")
        Me.ImageCollection1.Images.SetKeyName(4, "report_zoom.png")
        Me.ImageCollection1.Images.SetKeyName(5, "report_magnify.png")
        Me.ImageCollection1.Images.SetKeyName(6, "report_zoom.png")
        Me.ImageCollection1.Images.SetKeyName(7, "report_magnify.png")
        Me.ImageCollection1.Images.SetKeyName(8, "text_linespacing.png")
        '
        'TriggersMinetra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "TriggersMinetra"
        Me.Text = "Creación de Disparadores Minetra"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TriggersSQLGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TriggersSQLGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents TriggersSQLGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TriggersSQLGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ConsultarRegistrosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AccesoRapidoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents VisorReportesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ImprimirVistaPreliminarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BuscarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AyudaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportarAExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
