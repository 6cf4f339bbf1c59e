Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TriggersBDD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TriggersBDD))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BtnExportToDisk = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bBtn_FindAt = New DevExpress.XtraBars.BarButtonItem()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MainImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BtnExportToDisk, Me.BtnPrintPreview, Me.bBtn_FindAt})
        Me.RibbonControl.LargeImages = Me.MainImageCollection1
        Me.RibbonControl.MaxItemId = 15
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
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "iExportXLS_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "iExportPDF_16x16.jpg")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "iExportJPG_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "iFind_32x32.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage"
        Me.RibbonPage1.Text = "Exportar"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnExportToDisk)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnPrintPreview)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bBtn_FindAt)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'BtnExportToDisk
        '
        Me.BtnExportToDisk.Caption = "Excel"
        Me.BtnExportToDisk.Id = 11
        Me.BtnExportToDisk.LargeImageIndex = 6
        Me.BtnExportToDisk.Name = "BtnExportToDisk"
        '
        'BtnPrintPreview
        '
        Me.BtnPrintPreview.Caption = "Imprimir"
        Me.BtnPrintPreview.Id = 12
        Me.BtnPrintPreview.LargeImageIndex = 5
        Me.BtnPrintPreview.Name = "BtnPrintPreview"
        '
        'bBtn_FindAt
        '
        Me.bBtn_FindAt.Caption = "Buscar..."
        Me.bBtn_FindAt.Id = 13
        Me.bBtn_FindAt.LargeImageIndex = 7
        Me.bBtn_FindAt.Name = "bBtn_FindAt"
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
        Me.GridView1.GroupPanelText = "Arrastre una columna en esta área para agrupar los resultados con base en dicha " &
    "columna."
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.[ReadOnly] = True
        '
        'MainImageCollection1
        '
        Me.MainImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.MainImageCollection1.ImageStream = CType(resources.GetObject("MainImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.MainImageCollection1.Images.SetKeyName(0, "Logo_Lupa.png")
        Me.MainImageCollection1.Images.SetKeyName(1, "Tracker.png")
        Me.MainImageCollection1.Images.SetKeyName(2, "Document.png")
        Me.MainImageCollection1.Images.SetKeyName(3, "iExportXLS_24x24.png")
        Me.MainImageCollection1.Images.SetKeyName(4, "iExportPRT_24x24.png")
        Me.MainImageCollection1.Images.SetKeyName(5, "iExportPRN_24x24.png")
        Me.MainImageCollection1.Images.SetKeyName(6, "iExportPRT_24x24.png")
        Me.MainImageCollection1.Images.SetKeyName(7, "iExportPRN_24x24.png")
        Me.MainImageCollection1.Images.SetKeyName(8, "Attach Sheet.png")
        '
        'TriggersBDD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "LvManager"
        Me.Text = "Frm_LvManager"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BtnExportToDisk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MainImageCollection1 As ImageCollection
    Friend WithEvents bBtn_FindAt As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
