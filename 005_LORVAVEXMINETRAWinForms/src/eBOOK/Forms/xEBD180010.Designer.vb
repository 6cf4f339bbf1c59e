Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD180010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD180010))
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
        Me.MinetraPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MinetraPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.txtCveCtaComplementaria = New DevExpress.XtraEditors.TextEdit()
        Me.txtCtaBeneficiario = New DevExpress.XtraEditors.TextEdit()
        Me.txtCuentaBanco = New DevExpress.XtraEditors.TextEdit()
        Me.txtAgrupacionSAT = New DevExpress.XtraEditors.TextEdit()
        Me.lblNivelSumario = New System.Windows.Forms.Label()
        Me.lblTipoCuenta = New System.Windows.Forms.Label()
        Me.txtCtaEquivalencia = New DevExpress.XtraEditors.TextEdit()
        Me.lblNombreFormatoCta = New System.Windows.Forms.Label()
        Me.txtCategoriaCta = New DevExpress.XtraEditors.TextEdit()
        Me.cmbTipoCuenta = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtDescripcion = New DevExpress.XtraEditors.TextEdit()
        Me.txtCveCuenta = New DevExpress.XtraEditors.TextEdit()
        Me.seNivelSum = New DevExpress.XtraEditors.SpinEdit()
        Me.seTipoCuenta = New DevExpress.XtraEditors.SpinEdit()
        Me.IsEsDolares = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutNumCuenta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutDescripcion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutTipoCuenta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutCategoriaCuenta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutNombreFormatoCta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutCtaEquivalencia = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutNumNivelSumario = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutLblTipoCuenta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutLblNivelSumario = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutAgrupadorSAT = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutComboTipoCuenta = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutClaveBancoSAT = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutCtaBeneficiario = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutCuentaComplementaria = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutMoneda = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutNombreFormatoCtaAux = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.txtCveCtaComplementaria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCtaBeneficiario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCuentaBanco.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgrupacionSAT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCtaEquivalencia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCategoriaCta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTipoCuenta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescripcion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCveCuenta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seNivelSum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seTipoCuenta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsEsDolares.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutNumCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutDescripcion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutTipoCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutCategoriaCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutNombreFormatoCta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutCtaEquivalencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutNumNivelSumario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutLblTipoCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutLblNivelSumario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutAgrupadorSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutComboTipoCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutClaveBancoSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutCtaBeneficiario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutCuentaComplementaria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutMoneda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutNombreFormatoCtaAux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSave})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MinetraPage})
        Me.RibbonControl.Size = New System.Drawing.Size(538, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(538, 271)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "save_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "help_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "refresh_16x16.png")
        '
        'MinetraPage
        '
        Me.MinetraPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MinetraPageGroup})
        Me.MinetraPage.Name = "MinetraPage"
        Me.MinetraPage.Text = "Cuenta Contable"
        '
        'MinetraPageGroup
        '
        Me.MinetraPageGroup.ItemLinks.Add(Me.btnSave)
        Me.MinetraPageGroup.Name = "MinetraPageGroup"
        Me.MinetraPageGroup.Text = "Acciones"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Guardar"
        Me.btnSave.Id = 8
        Me.btnSave.ImageOptions.LargeImageIndex = 0
        Me.btnSave.Name = "btnSave"
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "save_32x32.png")
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.txtCveCtaComplementaria)
        Me.GeneralLayoutControl.Controls.Add(Me.txtCtaBeneficiario)
        Me.GeneralLayoutControl.Controls.Add(Me.txtCuentaBanco)
        Me.GeneralLayoutControl.Controls.Add(Me.txtAgrupacionSAT)
        Me.GeneralLayoutControl.Controls.Add(Me.lblNivelSumario)
        Me.GeneralLayoutControl.Controls.Add(Me.lblTipoCuenta)
        Me.GeneralLayoutControl.Controls.Add(Me.txtCtaEquivalencia)
        Me.GeneralLayoutControl.Controls.Add(Me.lblNombreFormatoCta)
        Me.GeneralLayoutControl.Controls.Add(Me.txtCategoriaCta)
        Me.GeneralLayoutControl.Controls.Add(Me.cmbTipoCuenta)
        Me.GeneralLayoutControl.Controls.Add(Me.txtDescripcion)
        Me.GeneralLayoutControl.Controls.Add(Me.txtCveCuenta)
        Me.GeneralLayoutControl.Controls.Add(Me.seNivelSum)
        Me.GeneralLayoutControl.Controls.Add(Me.seTipoCuenta)
        Me.GeneralLayoutControl.Controls.Add(Me.IsEsDolares)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup2
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(538, 271)
        Me.GeneralLayoutControl.TabIndex = 1
        Me.GeneralLayoutControl.Text = "GeneralLayoutControl"
        '
        'txtCveCtaComplementaria
        '
        Me.txtCveCtaComplementaria.Location = New System.Drawing.Point(133, 204)
        Me.txtCveCtaComplementaria.MenuManager = Me.RibbonControl
        Me.txtCveCtaComplementaria.Name = "txtCveCtaComplementaria"
        Me.txtCveCtaComplementaria.Size = New System.Drawing.Size(376, 20)
        Me.txtCveCtaComplementaria.StyleController = Me.GeneralLayoutControl
        Me.txtCveCtaComplementaria.TabIndex = 31
        '
        'txtCtaBeneficiario
        '
        Me.txtCtaBeneficiario.Location = New System.Drawing.Point(133, 180)
        Me.txtCtaBeneficiario.MenuManager = Me.RibbonControl
        Me.txtCtaBeneficiario.Name = "txtCtaBeneficiario"
        Me.txtCtaBeneficiario.Properties.MaxLength = 50
        Me.txtCtaBeneficiario.Size = New System.Drawing.Size(376, 20)
        Me.txtCtaBeneficiario.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Cuenta Beneficiario"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Cuenta del beneficiario."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.txtCtaBeneficiario.SuperTip = SuperToolTip1
        Me.txtCtaBeneficiario.TabIndex = 26
        '
        'txtCuentaBanco
        '
        Me.txtCuentaBanco.Location = New System.Drawing.Point(440, 156)
        Me.txtCuentaBanco.MenuManager = Me.RibbonControl
        Me.txtCuentaBanco.Name = "txtCuentaBanco"
        Me.txtCuentaBanco.Size = New System.Drawing.Size(69, 20)
        Me.txtCuentaBanco.StyleController = Me.GeneralLayoutControl
        Me.txtCuentaBanco.TabIndex = 25
        '
        'txtAgrupacionSAT
        '
        Me.txtAgrupacionSAT.Location = New System.Drawing.Point(133, 156)
        Me.txtAgrupacionSAT.MaximumSize = New System.Drawing.Size(198, 20)
        Me.txtAgrupacionSAT.MenuManager = Me.RibbonControl
        Me.txtAgrupacionSAT.Name = "txtAgrupacionSAT"
        Me.txtAgrupacionSAT.Size = New System.Drawing.Size(182, 20)
        Me.txtAgrupacionSAT.StyleController = Me.GeneralLayoutControl
        Me.txtAgrupacionSAT.TabIndex = 24
        '
        'lblNivelSumario
        '
        Me.lblNivelSumario.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNivelSumario.Location = New System.Drawing.Point(187, 84)
        Me.lblNivelSumario.Name = "lblNivelSumario"
        Me.lblNivelSumario.Size = New System.Drawing.Size(322, 20)
        Me.lblNivelSumario.TabIndex = 23
        Me.lblNivelSumario.Text = "Nivel sumario"
        '
        'lblTipoCuenta
        '
        Me.lblTipoCuenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTipoCuenta.Location = New System.Drawing.Point(339, 60)
        Me.lblTipoCuenta.Name = "lblTipoCuenta"
        Me.lblTipoCuenta.Size = New System.Drawing.Size(170, 20)
        Me.lblTipoCuenta.TabIndex = 22
        Me.lblTipoCuenta.Text = "Tipo de cuenta"
        '
        'txtCtaEquivalencia
        '
        Me.txtCtaEquivalencia.Location = New System.Drawing.Point(133, 132)
        Me.txtCtaEquivalencia.MaximumSize = New System.Drawing.Size(198, 20)
        Me.txtCtaEquivalencia.MenuManager = Me.RibbonControl
        Me.txtCtaEquivalencia.Name = "txtCtaEquivalencia"
        Me.txtCtaEquivalencia.Size = New System.Drawing.Size(198, 20)
        Me.txtCtaEquivalencia.StyleController = Me.GeneralLayoutControl
        Me.txtCtaEquivalencia.TabIndex = 21
        '
        'lblNombreFormatoCta
        '
        Me.lblNombreFormatoCta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNombreFormatoCta.Location = New System.Drawing.Point(266, 108)
        Me.lblNombreFormatoCta.Name = "lblNombreFormatoCta"
        Me.lblNombreFormatoCta.Size = New System.Drawing.Size(243, 20)
        Me.lblNombreFormatoCta.TabIndex = 20
        Me.lblNombreFormatoCta.Text = "Formato de cuenta"
        '
        'txtCategoriaCta
        '
        Me.txtCategoriaCta.Location = New System.Drawing.Point(133, 108)
        Me.txtCategoriaCta.Name = "txtCategoriaCta"
        Me.txtCategoriaCta.Properties.MaxLength = 1
        Me.txtCategoriaCta.Size = New System.Drawing.Size(129, 20)
        Me.txtCategoriaCta.StyleController = Me.GeneralLayoutControl
        Me.txtCategoriaCta.TabIndex = 18
        '
        'cmbTipoCuenta
        '
        Me.cmbTipoCuenta.Location = New System.Drawing.Point(133, 261)
        Me.cmbTipoCuenta.MaximumSize = New System.Drawing.Size(100, 20)
        Me.cmbTipoCuenta.Name = "cmbTipoCuenta"
        Me.cmbTipoCuenta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTipoCuenta.Size = New System.Drawing.Size(100, 20)
        Me.cmbTipoCuenta.StyleController = Me.GeneralLayoutControl
        Me.cmbTipoCuenta.TabIndex = 8
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(133, 36)
        Me.txtDescripcion.MaximumSize = New System.Drawing.Size(400, 0)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Properties.MaxLength = 100
        Me.txtDescripcion.Size = New System.Drawing.Size(376, 20)
        Me.txtDescripcion.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Descripción"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Descripción de la cuenta contable."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.txtDescripcion.SuperTip = SuperToolTip2
        Me.txtDescripcion.TabIndex = 5
        '
        'txtCveCuenta
        '
        Me.txtCveCuenta.Location = New System.Drawing.Point(133, 12)
        Me.txtCveCuenta.MaximumSize = New System.Drawing.Size(198, 20)
        Me.txtCveCuenta.Name = "txtCveCuenta"
        Me.txtCveCuenta.Properties.AllowFocused = False
        Me.txtCveCuenta.Properties.Mask.BeepOnError = True
        Me.txtCveCuenta.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.txtCveCuenta.Properties.Mask.SaveLiteral = False
        Me.txtCveCuenta.Size = New System.Drawing.Size(198, 20)
        Me.txtCveCuenta.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Número de Cuenta"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Clave de la cuenta contable."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.txtCveCuenta.SuperTip = SuperToolTip3
        Me.txtCveCuenta.TabIndex = 4
        '
        'seNivelSum
        '
        Me.seNivelSum.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seNivelSum.Location = New System.Drawing.Point(133, 84)
        Me.seNivelSum.MaximumSize = New System.Drawing.Size(50, 20)
        Me.seNivelSum.Name = "seNivelSum"
        Me.seNivelSum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seNivelSum.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.seNivelSum.Properties.Mask.EditMask = "d"
        Me.seNivelSum.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.seNivelSum.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seNivelSum.Size = New System.Drawing.Size(50, 20)
        Me.seNivelSum.StyleController = Me.GeneralLayoutControl
        Me.seNivelSum.TabIndex = 7
        '
        'seTipoCuenta
        '
        Me.seTipoCuenta.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seTipoCuenta.Location = New System.Drawing.Point(133, 60)
        Me.seTipoCuenta.Name = "seTipoCuenta"
        Me.seTipoCuenta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seTipoCuenta.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.seTipoCuenta.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.seTipoCuenta.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.seTipoCuenta.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seTipoCuenta.Size = New System.Drawing.Size(202, 20)
        Me.seTipoCuenta.StyleController = Me.GeneralLayoutControl
        Me.seTipoCuenta.TabIndex = 6
        '
        'IsEsDolares
        '
        Me.IsEsDolares.EditValue = Nothing
        Me.IsEsDolares.Location = New System.Drawing.Point(12, 228)
        Me.IsEsDolares.MenuManager = Me.RibbonControl
        Me.IsEsDolares.Name = "IsEsDolares"
        Me.IsEsDolares.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.IsEsDolares.Properties.Caption = "Cuenta en dólares"
        Me.IsEsDolares.Size = New System.Drawing.Size(497, 19)
        Me.IsEsDolares.StyleController = Me.GeneralLayoutControl
        Me.IsEsDolares.TabIndex = 33
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Root"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutNumCuenta, Me.LayoutDescripcion, Me.LayoutTipoCuenta, Me.LayoutCategoriaCuenta, Me.LayoutNombreFormatoCta, Me.LayoutCtaEquivalencia, Me.LayoutNumNivelSumario, Me.LayoutLblTipoCuenta, Me.LayoutLblNivelSumario, Me.LayoutAgrupadorSAT, Me.LayoutComboTipoCuenta, Me.EmptySpaceItem5, Me.LayoutClaveBancoSAT, Me.LayoutCtaBeneficiario, Me.LayoutCuentaComplementaria, Me.LayoutMoneda})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(521, 293)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutNumCuenta
        '
        Me.LayoutNumCuenta.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutNumCuenta.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutNumCuenta.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutNumCuenta.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutNumCuenta.Control = Me.txtCveCuenta
        Me.LayoutNumCuenta.CustomizationFormText = "Número de Cuenta:"
        Me.LayoutNumCuenta.Location = New System.Drawing.Point(0, 0)
        Me.LayoutNumCuenta.Name = "LayoutNumCuenta"
        Me.LayoutNumCuenta.Size = New System.Drawing.Size(501, 24)
        Me.LayoutNumCuenta.Text = "Número de Cuenta:"
        Me.LayoutNumCuenta.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutDescripcion
        '
        Me.LayoutDescripcion.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutDescripcion.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutDescripcion.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutDescripcion.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutDescripcion.Control = Me.txtDescripcion
        Me.LayoutDescripcion.CustomizationFormText = "LayoutDescripcion"
        Me.LayoutDescripcion.Location = New System.Drawing.Point(0, 24)
        Me.LayoutDescripcion.Name = "LayoutDescripcion"
        Me.LayoutDescripcion.Size = New System.Drawing.Size(501, 24)
        Me.LayoutDescripcion.Text = "Descripción:"
        Me.LayoutDescripcion.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutTipoCuenta
        '
        Me.LayoutTipoCuenta.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutTipoCuenta.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutTipoCuenta.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutTipoCuenta.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutTipoCuenta.Control = Me.seTipoCuenta
        Me.LayoutTipoCuenta.CustomizationFormText = "Tipo de Cuenta:"
        Me.LayoutTipoCuenta.Location = New System.Drawing.Point(0, 48)
        Me.LayoutTipoCuenta.Name = "LayoutTipoCuenta"
        Me.LayoutTipoCuenta.Size = New System.Drawing.Size(327, 24)
        Me.LayoutTipoCuenta.Text = "Tipo de Cuenta:"
        Me.LayoutTipoCuenta.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutCategoriaCuenta
        '
        Me.LayoutCategoriaCuenta.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutCategoriaCuenta.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutCategoriaCuenta.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutCategoriaCuenta.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutCategoriaCuenta.Control = Me.txtCategoriaCta
        Me.LayoutCategoriaCuenta.CustomizationFormText = "Categoría de Cuenta"
        Me.LayoutCategoriaCuenta.Location = New System.Drawing.Point(0, 96)
        Me.LayoutCategoriaCuenta.Name = "LayoutCategoriaCuenta"
        Me.LayoutCategoriaCuenta.Size = New System.Drawing.Size(254, 24)
        Me.LayoutCategoriaCuenta.Text = "Categoría (A/D/M):"
        Me.LayoutCategoriaCuenta.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutNombreFormatoCta
        '
        Me.LayoutNombreFormatoCta.Control = Me.lblNombreFormatoCta
        Me.LayoutNombreFormatoCta.CustomizationFormText = "LayoutNombreFormatoCta"
        Me.LayoutNombreFormatoCta.Location = New System.Drawing.Point(254, 96)
        Me.LayoutNombreFormatoCta.Name = "LayoutNombreFormatoCta"
        Me.LayoutNombreFormatoCta.Size = New System.Drawing.Size(247, 24)
        Me.LayoutNombreFormatoCta.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutNombreFormatoCta.TextVisible = False
        '
        'LayoutCtaEquivalencia
        '
        Me.LayoutCtaEquivalencia.Control = Me.txtCtaEquivalencia
        Me.LayoutCtaEquivalencia.CustomizationFormText = "Cuenta Equivalencia:"
        Me.LayoutCtaEquivalencia.Location = New System.Drawing.Point(0, 120)
        Me.LayoutCtaEquivalencia.Name = "LayoutCtaEquivalencia"
        Me.LayoutCtaEquivalencia.Size = New System.Drawing.Size(501, 24)
        Me.LayoutCtaEquivalencia.Text = "Cuenta Equivalencia:"
        Me.LayoutCtaEquivalencia.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutNumNivelSumario
        '
        Me.LayoutNumNivelSumario.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutNumNivelSumario.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutNumNivelSumario.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutNumNivelSumario.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutNumNivelSumario.Control = Me.seNivelSum
        Me.LayoutNumNivelSumario.CustomizationFormText = "Nivel Sumario:"
        Me.LayoutNumNivelSumario.Location = New System.Drawing.Point(0, 72)
        Me.LayoutNumNivelSumario.Name = "LayoutNumNivelSumario"
        Me.LayoutNumNivelSumario.Size = New System.Drawing.Size(175, 24)
        Me.LayoutNumNivelSumario.Text = "Nivel Sumario:"
        Me.LayoutNumNivelSumario.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutLblTipoCuenta
        '
        Me.LayoutLblTipoCuenta.Control = Me.lblTipoCuenta
        Me.LayoutLblTipoCuenta.CustomizationFormText = "LayoutNombreFormatoCta"
        Me.LayoutLblTipoCuenta.Location = New System.Drawing.Point(327, 48)
        Me.LayoutLblTipoCuenta.Name = "LayoutNombreFormatoCta"
        Me.LayoutLblTipoCuenta.Size = New System.Drawing.Size(174, 24)
        Me.LayoutLblTipoCuenta.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutLblTipoCuenta.TextVisible = False
        '
        'LayoutLblNivelSumario
        '
        Me.LayoutLblNivelSumario.Control = Me.lblNivelSumario
        Me.LayoutLblNivelSumario.CustomizationFormText = "LayoutLblNivelSumario"
        Me.LayoutLblNivelSumario.Location = New System.Drawing.Point(175, 72)
        Me.LayoutLblNivelSumario.Name = "LayoutLblNivelSumario"
        Me.LayoutLblNivelSumario.Size = New System.Drawing.Size(326, 24)
        Me.LayoutLblNivelSumario.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutLblNivelSumario.TextVisible = False
        '
        'LayoutAgrupadorSAT
        '
        Me.LayoutAgrupadorSAT.Control = Me.txtAgrupacionSAT
        Me.LayoutAgrupadorSAT.CustomizationFormText = "Agrupador SAT:"
        Me.LayoutAgrupadorSAT.Location = New System.Drawing.Point(0, 144)
        Me.LayoutAgrupadorSAT.Name = "LayoutAgrupadorSAT"
        Me.LayoutAgrupadorSAT.Size = New System.Drawing.Size(307, 24)
        Me.LayoutAgrupadorSAT.Text = "Agrupador SAT:"
        Me.LayoutAgrupadorSAT.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutComboTipoCuenta
        '
        Me.LayoutComboTipoCuenta.Control = Me.cmbTipoCuenta
        Me.LayoutComboTipoCuenta.CustomizationFormText = "Tipo de Cuenta"
        Me.LayoutComboTipoCuenta.Location = New System.Drawing.Point(0, 249)
        Me.LayoutComboTipoCuenta.Name = "LayoutComboTipoCuenta"
        Me.LayoutComboTipoCuenta.Size = New System.Drawing.Size(501, 24)
        Me.LayoutComboTipoCuenta.Text = "Tipo:"
        Me.LayoutComboTipoCuenta.TextSize = New System.Drawing.Size(119, 13)
        Me.LayoutComboTipoCuenta.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 239)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(501, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutClaveBancoSAT
        '
        Me.LayoutClaveBancoSAT.Control = Me.txtCuentaBanco
        Me.LayoutClaveBancoSAT.CustomizationFormText = "Banco SAT:"
        Me.LayoutClaveBancoSAT.Location = New System.Drawing.Point(307, 144)
        Me.LayoutClaveBancoSAT.Name = "LayoutClaveBancoSAT"
        Me.LayoutClaveBancoSAT.Size = New System.Drawing.Size(194, 24)
        Me.LayoutClaveBancoSAT.Text = "Banco SAT:"
        Me.LayoutClaveBancoSAT.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutCtaBeneficiario
        '
        Me.LayoutCtaBeneficiario.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutCtaBeneficiario.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutCtaBeneficiario.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutCtaBeneficiario.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutCtaBeneficiario.Control = Me.txtCtaBeneficiario
        Me.LayoutCtaBeneficiario.CustomizationFormText = "Cuenta Beneficiario:"
        Me.LayoutCtaBeneficiario.Location = New System.Drawing.Point(0, 168)
        Me.LayoutCtaBeneficiario.Name = "LayoutCtaBeneficiario"
        Me.LayoutCtaBeneficiario.Size = New System.Drawing.Size(501, 24)
        Me.LayoutCtaBeneficiario.Text = "Cuenta Beneficiario:"
        Me.LayoutCtaBeneficiario.TextSize = New System.Drawing.Size(119, 13)
        Me.LayoutCtaBeneficiario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutCuentaComplementaria
        '
        Me.LayoutCuentaComplementaria.Control = Me.txtCveCtaComplementaria
        Me.LayoutCuentaComplementaria.CustomizationFormText = "Cuenta Complementaria:"
        Me.LayoutCuentaComplementaria.Location = New System.Drawing.Point(0, 192)
        Me.LayoutCuentaComplementaria.Name = "LayoutCuentaComplementaria"
        Me.LayoutCuentaComplementaria.Size = New System.Drawing.Size(501, 24)
        Me.LayoutCuentaComplementaria.Text = "Cuenta Complementaria:"
        Me.LayoutCuentaComplementaria.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutMoneda
        '
        Me.LayoutMoneda.Control = Me.IsEsDolares
        Me.LayoutMoneda.CustomizationFormText = "Moneda"
        Me.LayoutMoneda.Location = New System.Drawing.Point(0, 216)
        Me.LayoutMoneda.Name = "LayoutMoneda"
        Me.LayoutMoneda.Size = New System.Drawing.Size(501, 23)
        Me.LayoutMoneda.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutMoneda.TextVisible = False
        '
        'LayoutNombreFormatoCtaAux
        '
        Me.LayoutNombreFormatoCtaAux.Control = Me.lblNombreFormatoCta
        Me.LayoutNombreFormatoCtaAux.CustomizationFormText = "LayoutNombreFormatoCta"
        Me.LayoutNombreFormatoCtaAux.Location = New System.Drawing.Point(121, 96)
        Me.LayoutNombreFormatoCtaAux.Name = "LayoutNombreFormatoCta"
        Me.LayoutNombreFormatoCtaAux.Size = New System.Drawing.Size(370, 24)
        Me.LayoutNombreFormatoCtaAux.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutNombreFormatoCtaAux.TextVisible = False
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://toolservice.example/Service1.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'xEBD180010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 432)
        Me.Name = "xEBD180010"
        Me.Text = "Cuenta Contable"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.txtCveCtaComplementaria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCtaBeneficiario.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCuentaBanco.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgrupacionSAT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCtaEquivalencia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCategoriaCta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTipoCuenta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescripcion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCveCuenta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seNivelSum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seTipoCuenta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsEsDolares.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutNumCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutDescripcion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutTipoCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutCategoriaCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutNombreFormatoCta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutCtaEquivalencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutNumNivelSumario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutLblTipoCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutLblNivelSumario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutAgrupadorSAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutComboTipoCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutClaveBancoSAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutCtaBeneficiario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutCuentaComplementaria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutMoneda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutNombreFormatoCtaAux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MinetraPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MinetraPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtCategoriaCta As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbTipoCuenta As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtDescripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCveCuenta As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutNumCuenta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutDescripcion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutNumNivelSumario As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutComboTipoCuenta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutCategoriaCuenta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutTipoCuenta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents seNivelSum As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents seTipoCuenta As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblNombreFormatoCta As System.Windows.Forms.Label
    Friend WithEvents LayoutNombreFormatoCtaAux As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutNombreFormatoCta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCtaEquivalencia As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutCtaEquivalencia As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblNivelSumario As System.Windows.Forms.Label
    Friend WithEvents lblTipoCuenta As System.Windows.Forms.Label
    Friend WithEvents LayoutLblTipoCuenta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutLblNivelSumario As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtAgrupacionSAT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutAgrupadorSAT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCuentaBanco As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutClaveBancoSAT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCtaBeneficiario As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutCtaBeneficiario As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents txtCveCtaComplementaria As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutCuentaComplementaria As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IsEsDolares As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutMoneda As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
