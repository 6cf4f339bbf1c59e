Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD220010
    Inherits eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD220010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnOK = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox()
        Me.cmbAnio = New System.Windows.Forms.ComboBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lytitmCmbAnio = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lytitmcmbPeriodo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LORVAVEX_GeneralSmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(xEBD230010), True, True)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytitmCmbAnio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytitmcmbPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LORVAVEX_GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnOK})
        Me.RibbonControl.LargeImages = Me.LORVAVEX_GeneralSmallImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(488, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(488, 110)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "ok_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "cancel_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "apply_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "close_16x16.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Proceso"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnOK)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        '
        'btnOK
        '
        Me.btnOK.Caption = "Aceptar"
        Me.btnOK.Id = 8
        Me.btnOK.LargeImageIndex = 2
        Me.btnOK.Name = "btnOK"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(488, 91)
        Me.PanelControl1.TabIndex = 2
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmbPeriodo)
        Me.LayoutControl1.Controls.Add(Me.cmbAnio)
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(480, 79)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.Location = New System.Drawing.Point(83, 37)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(385, 21)
        Me.cmbPeriodo.TabIndex = 7
        '
        'cmbAnio
        '
        Me.cmbAnio.FormattingEnabled = True
        Me.cmbAnio.Location = New System.Drawing.Point(83, 12)
        Me.cmbAnio.Name = "cmbAnio"
        Me.cmbAnio.Size = New System.Drawing.Size(385, 21)
        Me.cmbAnio.TabIndex = 6
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lytitmCmbAnio, Me.lytitmcmbPeriodo})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(480, 79)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lytitmCmbAnio
        '
        Me.lytitmCmbAnio.Control = Me.cmbAnio
        Me.lytitmCmbAnio.CustomizationFormText = "Año"
        Me.lytitmCmbAnio.Location = New System.Drawing.Point(0, 0)
        Me.lytitmCmbAnio.Name = "lytitmCmbAnio"
        Me.lytitmCmbAnio.Size = New System.Drawing.Size(460, 25)
        Me.lytitmCmbAnio.Text = "Año:"
        Me.lytitmCmbAnio.TextSize = New System.Drawing.Size(69, 13)
        '
        'lytitmcmbPeriodo
        '
        Me.lytitmcmbPeriodo.Control = Me.cmbPeriodo
        Me.lytitmcmbPeriodo.CustomizationFormText = "Periodo:"
        Me.lytitmcmbPeriodo.Location = New System.Drawing.Point(0, 25)
        Me.lytitmcmbPeriodo.Name = "lytitmcmbPeriodo"
        Me.lytitmcmbPeriodo.Size = New System.Drawing.Size(460, 34)
        Me.lytitmcmbPeriodo.Text = "Periodo:"
        Me.lytitmcmbPeriodo.TextSize = New System.Drawing.Size(69, 13)
        '
        'LORVAVEX_GeneralSmallImageCollection
        '
        Me.LORVAVEX_GeneralSmallImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LORVAVEX_GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("LORVAVEX_GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LORVAVEX_GeneralSmallImageCollection.Images.SetKeyName(0, "ok_32x32.png")
        Me.LORVAVEX_GeneralSmallImageCollection.Images.SetKeyName(1, "cancel_32x32.png")
        Me.LORVAVEX_GeneralSmallImageCollection.Images.SetKeyName(2, "apply_32x32.png")
        Me.LORVAVEX_GeneralSmallImageCollection.Images.SetKeyName(3, "close_32x32.png")
        '
        'xEBD220010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 272)
        Me.Name = "xEBD220010"
        Me.Text = "Cierre - Apertura"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytitmCmbAnio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytitmcmbPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LORVAVEX_GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmbPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAnio As System.Windows.Forms.ComboBox
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lytitmCmbAnio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lytitmcmbPeriodo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LORVAVEX_GeneralSmallImageCollection As DevExpress.Utils.ImageCollection
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
