<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpGdta
    Inherits eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelpGdta))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.lblModulo_selected = New DevExpress.XtraEditors.LabelControl()
        Me.txtCveCtaContable = New System.Windows.Forms.TextBox()
        Me.txtRFCEmisor = New System.Windows.Forms.TextBox()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.txtSearchText_AI = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtRFCEmisor_AI = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtCveCtaContable_AI = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblModulo_selected_AI = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnEscogerReportFinanc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHerramienta = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCrearManualmenteCFDI = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSearchText_AI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRFCEmisor_AI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCveCtaContable_AI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModulo_selected_AI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnEscogerReportFinanc, Me.btnHerramienta, Me.btnCancel, Me.btnCrearManualmenteCFDI})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 29
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(556, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(556, 153)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "add_card.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label13)
        Me.PanelControl1.Controls.Add(Me.TextBox1)
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(556, 153)
        Me.PanelControl1.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "LETRAS"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(129, 105)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 21)
        Me.TextBox1.TabIndex = 1
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.lblModulo_selected)
        Me.LayoutControl1.Controls.Add(Me.txtCveCtaContable)
        Me.LayoutControl1.Controls.Add(Me.txtRFCEmisor)
        Me.LayoutControl1.Controls.Add(Me.txtSearchText)
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(480, 100)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lblModulo_selected
        '
        Me.lblModulo_selected.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblModulo_selected.Location = New System.Drawing.Point(228, 60)
        Me.lblModulo_selected.Name = "lblModulo_selected"
        Me.lblModulo_selected.Size = New System.Drawing.Size(234, 13)
        Me.lblModulo_selected.StyleController = Me.LayoutControl1
        Me.lblModulo_selected.TabIndex = 17
        Me.lblModulo_selected.Text = "Nombre Modulo"
        '
        'txtCveCtaContable
        '
        Me.txtCveCtaContable.Location = New System.Drawing.Point(124, 36)
        Me.txtCveCtaContable.Name = "txtCveCtaContable"
        Me.txtCveCtaContable.Size = New System.Drawing.Size(344, 20)
        Me.txtCveCtaContable.TabIndex = 15
        '
        'txtRFCEmisor
        '
        Me.txtRFCEmisor.Location = New System.Drawing.Point(124, 12)
        Me.txtRFCEmisor.Name = "txtRFCEmisor"
        Me.txtRFCEmisor.Size = New System.Drawing.Size(344, 20)
        Me.txtRFCEmisor.TabIndex = 14
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(124, 60)
        Me.txtSearchText.MaximumSize = New System.Drawing.Size(100, 20)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(100, 20)
        Me.txtSearchText.TabIndex = 16
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.txtSearchText_AI, Me.txtRFCEmisor_AI, Me.txtCveCtaContable_AI, Me.lblModulo_selected_AI})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.OptionsItemText.TextToControlDistance = 2
        Me.Root.Size = New System.Drawing.Size(480, 100)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'txtSearchText_AI
        '
        Me.txtSearchText_AI.Control = Me.txtSearchText
        Me.txtSearchText_AI.CustomizationFormText = "txtSearchText_AI"
        Me.txtSearchText_AI.Location = New System.Drawing.Point(0, 48)
        Me.txtSearchText_AI.Name = "txtSearchText_AI"
        Me.txtSearchText_AI.Size = New System.Drawing.Size(216, 32)
        Me.txtSearchText_AI.Text = "txtSearchText_AI"
        Me.txtSearchText_AI.TextSize = New System.Drawing.Size(110, 13)
        '
        'txtRFCEmisor_AI
        '
        Me.txtRFCEmisor_AI.Control = Me.txtRFCEmisor
        Me.txtRFCEmisor_AI.CustomizationFormText = "txtRFCEmisor"
        Me.txtRFCEmisor_AI.Location = New System.Drawing.Point(0, 0)
        Me.txtRFCEmisor_AI.Name = "txtRFCEmisor_AI"
        Me.txtRFCEmisor_AI.Size = New System.Drawing.Size(460, 24)
        Me.txtRFCEmisor_AI.Text = "RFC Proveedor"
        Me.txtRFCEmisor_AI.TextSize = New System.Drawing.Size(110, 13)
        '
        'txtCveCtaContable_AI
        '
        Me.txtCveCtaContable_AI.Control = Me.txtCveCtaContable
        Me.txtCveCtaContable_AI.CustomizationFormText = "txtCveCtaContable_AI"
        Me.txtCveCtaContable_AI.Location = New System.Drawing.Point(0, 24)
        Me.txtCveCtaContable_AI.Name = "txtCveCtaContable_AI"
        Me.txtCveCtaContable_AI.Size = New System.Drawing.Size(460, 24)
        Me.txtCveCtaContable_AI.Text = "txtCveCtaContable_AI"
        Me.txtCveCtaContable_AI.TextSize = New System.Drawing.Size(110, 13)
        '
        'lblModulo_selected_AI
        '
        Me.lblModulo_selected_AI.Control = Me.lblModulo_selected
        Me.lblModulo_selected_AI.CustomizationFormText = "lblModulo_selected_AI"
        Me.lblModulo_selected_AI.Location = New System.Drawing.Point(216, 48)
        Me.lblModulo_selected_AI.Name = "lblModulo_selected_AI"
        Me.lblModulo_selected_AI.Size = New System.Drawing.Size(244, 32)
        Me.lblModulo_selected_AI.Text = "lblModulo_selected_AI"
        Me.lblModulo_selected_AI.TextSize = New System.Drawing.Size(0, 0)
        Me.lblModulo_selected_AI.TextToControlDistance = 0
        Me.lblModulo_selected_AI.TextVisible = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Documentación de CFDI"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnEscogerReportFinanc)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnHerramienta)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnCrearManualmenteCFDI)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnCancel)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Documentación de CFDI"
        '
        'btnEscogerReportFinanc
        '
        Me.btnEscogerReportFinanc.Caption = "Escoger Documentación de CFDI"
        Me.btnEscogerReportFinanc.Id = 22
        Me.btnEscogerReportFinanc.LargeImageIndex = 5
        Me.btnEscogerReportFinanc.Name = "btnEscogerReportFinanc"
        ToolTipTitleItem1.Text = "Escoger un documento por RFC Emisor y Modulo"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Abre el catalogo de documentos de finanzas similares y escoges el deseado"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnEscogerReportFinanc.SuperTip = SuperToolTip1
        '
        'btnHerramienta
        '
        Me.btnHerramienta.Caption = "Buscar Documentación"
        Me.btnHerramienta.Id = 26
        Me.btnHerramienta.LargeImageIndex = 1
        Me.btnHerramienta.Name = "btnHerramienta"
        '
        'btnCrearManualmenteCFDI
        '
        Me.btnCrearManualmenteCFDI.Caption = "Crear documento manualmente"
        Me.btnCrearManualmenteCFDI.Id = 28
        Me.btnCrearManualmenteCFDI.LargeImageIndex = 0
        Me.btnCrearManualmenteCFDI.Name = "btnCrearManualmenteCFDI"
        '
        'btnCancel
        '
        Me.btnCancel.Caption = "Cancelar"
        Me.btnCancel.Id = 27
        Me.btnCancel.LargeImageIndex = 7
        Me.btnCancel.Name = "btnCancel"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "NewDocument_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "Find_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "Replace_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "ClearSearchCriteria_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "SaveToDatabase_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Apply_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(6, "DialogCancel_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Close2_Success.ico")
        '
        'frmHelpGdta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(556, 315)
        Me.Name = "frmHelpGdta"
        Me.Text = "Documentos GDTA de Ventas"
        Me.UrlDocumentation = "https://drive.google.com/open?id=1zo2mz7BG_Uzc1HF6B2ZCDEbfLD4V3K-2"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSearchText_AI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRFCEmisor_AI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCveCtaContable_AI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModulo_selected_AI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnHerramienta As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents lblModulo_selected_AI As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtSearchText_AI As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnEscogerReportFinanc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtRFCEmisor_AI As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCveCtaContable_AI As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblModulo_selected As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRFCEmisor As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCrearManualmenteCFDI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtCveCtaContable As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
