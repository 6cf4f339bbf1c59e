Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls

Namespace eBOOK.Forms
    Partial Public Class xEBC870020
        Inherits eBookGeneralRibbonForm

#Region " Código generado por el Diseñador de Windows Forms "

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            ' The integrator configuration's editors, which the code binds and checks and no designer creates.
            Me.CodeEdit = New DevExpress.XtraEditors.TextEdit()
            Me.NameEdit = New DevExpress.XtraEditors.TextEdit()
            Me.DescriptionEdit = New DevExpress.XtraEditors.TextEdit()
            Me.BookLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
            Me.ViewLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
            Me.ScheduleLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
            Me.ConfigValueEdit1 = New DevExpress.XtraEditors.TextEdit()
            Me.ConfigValueEdit2 = New DevExpress.XtraEditors.TextEdit()
            Me.ConfigValueEdit3 = New DevExpress.XtraEditors.TextEdit()
            Me.ConfigValueEdit4 = New DevExpress.XtraEditors.TextEdit()
            Me.AutoSummaryCheckEdit = New DevExpress.XtraEditors.CheckEdit()
            Me.liIntegrador = New DevExpress.XtraLayout.LayoutControlItem()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC870020))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
            Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
            Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
            Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
            Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
            Me.LayoutControl7 = New DevExpress.XtraLayout.LayoutControl()
            Me.CTRL_Processes1 = New CTRL_Processes()
            Me.BtnAddParamterProcessDefinition = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnRemoveParamClassProcessDefinition = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnEditParamClassProcessDefinition = New DevExpress.XtraEditors.SimpleButton()
            Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem63 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem64 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem74 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem67 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            Me.SimpleLabelItem23 = New DevExpress.XtraLayout.SimpleLabelItem()
            Me.SimpleLabelItem24 = New DevExpress.XtraLayout.SimpleLabelItem()
            Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
            Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
            Me.SpinParameterNumOrden = New DevExpress.XtraEditors.SpinEdit()
            Me.LayoutControl6 = New DevExpress.XtraLayout.LayoutControl()
            Me.BtnAddParamterIntegrator = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnRemoveParamClassIntegrator = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnEditParamClassIntegrator = New DevExpress.XtraEditors.SimpleButton()
            Me.CTRL_IntegratorPages1 = New CTRL_IntegratorPages()
            Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem54 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem55 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem56 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem57 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
            Me.prilaza_Required = New DevExpress.XtraEditors.CheckEdit()
            Me.prilazaUniqueData = New DevExpress.XtraEditors.CheckEdit()
            Me.edtIdParamProcess = New DevExpress.XtraEditors.TextEdit()
            Me.edtMinValue = New DevExpress.XtraEditors.TextEdit()
            Me.edtMaxValue = New DevExpress.XtraEditors.TextEdit()
            Me.chkallowSearch = New DevExpress.XtraEditors.CheckEdit()
            Me.edtClassId = New DevExpress.XtraEditors.LookUpEdit()
            Me.lkpTableName_1 = New DevExpress.XtraEditors.LookUpEdit()
            Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlGroup19 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem120 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem113 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem103 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem114 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem121 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlGroupOptions = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem116 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ItemForUniqueData = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ItemForRequired = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ItemForClassId = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ItemForNumOrden = New DevExpress.XtraLayout.LayoutControlItem()
            Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
            Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
            Me.WizardControl = New DevExpress.XtraWizard.WizardControl()
            Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
            Me.ParamExtended = New DevExpress.XtraWizard.WizardPage()
            Me.wizardFinish = New DevExpress.XtraWizard.CompletionWizardPage()
            Me.ConfigurarParametro = New DevExpress.XtraWizard.WizardPage()
            Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
            Me.BtnAddIntegratorSubSet = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnEditIntegratorSubSet = New DevExpress.XtraEditors.SimpleButton()
            Me.BtnDeleteIntegratorSubSet = New DevExpress.XtraEditors.SimpleButton()
            Me.CTRL_IntegratorSubset1 = New CTRL_IntegratorSubset()
            Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
            Me.ConfiguraSubset = New DevExpress.XtraWizard.WizardPage()
            Me.StepSetParamProcess = New DevExpress.XtraWizard.WizardPage()
            Me.StepSetParamCollection = New DevExpress.XtraWizard.WizardPage()
            Me.prilazaParamIntegrator = New DevExpress.XtraEditors.CheckEdit()
            Me.ItemForCTRL_IntegratorPages = New DevExpress.XtraLayout.LayoutControlItem()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControl7, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl7.SuspendLayout()
            CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem63, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem64, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem74, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem67, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SimpleLabelItem23, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SimpleLabelItem24, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl1.SuspendLayout()
            CType(Me.SpinParameterNumOrden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl6.SuspendLayout()
            CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.prilaza_Required.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.prilazaUniqueData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.edtIdParamProcess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.edtMinValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.edtMaxValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.chkallowSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.edtClassId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.lkpTableName_1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup19, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem120, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem113, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem103, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem114, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem121, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroupOptions, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem116, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ItemForUniqueData, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ItemForRequired, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ItemForClassId, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ItemForNumOrden, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardControl.SuspendLayout()
            Me.ParamExtended.SuspendLayout()
            Me.ConfigurarParametro.SuspendLayout()
            CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl4.SuspendLayout()
            CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ConfiguraSubset.SuspendLayout()
            Me.StepSetParamProcess.SuspendLayout()
            CType(Me.prilazaParamIntegrator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ItemForCTRL_IntegratorPages, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.LargeImages = Me.LargeImageCollection
            Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
            Me.RibbonControl.SearchEditItem.EditWidth = 150
            Me.RibbonControl.SearchEditItem.Id = -5000
            Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
            Me.RibbonControl.Size = New System.Drawing.Size(782, 58)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.WizardControl)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 497)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Anterior_32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Procesar.ico")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "excel_3.ico")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Salir_16.png")
            '
            'LayoutControl7
            '
            Me.LayoutControl7.Controls.Add(Me.CTRL_Processes1)
            Me.LayoutControl7.Controls.Add(Me.BtnAddParamterProcessDefinition)
            Me.LayoutControl7.Controls.Add(Me.BtnRemoveParamClassProcessDefinition)
            Me.LayoutControl7.Controls.Add(Me.BtnEditParamClassProcessDefinition)
            Me.LayoutControl7.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl7.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl7.Name = "LayoutControl7"
            Me.LayoutControl7.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(815, 216, 650, 400)
            Me.LayoutControl7.Root = Me.LayoutControlGroup9
            Me.LayoutControl7.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControl7.TabIndex = 6
            Me.LayoutControl7.Text = "LayoutControl7"
            '
            'CTRL_Processes1
            '
            Me.CTRL_Processes1.Location = New System.Drawing.Point(2, 28)
            Me.CTRL_Processes1.Name = "CTRL_Processes1"
            Me.CTRL_Processes1.ProcessInfo = Nothing
            Me.CTRL_Processes1.ShowGeneralInfoGroup = False
            Me.CTRL_Processes1.Size = New System.Drawing.Size(746, 324)
            Me.CTRL_Processes1.TabIndex = 5
            '
            'BtnAddParamterProcessDefinition
            '
            Me.BtnAddParamterProcessDefinition.ImageOptions.Image = CType(resources.GetObject("BtnAddParamterProcessDefinition.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnAddParamterProcessDefinition.Location = New System.Drawing.Point(2, 2)
            Me.BtnAddParamterProcessDefinition.Name = "BtnAddParamterProcessDefinition"
            Me.BtnAddParamterProcessDefinition.Size = New System.Drawing.Size(96, 22)
            Me.BtnAddParamterProcessDefinition.StyleController = Me.LayoutControl7
            Me.BtnAddParamterProcessDefinition.TabIndex = 3
            Me.BtnAddParamterProcessDefinition.Text = "Editar"
            '
            'BtnRemoveParamClassProcessDefinition
            '
            Me.BtnRemoveParamClassProcessDefinition.ImageOptions.Image = CType(resources.GetObject("BtnRemoveParamClassProcessDefinition.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnRemoveParamClassProcessDefinition.Location = New System.Drawing.Point(102, 2)
            Me.BtnRemoveParamClassProcessDefinition.Name = "BtnRemoveParamClassProcessDefinition"
            Me.BtnRemoveParamClassProcessDefinition.Size = New System.Drawing.Size(96, 22)
            Me.BtnRemoveParamClassProcessDefinition.StyleController = Me.LayoutControl7
            Me.BtnRemoveParamClassProcessDefinition.TabIndex = 5
            Me.BtnRemoveParamClassProcessDefinition.Text = "Adicionar"
            '
            'BtnEditParamClassProcessDefinition
            '
            Me.BtnEditParamClassProcessDefinition.ImageOptions.Image = CType(resources.GetObject("BtnEditParamClassProcessDefinition.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnEditParamClassProcessDefinition.Location = New System.Drawing.Point(202, 2)
            Me.BtnEditParamClassProcessDefinition.Name = "BtnEditParamClassProcessDefinition"
            Me.BtnEditParamClassProcessDefinition.Size = New System.Drawing.Size(96, 22)
            Me.BtnEditParamClassProcessDefinition.StyleController = Me.LayoutControl7
            Me.BtnEditParamClassProcessDefinition.TabIndex = 4
            Me.BtnEditParamClassProcessDefinition.Text = "Eliminar"
            '
            'LayoutControlGroup9
            '
            Me.LayoutControlGroup9.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.LayoutControlGroup9.GroupBordersVisible = False
            Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem63, Me.LayoutControlItem64, Me.LayoutControlItem74, Me.LayoutControlItem67})
            Me.LayoutControlGroup9.Name = "Root"
            Me.LayoutControlGroup9.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
            Me.LayoutControlGroup9.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControlGroup9.TextVisible = False
            '
            'LayoutControlItem63
            '
            Me.LayoutControlItem63.Control = Me.BtnAddParamterProcessDefinition
            Me.LayoutControlItem63.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.LayoutControlItem63.CustomizationFormText = "LayoutControlItem55"
            Me.LayoutControlItem63.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem63.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem63.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem63.Name = "LayoutControlItem63"
            Me.LayoutControlItem63.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem63.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem63.Text = "LayoutControlItem55"
            Me.LayoutControlItem63.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem63.TextVisible = False
            '
            'LayoutControlItem64
            '
            Me.LayoutControlItem64.Control = Me.BtnRemoveParamClassProcessDefinition
            Me.LayoutControlItem64.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.LayoutControlItem64.CustomizationFormText = "LayoutControlItem56"
            Me.LayoutControlItem64.Location = New System.Drawing.Point(100, 0)
            Me.LayoutControlItem64.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem64.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem64.Name = "LayoutControlItem64"
            Me.LayoutControlItem64.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem64.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem64.Text = "LayoutControlItem56"
            Me.LayoutControlItem64.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem64.TextVisible = False
            '
            'LayoutControlItem74
            '
            Me.LayoutControlItem74.Control = Me.BtnEditParamClassProcessDefinition
            Me.LayoutControlItem74.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.LayoutControlItem74.CustomizationFormText = "LayoutControlItem57"
            Me.LayoutControlItem74.Location = New System.Drawing.Point(200, 0)
            Me.LayoutControlItem74.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem74.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem74.Name = "LayoutControlItem74"
            Me.LayoutControlItem74.Size = New System.Drawing.Size(550, 26)
            Me.LayoutControlItem74.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem74.Text = "LayoutControlItem57"
            Me.LayoutControlItem74.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem74.TextVisible = False
            '
            'LayoutControlItem67
            '
            Me.LayoutControlItem67.Control = Me.CTRL_Processes1
            Me.LayoutControlItem67.Location = New System.Drawing.Point(0, 26)
            Me.LayoutControlItem67.Name = "LayoutControlItem67"
            Me.LayoutControlItem67.Size = New System.Drawing.Size(750, 328)
            Me.LayoutControlItem67.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem67.TextVisible = False
            '
            'LargeImageCollection
            '
            Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.LargeImageCollection.Images.SetKeyName(0, "Image00.png")
            Me.LargeImageCollection.Images.SetKeyName(1, "Image01.png")
            Me.LargeImageCollection.Images.SetKeyName(2, "Image02.png")
            Me.LargeImageCollection.Images.SetKeyName(3, "Image03.png")
            Me.LargeImageCollection.Images.SetKeyName(4, "Image04.png")
            Me.LargeImageCollection.Images.SetKeyName(5, "Image05.png")
            Me.LargeImageCollection.Images.SetKeyName(6, "Image06.png")
            Me.LargeImageCollection.Images.SetKeyName(7, "Image07.png")
            Me.LargeImageCollection.Images.SetKeyName(8, "Image08.png")
            Me.LargeImageCollection.Images.SetKeyName(9, "Image09.png")
            Me.LargeImageCollection.Images.SetKeyName(10, "Image10.png")
            Me.LargeImageCollection.Images.SetKeyName(11, "Image11.png")
            Me.LargeImageCollection.Images.SetKeyName(12, "Image12.png")
            Me.LargeImageCollection.Images.SetKeyName(13, "Image13.png")
            Me.LargeImageCollection.Images.SetKeyName(14, "Image14.png")
            Me.LargeImageCollection.Images.SetKeyName(15, "Image15.png")
            Me.LargeImageCollection.Images.SetKeyName(16, "Image16.png")
            Me.LargeImageCollection.Images.SetKeyName(17, "Image17.png")
            Me.LargeImageCollection.Images.SetKeyName(18, "Image18.png")
            Me.LargeImageCollection.Images.SetKeyName(19, "Image19.png")
            Me.LargeImageCollection.Images.SetKeyName(20, "Image20.png")
            Me.LargeImageCollection.Images.SetKeyName(21, "Image21.png")
            '
            'SimpleLabelItem23
            '
            Me.SimpleLabelItem23.AllowHotTrack = False
            Me.SimpleLabelItem23.Location = New System.Drawing.Point(0, 243)
            Me.SimpleLabelItem23.Name = "SimpleLabelItem23"
            Me.SimpleLabelItem23.Size = New System.Drawing.Size(127, 17)
            Me.SimpleLabelItem23.TextSize = New System.Drawing.Size(50, 20)
            '
            'SimpleLabelItem24
            '
            Me.SimpleLabelItem24.AllowHotTrack = False
            Me.SimpleLabelItem24.Location = New System.Drawing.Point(0, 260)
            Me.SimpleLabelItem24.Name = "SimpleLabelItem24"
            Me.SimpleLabelItem24.Size = New System.Drawing.Size(127, 138)
            Me.SimpleLabelItem24.TextSize = New System.Drawing.Size(50, 20)
            '
            'LookUpEdit1
            '
            Me.LookUpEdit1.Location = New System.Drawing.Point(85, 117)
            Me.LookUpEdit1.Name = "LookUpEdit1"
            Me.LookUpEdit1.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.LookUpEdit1.Properties.NullText = "Seleccione un valor..."
            Me.LookUpEdit1.Size = New System.Drawing.Size(275, 20)
            Me.LookUpEdit1.StyleController = Me.LayoutControl1
            ToolTipTitleItem1.Text = "Selección de valor"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Seleccione un valor de la lista."
            ToolTipTitleItem4.LeftIndent = 6
            ToolTipTitleItem4.Text = "Ayuda"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip1.Items.Add(ToolTipTitleItem4)
            Me.LookUpEdit1.SuperTip = SuperToolTip1
            Me.LookUpEdit1.TabIndex = 4
            '
            'LayoutControl1
            '
            Me.LayoutControl1.Controls.Add(Me.prilazaParamIntegrator)
            Me.LayoutControl1.Controls.Add(Me.SpinParameterNumOrden)
            Me.LayoutControl1.Controls.Add(Me.prilaza_Required)
            Me.LayoutControl1.Controls.Add(Me.prilazaUniqueData)
            Me.LayoutControl1.Controls.Add(Me.edtIdParamProcess)
            Me.LayoutControl1.Controls.Add(Me.edtMinValue)
            Me.LayoutControl1.Controls.Add(Me.edtMaxValue)
            Me.LayoutControl1.Controls.Add(Me.chkallowSearch)
            Me.LayoutControl1.Controls.Add(Me.edtClassId)
            Me.LayoutControl1.Controls.Add(Me.lkpTableName_1)
            Me.LayoutControl1.Controls.Add(Me.LookUpEdit1)
            Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl1.Name = "LayoutControl1"
            Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(584, 143, 650, 400)
            Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl1.Root = Me.LayoutControlGroup1
            Me.LayoutControl1.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControl1.TabIndex = 6
            Me.LayoutControl1.Text = "LayoutControl6"
            '
            'SpinParameterNumOrden
            '
            Me.SpinParameterNumOrden.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
            Me.SpinParameterNumOrden.Location = New System.Drawing.Point(652, 210)
            Me.SpinParameterNumOrden.MenuManager = Me.RibbonControl
            Me.SpinParameterNumOrden.Name = "SpinParameterNumOrden"
            Me.SpinParameterNumOrden.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.SpinParameterNumOrden.Properties.IsFloatValue = False
            Me.SpinParameterNumOrden.Properties.Mask.EditMask = "N00"
            Me.SpinParameterNumOrden.Properties.MaxValue = New Decimal(New Integer() {1440, 0, 0, 0})
            Me.SpinParameterNumOrden.Size = New System.Drawing.Size(74, 20)
            Me.SpinParameterNumOrden.StyleController = Me.LayoutControl1
            ToolTipTitleItem5.Text = "Valor numérico"
            ToolTipItem3.Text = "ENTER NUMERO ENTERO"
            ToolTipTitleItem6.Text = "Ayuda"
            SuperToolTip3.Items.Add(ToolTipTitleItem5)
            SuperToolTip3.Items.Add(ToolTipItem3)
            SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
            SuperToolTip3.Items.Add(ToolTipTitleItem6)
            Me.SpinParameterNumOrden.SuperTip = SuperToolTip3
            Me.SpinParameterNumOrden.TabIndex = 22
            '
            'LayoutControl6
            '
            Me.LayoutControl6.Controls.Add(Me.BtnAddParamterIntegrator)
            Me.LayoutControl6.Controls.Add(Me.BtnRemoveParamClassIntegrator)
            Me.LayoutControl6.Controls.Add(Me.BtnEditParamClassIntegrator)
            Me.LayoutControl6.Controls.Add(Me.CTRL_IntegratorPages1)
            Me.LayoutControl6.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl6.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl6.Name = "LayoutControl6"
            Me.LayoutControl6.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl6.Root = Me.LayoutControlGroup6
            Me.LayoutControl6.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControl6.TabIndex = 1
            Me.LayoutControl6.Text = "LayoutControl6"
            '
            'BtnAddParamterIntegrator
            '
            Me.BtnAddParamterIntegrator.ImageOptions.Image = CType(resources.GetObject("BtnAddParamterIntegrator.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnAddParamterIntegrator.Location = New System.Drawing.Point(102, 2)
            Me.BtnAddParamterIntegrator.Name = "BtnAddParamterIntegrator"
            Me.BtnAddParamterIntegrator.Size = New System.Drawing.Size(96, 22)
            Me.BtnAddParamterIntegrator.StyleController = Me.LayoutControl6
            Me.BtnAddParamterIntegrator.TabIndex = 5
            Me.BtnAddParamterIntegrator.Text = "Adicionar"
            '
            'BtnRemoveParamClassIntegrator
            '
            Me.BtnRemoveParamClassIntegrator.ImageOptions.Image = CType(resources.GetObject("BtnRemoveParamClassIntegrator.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnRemoveParamClassIntegrator.Location = New System.Drawing.Point(202, 2)
            Me.BtnRemoveParamClassIntegrator.Name = "BtnRemoveParamClassIntegrator"
            Me.BtnRemoveParamClassIntegrator.Size = New System.Drawing.Size(96, 22)
            Me.BtnRemoveParamClassIntegrator.StyleController = Me.LayoutControl6
            Me.BtnRemoveParamClassIntegrator.TabIndex = 4
            Me.BtnRemoveParamClassIntegrator.Text = "Eliminar"
            '
            'BtnEditParamClassIntegrator
            '
            Me.BtnEditParamClassIntegrator.ImageOptions.Image = CType(resources.GetObject("BtnEditParamClassIntegrator.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnEditParamClassIntegrator.Location = New System.Drawing.Point(2, 2)
            Me.BtnEditParamClassIntegrator.Name = "BtnEditParamClassIntegrator"
            Me.BtnEditParamClassIntegrator.Size = New System.Drawing.Size(96, 22)
            Me.BtnEditParamClassIntegrator.StyleController = Me.LayoutControl6
            Me.BtnEditParamClassIntegrator.TabIndex = 3
            Me.BtnEditParamClassIntegrator.Text = "Editar"
            '
            'CTRL_IntegratorPages1
            '
            Me.CTRL_IntegratorPages1.IntegratorConfigInfo = Nothing
            Me.CTRL_IntegratorPages1.Location = New System.Drawing.Point(2, 28)
            Me.CTRL_IntegratorPages1.Name = "CTRL_IntegratorPages1"
            Me.CTRL_IntegratorPages1.Size = New System.Drawing.Size(746, 324)
            Me.CTRL_IntegratorPages1.TabIndex = 0
            '
            'LayoutControlGroup6
            '
            Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.LayoutControlGroup6.GroupBordersVisible = False
            Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem54, Me.LayoutControlItem55, Me.LayoutControlItem56, Me.LayoutControlItem57, Me.EmptySpaceItem2})
            Me.LayoutControlGroup6.Name = "Root"
            Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
            Me.LayoutControlGroup6.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControlGroup6.TextVisible = False
            '
            'LayoutControlItem54
            '
            Me.LayoutControlItem54.Control = Me.CTRL_IntegratorPages1
            Me.LayoutControlItem54.Location = New System.Drawing.Point(0, 26)
            Me.LayoutControlItem54.Name = "LayoutControlItem54"
            Me.LayoutControlItem54.Size = New System.Drawing.Size(750, 328)
            Me.LayoutControlItem54.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem54.TextVisible = False
            '
            'LayoutControlItem55
            '
            Me.LayoutControlItem55.Control = Me.BtnEditParamClassIntegrator
            Me.LayoutControlItem55.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem55.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem55.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem55.Name = "LayoutControlItem55"
            Me.LayoutControlItem55.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem55.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem55.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem55.TextVisible = False
            '
            'LayoutControlItem56
            '
            Me.LayoutControlItem56.Control = Me.BtnAddParamterIntegrator
            Me.LayoutControlItem56.Location = New System.Drawing.Point(100, 0)
            Me.LayoutControlItem56.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem56.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem56.Name = "LayoutControlItem56"
            Me.LayoutControlItem56.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem56.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem56.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem56.TextVisible = False
            '
            'LayoutControlItem57
            '
            Me.LayoutControlItem57.Control = Me.BtnRemoveParamClassIntegrator
            Me.LayoutControlItem57.Location = New System.Drawing.Point(200, 0)
            Me.LayoutControlItem57.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem57.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem57.Name = "LayoutControlItem57"
            Me.LayoutControlItem57.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem57.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem57.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem57.TextVisible = False
            '
            'EmptySpaceItem2
            '
            Me.EmptySpaceItem2.AllowHotTrack = False
            Me.EmptySpaceItem2.Location = New System.Drawing.Point(300, 0)
            Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
            Me.EmptySpaceItem2.Size = New System.Drawing.Size(450, 26)
            Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
            '
            'prilaza_Required
            '
            Me.prilaza_Required.Location = New System.Drawing.Point(24, 234)
            Me.prilaza_Required.MenuManager = Me.RibbonControl
            Me.prilaza_Required.Name = "prilaza_Required"
            Me.prilaza_Required.Properties.Caption = "Requerido"
            Me.prilaza_Required.Size = New System.Drawing.Size(702, 20)
            Me.prilaza_Required.StyleController = Me.LayoutControl1
            Me.prilaza_Required.TabIndex = 39
            '
            'prilazaUniqueData
            '
            Me.prilazaUniqueData.Location = New System.Drawing.Point(24, 210)
            Me.prilazaUniqueData.MenuManager = Me.RibbonControl
            Me.prilazaUniqueData.Name = "prilazaUniqueData"
            Me.prilazaUniqueData.Properties.Caption = "Valor único"
            Me.prilazaUniqueData.Size = New System.Drawing.Size(485, 20)
            Me.prilazaUniqueData.StyleController = Me.LayoutControl1
            Me.prilazaUniqueData.TabIndex = 15
            '
            'edtIdParamProcess
            '
            Me.edtIdParamProcess.EditValue = ""
            Me.edtIdParamProcess.Location = New System.Drawing.Point(85, 93)
            Me.edtIdParamProcess.MenuManager = Me.RibbonControl
            Me.edtIdParamProcess.Name = "edtIdParamProcess"
            Me.edtIdParamProcess.Properties.MaxLength = 500
            Me.edtIdParamProcess.Size = New System.Drawing.Size(641, 20)
            Me.edtIdParamProcess.StyleController = Me.LayoutControl1
            Me.edtIdParamProcess.TabIndex = 14
            '
            'edtMinValue
            '
            Me.edtMinValue.Location = New System.Drawing.Point(85, 69)
            Me.edtMinValue.MenuManager = Me.RibbonControl
            Me.edtMinValue.Name = "edtMinValue"
            Me.edtMinValue.Properties.MaxLength = 50
            Me.edtMinValue.Size = New System.Drawing.Size(641, 20)
            Me.edtMinValue.StyleController = Me.LayoutControl1
            Me.edtMinValue.TabIndex = 13
            '
            'edtMaxValue
            '
            Me.edtMaxValue.Location = New System.Drawing.Point(85, 45)
            Me.edtMaxValue.MenuManager = Me.RibbonControl
            Me.edtMaxValue.Name = "edtMaxValue"
            Me.edtMaxValue.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.edtMaxValue.Properties.MaxLength = 50
            Me.edtMaxValue.Size = New System.Drawing.Size(641, 20)
            Me.edtMaxValue.StyleController = Me.LayoutControl1
            Me.edtMaxValue.TabIndex = 12
            '
            'chkallowSearch
            '
            Me.chkallowSearch.Location = New System.Drawing.Point(24, 186)
            Me.chkallowSearch.MenuManager = Me.RibbonControl
            Me.chkallowSearch.Name = "chkallowSearch"
            Me.chkallowSearch.Properties.Caption = "Acepta busquedas"
            Me.chkallowSearch.Size = New System.Drawing.Size(240, 20)
            Me.chkallowSearch.StyleController = Me.LayoutControl1
            Me.chkallowSearch.TabIndex = 11
            '
            'edtClassId
            '
            Me.edtClassId.Location = New System.Drawing.Point(329, 186)
            Me.edtClassId.Name = "edtClassId"
            Me.edtClassId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.edtClassId.Properties.NullText = "Ingrese una opción válida"
            Me.edtClassId.Size = New System.Drawing.Size(397, 20)
            Me.edtClassId.StyleController = Me.LayoutControl1
            Me.edtClassId.TabIndex = 10
            '
            'lkpTableName_1
            '
            Me.lkpTableName_1.Location = New System.Drawing.Point(425, 117)
            Me.lkpTableName_1.Name = "lkpTableName_1"
            Me.lkpTableName_1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, String.Empty, -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, SerializableAppearanceObject4, SerializableAppearanceObject5, SerializableAppearanceObject6, String.Empty, Nothing, SuperToolTip3, DevExpress.Utils.ToolTipAnchor.Default)})
            Me.lkpTableName_1.Properties.NullText = ""
            Me.lkpTableName_1.Size = New System.Drawing.Size(301, 20)
            Me.lkpTableName_1.StyleController = Me.LayoutControl1
            Me.lkpTableName_1.TabIndex = 9
            '
            'LayoutControlGroup1
            '
            Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
            Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.LayoutControlGroup1.GroupBordersVisible = False
            Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup19, Me.LayoutControlGroupOptions})
            Me.LayoutControlGroup1.Name = "Root"
            Me.LayoutControlGroup1.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControlGroup1.TextVisible = False
            '
            'LayoutControlGroup19
            '
            Me.LayoutControlGroup19.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem120, Me.LayoutControlItem113, Me.LayoutControlItem103, Me.LayoutControlItem114, Me.LayoutControlItem121})
            Me.LayoutControlGroup19.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlGroup19.Name = "LayoutControlGroup19"
            Me.LayoutControlGroup19.Size = New System.Drawing.Size(730, 141)
            Me.LayoutControlGroup19.Text = "CONFIGURACION DE PAGINAS"
            '
            'LayoutControlItem120
            '
            Me.LayoutControlItem120.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            Me.LayoutControlItem120.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
            Me.LayoutControlItem120.AppearanceItemCaption.Options.UseFont = True
            Me.LayoutControlItem120.AppearanceItemCaption.Options.UseForeColor = True
            Me.LayoutControlItem120.Control = Me.edtMaxValue
            Me.LayoutControlItem120.CustomizationFormText = "Tipo de Elemento BIM al que aplica el parámetro"
            Me.LayoutControlItem120.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem120.Name = "LayoutItemBIMClass"
            Me.LayoutControlItem120.Size = New System.Drawing.Size(706, 24)
            Me.LayoutControlItem120.Text = "Tipo de Elemento BIM al que aplica el parámetro"
            Me.LayoutControlItem120.TextSize = New System.Drawing.Size(58, 13)
            '
            'LayoutControlItem113
            '
            Me.LayoutControlItem113.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            Me.LayoutControlItem113.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
            Me.LayoutControlItem113.AppearanceItemCaption.Options.UseFont = True
            Me.LayoutControlItem113.AppearanceItemCaption.Options.UseForeColor = True
            Me.LayoutControlItem113.Control = Me.edtMinValue
            Me.LayoutControlItem113.CustomizationFormText = "Clase BIM"
            Me.LayoutControlItem113.Location = New System.Drawing.Point(0, 24)
            Me.LayoutControlItem113.Name = "LayoutItemBIMCategory"
            Me.LayoutControlItem113.Size = New System.Drawing.Size(706, 24)
            Me.LayoutControlItem113.Text = "Clase BIM"
            Me.LayoutControlItem113.TextSize = New System.Drawing.Size(58, 13)
            '
            'LayoutControlItem103
            '
            Me.LayoutControlItem103.Control = Me.edtIdParamProcess
            Me.LayoutControlItem103.CustomizationFormText = "Parámetro del Proceso"
            Me.LayoutControlItem103.Location = New System.Drawing.Point(0, 48)
            Me.LayoutControlItem103.Name = "LayoutControlItem103"
            Me.LayoutControlItem103.Size = New System.Drawing.Size(706, 24)
            Me.LayoutControlItem103.Text = "Parámetro del Proceso"
            Me.LayoutControlItem103.TextSize = New System.Drawing.Size(58, 13)
            '
            'LayoutControlItem114
            '
            Me.LayoutControlItem114.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.LayoutControlItem114.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
            Me.LayoutControlItem114.AppearanceItemCaption.Options.UseFont = True
            Me.LayoutControlItem114.AppearanceItemCaption.Options.UseForeColor = True
            Me.LayoutControlItem114.Control = Me.LookUpEdit1
            Me.LayoutControlItem114.CustomizationFormText = "Especialidad "
            Me.LayoutControlItem114.Location = New System.Drawing.Point(0, 72)
            Me.LayoutControlItem114.Name = "LayoutControlItem114"
            Me.LayoutControlItem114.Size = New System.Drawing.Size(340, 24)
            Me.LayoutControlItem114.Text = "Especialidad "
            Me.LayoutControlItem114.TextSize = New System.Drawing.Size(58, 13)
            '
            'LayoutControlItem121
            '
            Me.LayoutControlItem121.Control = Me.lkpTableName_1
            Me.LayoutControlItem121.CustomizationFormText = "Valor del Parámetro"
            Me.LayoutControlItem121.Location = New System.Drawing.Point(340, 72)
            Me.LayoutControlItem121.Name = "LayoutControlItem1211"
            Me.LayoutControlItem121.Size = New System.Drawing.Size(366, 24)
            Me.LayoutControlItem121.Text = "Valor del Parámetro"
            Me.LayoutControlItem121.TextSize = New System.Drawing.Size(58, 13)
            '
            'LayoutControlGroupOptions
            '
            Me.LayoutControlGroupOptions.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem116, Me.ItemForUniqueData, Me.ItemForRequired, Me.ItemForClassId, Me.ItemForNumOrden, Me.ItemForCTRL_IntegratorPages})
            Me.LayoutControlGroupOptions.Location = New System.Drawing.Point(0, 141)
            Me.LayoutControlGroupOptions.Name = "LayoutControlGroupOptions"
            Me.LayoutControlGroupOptions.Size = New System.Drawing.Size(730, 193)
            Me.LayoutControlGroupOptions.Text = "LayoutControlGroupOptions"
            '
            'LayoutControlItem116
            '
            Me.LayoutControlItem116.Control = Me.chkallowSearch
            Me.LayoutControlItem116.CustomizationFormText = "LayoutControlItem116"
            Me.LayoutControlItem116.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem116.Name = "LayoutControlItem116"
            Me.LayoutControlItem116.Size = New System.Drawing.Size(244, 24)
            Me.LayoutControlItem116.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem116.TextVisible = False
            '
            'ItemForUniqueData
            '
            Me.ItemForUniqueData.Control = Me.prilazaUniqueData
            Me.ItemForUniqueData.CustomizationFormText = "ItemForUniqueData"
            Me.ItemForUniqueData.Location = New System.Drawing.Point(0, 24)
            Me.ItemForUniqueData.Name = "ItemForUniqueData"
            Me.ItemForUniqueData.Size = New System.Drawing.Size(489, 24)
            Me.ItemForUniqueData.TextSize = New System.Drawing.Size(0, 0)
            Me.ItemForUniqueData.TextVisible = False
            '
            'ItemForRequired
            '
            Me.ItemForRequired.Control = Me.prilaza_Required
            Me.ItemForRequired.Location = New System.Drawing.Point(0, 48)
            Me.ItemForRequired.Name = "ItemForRequired"
            Me.ItemForRequired.Size = New System.Drawing.Size(706, 24)
            Me.ItemForRequired.TextSize = New System.Drawing.Size(0, 0)
            Me.ItemForRequired.TextVisible = False
            '
            'ItemForClassId
            '
            Me.ItemForClassId.Control = Me.edtClassId
            Me.ItemForClassId.CustomizationFormText = "ItemForClassId"
            Me.ItemForClassId.Location = New System.Drawing.Point(244, 0)
            Me.ItemForClassId.Name = "ItemForClassId"
            Me.ItemForClassId.Size = New System.Drawing.Size(462, 24)
            Me.ItemForClassId.Text = "ItemForClassId"
            Me.ItemForClassId.TextSize = New System.Drawing.Size(58, 13)
            '
            'ItemForNumOrden
            '
            Me.ItemForNumOrden.Control = Me.SpinParameterNumOrden
            Me.ItemForNumOrden.Location = New System.Drawing.Point(489, 24)
            Me.ItemForNumOrden.Name = "ItemForNumOrden"
            Me.ItemForNumOrden.Size = New System.Drawing.Size(217, 24)
            Me.ItemForNumOrden.Text = "ItemForNumOrden"
            Me.ItemForNumOrden.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
            Me.ItemForNumOrden.TextSize = New System.Drawing.Size(134, 13)
            Me.ItemForNumOrden.TextToControlDistance = 5
            '
            'SimpleLabelItem8
            '
            Me.SimpleLabelItem8.AllowHotTrack = False
            Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 243)
            Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
            Me.SimpleLabelItem8.Size = New System.Drawing.Size(127, 17)
            Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(123, 13)
            '
            'SimpleLabelItem14
            '
            Me.SimpleLabelItem14.AllowHotTrack = False
            Me.SimpleLabelItem14.Location = New System.Drawing.Point(0, 226)
            Me.SimpleLabelItem14.Name = "SimpleLabelItem14"
            Me.SimpleLabelItem14.Size = New System.Drawing.Size(127, 17)
            Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(123, 13)
            '
            'WizardControl
            '
            Me.WizardControl.Controls.Add(Me.WelcomeWizardPage1)
            Me.WizardControl.Controls.Add(Me.ParamExtended)
            Me.WizardControl.Controls.Add(Me.wizardFinish)
            Me.WizardControl.Controls.Add(Me.ConfigurarParametro)
            Me.WizardControl.Controls.Add(Me.ConfiguraSubset)
            Me.WizardControl.Controls.Add(Me.StepSetParamProcess)
            Me.WizardControl.Controls.Add(Me.StepSetParamCollection)
            Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.WizardControl.Name = "WizardControl"
            Me.WizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.ParamExtended, Me.ConfigurarParametro, Me.ConfiguraSubset, Me.StepSetParamProcess, Me.StepSetParamCollection, Me.wizardFinish})
            Me.WizardControl.Size = New System.Drawing.Size(782, 497)
            '
            'WelcomeWizardPage1
            '
            Me.WelcomeWizardPage1.IntroductionText = "Configurar Clases BIM y parámetros del proceso "
            Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
            Me.WelcomeWizardPage1.Size = New System.Drawing.Size(565, 365)
            '
            'ParamExtended
            '
            Me.ParamExtended.Controls.Add(Me.LayoutControl1)
            Me.ParamExtended.DescriptionText = "Configuracion extendida de parametros."
            Me.ParamExtended.Name = "ParamExtended"
            Me.ParamExtended.Size = New System.Drawing.Size(750, 354)
            Me.ParamExtended.Text = "Configuracion Extendida"
            '
            'wizardFinish
            '
            Me.wizardFinish.Name = "wizardFinish"
            Me.wizardFinish.Size = New System.Drawing.Size(565, 365)
            '
            'ConfigurarParametro
            '
            Me.ConfigurarParametro.Controls.Add(Me.LayoutControl4)
            Me.ConfigurarParametro.DescriptionText = "Establece la información básica del parámetro que se pretende configurar."
            Me.ConfigurarParametro.Name = "ConfigurarParametro"
            Me.ConfigurarParametro.Size = New System.Drawing.Size(750, 354)
            Me.ConfigurarParametro.Text = "Definición Parámetro del Proceso"
            '
            'LayoutControl4
            '
            Me.LayoutControl4.Controls.Add(Me.BtnAddIntegratorSubSet)
            Me.LayoutControl4.Controls.Add(Me.BtnDeleteIntegratorSubSet)
            Me.LayoutControl4.Controls.Add(Me.BtnEditIntegratorSubSet)
            Me.LayoutControl4.Controls.Add(Me.CTRL_IntegratorSubset1)
            Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl4.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl4.Name = "LayoutControl4"
            Me.LayoutControl4.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl4.Root = Me.LayoutControlGroup4
            Me.LayoutControl4.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControl4.TabIndex = 1
            Me.LayoutControl4.Text = "LayoutControl4"
            '
            'BtnAddIntegratorSubSet
            '
            Me.BtnAddIntegratorSubSet.ImageOptions.Image = CType(resources.GetObject("BtnAddIntegratorSubSet.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnAddIntegratorSubSet.Location = New System.Drawing.Point(102, 2)
            Me.BtnAddIntegratorSubSet.Name = "BtnAddIntegratorSubSet"
            Me.BtnAddIntegratorSubSet.Size = New System.Drawing.Size(96, 22)
            Me.BtnAddIntegratorSubSet.StyleController = Me.LayoutControl4
            Me.BtnAddIntegratorSubSet.TabIndex = 8
            Me.BtnAddIntegratorSubSet.Text = "Adicionar"
            '
            'BtnDeleteIntegratorSubSet
            '
            Me.BtnDeleteIntegratorSubSet.ImageOptions.Image = CType(resources.GetObject("BtnDeleteIntegratorSubSet.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnDeleteIntegratorSubSet.Location = New System.Drawing.Point(202, 2)
            Me.BtnDeleteIntegratorSubSet.Name = "BtnDeleteIntegratorSubSet"
            Me.BtnDeleteIntegratorSubSet.Size = New System.Drawing.Size(96, 22)
            Me.BtnDeleteIntegratorSubSet.StyleController = Me.LayoutControl4
            Me.BtnDeleteIntegratorSubSet.TabIndex = 7
            Me.BtnDeleteIntegratorSubSet.Text = "Eliminar"
            '
            'BtnEditIntegratorSubSet
            '
            Me.BtnEditIntegratorSubSet.ImageOptions.Image = CType(resources.GetObject("BtnEditIntegratorSubSet.ImageOptions.Image"), System.Drawing.Image)
            Me.BtnEditIntegratorSubSet.Location = New System.Drawing.Point(2, 2)
            Me.BtnEditIntegratorSubSet.Name = "BtnEditIntegratorSubSet"
            Me.BtnEditIntegratorSubSet.Size = New System.Drawing.Size(96, 22)
            Me.BtnEditIntegratorSubSet.StyleController = Me.LayoutControl4
            Me.BtnEditIntegratorSubSet.TabIndex = 6
            Me.BtnEditIntegratorSubSet.Text = "Editar"
            '
            'CTRL_IntegratorSubset1
            '
            Me.CTRL_IntegratorSubset1.IntegratorConfigInfo = Nothing
            Me.CTRL_IntegratorSubset1.IntegratorSubsetInfo = Nothing
            Me.CTRL_IntegratorSubset1.Location = New System.Drawing.Point(2, 28)
            Me.CTRL_IntegratorSubset1.Name = "CTRL_IntegratorSubset1"
            Me.CTRL_IntegratorSubset1.Size = New System.Drawing.Size(746, 324)
            Me.CTRL_IntegratorSubset1.TabIndex = 0
            '
            'LayoutControlGroup4
            '
            Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.LayoutControlGroup4.GroupBordersVisible = False
            Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem40, Me.LayoutControlItem51, Me.LayoutControlItem52, Me.LayoutControlItem53, Me.EmptySpaceItem1})
            Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
            Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
            Me.LayoutControlGroup4.Size = New System.Drawing.Size(750, 354)
            Me.LayoutControlGroup4.TextVisible = False
            '
            'LayoutControlItem40
            '
            Me.LayoutControlItem40.Control = Me.CTRL_IntegratorSubset1
            Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 26)
            Me.LayoutControlItem40.Name = "LayoutControlItem40"
            Me.LayoutControlItem40.Size = New System.Drawing.Size(750, 328)
            Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem40.TextVisible = False
            '
            'LayoutControlItem51
            '
            Me.LayoutControlItem51.Control = Me.BtnEditIntegratorSubSet
            Me.LayoutControlItem51.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem51.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem51.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem51.Name = "LayoutControlItem51"
            Me.LayoutControlItem51.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem51.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem51.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem51.TextVisible = False
            '
            'LayoutControlItem52
            '
            Me.LayoutControlItem52.Control = Me.BtnAddIntegratorSubSet
            Me.LayoutControlItem52.Location = New System.Drawing.Point(100, 0)
            Me.LayoutControlItem52.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem52.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem52.Name = "LayoutControlItem52"
            Me.LayoutControlItem52.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem52.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem52.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem52.TextVisible = False
            '
            'LayoutControlItem53
            '
            Me.LayoutControlItem53.Control = Me.BtnDeleteIntegratorSubSet
            Me.LayoutControlItem53.Location = New System.Drawing.Point(200, 0)
            Me.LayoutControlItem53.MaxSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem53.MinSize = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem53.Name = "LayoutControlItem53"
            Me.LayoutControlItem53.Size = New System.Drawing.Size(100, 26)
            Me.LayoutControlItem53.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
            Me.LayoutControlItem53.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem53.TextVisible = False
            '
            'EmptySpaceItem1
            '
            Me.EmptySpaceItem1.AllowHotTrack = False
            Me.EmptySpaceItem1.Location = New System.Drawing.Point(300, 0)
            Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
            Me.EmptySpaceItem1.Size = New System.Drawing.Size(450, 26)
            Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
            '
            'ConfiguraSubset
            '
            Me.ConfiguraSubset.Controls.Add(Me.LayoutControl6)
            Me.ConfiguraSubset.DescriptionText = "Definir la ubicación de los objetos al interior del Integrador."
            Me.ConfiguraSubset.Name = "ConfiguraSubset"
            Me.ConfiguraSubset.Size = New System.Drawing.Size(750, 354)
            Me.ConfiguraSubset.Text = "Subconjuntos Integrador (Opcional)"
            '
            'StepSetParamProcess
            '
            Me.StepSetParamProcess.Controls.Add(Me.LayoutControl7)
            Me.StepSetParamProcess.DescriptionText = "Vinculación del parámetro del Proceso con los elementos del Integrador y su confi" &
    "guración con los atributos de la ficha de identificación."
            Me.StepSetParamProcess.Name = "StepSetParamProcess"
            Me.StepSetParamProcess.Size = New System.Drawing.Size(750, 354)
            Me.StepSetParamProcess.Text = "Vincular a Contenedor (Obligatorio)"
            '
            'StepSetParamCollection
            '
            Me.StepSetParamCollection.Name = "StepSetParamCollection"
            Me.StepSetParamCollection.Size = New System.Drawing.Size(750, 354)
            Me.StepSetParamCollection.Text = "Configurar por Objeto Integrador (Opcional)"
            Me.StepSetParamCollection.Visible = False
            '
            'prilazaParamIntegrator
            '
            Me.prilazaParamIntegrator.Location = New System.Drawing.Point(24, 258)
            Me.prilazaParamIntegrator.MenuManager = Me.RibbonControl
            Me.prilazaParamIntegrator.Name = "prilazaParamIntegrator"
            Me.prilazaParamIntegrator.Properties.Caption = "Usado al Integrar la Información"
            Me.prilazaParamIntegrator.Size = New System.Drawing.Size(702, 20)
            Me.prilazaParamIntegrator.StyleController = Me.LayoutControl1
            Me.prilazaParamIntegrator.TabIndex = 40
            '
            'ItemForCTRL_IntegratorPages
            '
            Me.ItemForCTRL_IntegratorPages.Control = Me.prilazaParamIntegrator
            Me.ItemForCTRL_IntegratorPages.Location = New System.Drawing.Point(0, 72)
            Me.ItemForCTRL_IntegratorPages.Name = "ItemForCTRL_IntegratorPages"
            Me.ItemForCTRL_IntegratorPages.Size = New System.Drawing.Size(706, 76)
            Me.ItemForCTRL_IntegratorPages.TextSize = New System.Drawing.Size(0, 0)
            Me.ItemForCTRL_IntegratorPages.TextVisible = False
            '
            'xEBC870020
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.IconOptions.Icon = CType(resources.GetObject("xEBC870020.IconOptions.Icon"), System.Drawing.Icon)
            Me.Name = "xEBC870020"
            Me.Text = "Definiciones Avanzadas del Parámetro"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControl7, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl7.ResumeLayout(False)
            CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem63, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem64, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem74, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem67, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SimpleLabelItem23, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SimpleLabelItem24, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl1.ResumeLayout(False)
            CType(Me.SpinParameterNumOrden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl6.ResumeLayout(False)
            CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.prilaza_Required.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.prilazaUniqueData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.edtIdParamProcess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.edtMinValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.edtMaxValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.chkallowSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.edtClassId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.lkpTableName_1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup19, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem120, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem113, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem103, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem114, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem121, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroupOptions, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem116, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ItemForUniqueData, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ItemForRequired, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ItemForClassId, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ItemForNumOrden, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardControl.ResumeLayout(False)
            Me.ParamExtended.ResumeLayout(False)
            Me.ConfigurarParametro.ResumeLayout(False)
            CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl4.ResumeLayout(False)
            CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ConfiguraSubset.ResumeLayout(False)
            Me.StepSetParamProcess.ResumeLayout(False)
            CType(Me.prilazaParamIntegrator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ItemForCTRL_IntegratorPages, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

#End Region

    ''' <summary>
    ''' Fills the StepSetParamProcess wizard page. Its root group lays the three buttons in one
    ''' 26-pixel row above CTRL_Processes1.
    ''' </summary>
    Friend WithEvents LayoutControl7 As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Starts with ProcessInfo set to Nothing and its general-info group hidden. It takes the 746
    ''' by 324 area under the button row.
    ''' </summary>
    Friend WithEvents CTRL_Processes1 As CTRL_Processes
    ''' <summary>
    ''' Shows the caption Editar in the leftmost slot of the row, at x 2.
    ''' </summary>
    Friend WithEvents BtnAddParamterProcessDefinition As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Shows the caption Adicionar in the middle slot, at x 102.
    ''' </summary>
    Friend WithEvents BtnRemoveParamClassProcessDefinition As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Shows the caption Eliminar in the third slot, at x 202.
    ''' </summary>
    Friend WithEvents BtnEditParamClassProcessDefinition As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem63 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem64 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem74 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem67 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem23 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem24 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' Accepts whole numbers only (IsFloatValue is False and the mask is N00), up to a maximum of
    ''' 1440, and starts at 0. Its tooltip object, SuperToolTip3, is also attached to the glyph
    ''' button of lkpTableName_1, so a change to that text shows in both places.
    ''' </summary>
    Friend WithEvents SpinParameterNumOrden As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' Fills the ConfiguraSubset page. The Editar, Adicionar and Eliminar buttons run left to right
    ''' above CTRL_IntegratorPages1, and an empty item pads the row out to 750 pixels.
    ''' </summary>
    Friend WithEvents LayoutControl6 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents BtnAddParamterIntegrator As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnRemoveParamClassIntegrator As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnEditParamClassIntegrator As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Starts with IntegratorConfigInfo set to Nothing.
    ''' </summary>
    Friend WithEvents CTRL_IntegratorPages1 As CTRL_IntegratorPages
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem56 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilaza_Required As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaUniqueData As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Holds at most 500 characters and starts as an empty string. Its layout item is captioned
    ''' Parámetro del Proceso.
    ''' </summary>
    Friend WithEvents edtIdParamProcess As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Limits input to 50 characters. Its layout item is captioned Clase BIM in bold red.
    ''' </summary>
    Friend WithEvents edtMinValue As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Forces upper case and limits input to 50 characters. Its layout item carries the bold red
    ''' caption about the BIM element type.
    ''' </summary>
    Friend WithEvents edtMaxValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkallowSearch As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Shows "Ingrese una opción válida" while no value is chosen.
    ''' </summary>
    Friend WithEvents edtClassId As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' Shows nothing while empty. Beside the drop-down it carries a glyph button whose tooltip is
    ''' SuperToolTip3.
    ''' </summary>
    Friend WithEvents lkpTableName_1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup19 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem120 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem113 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem103 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem114 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem121 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroupOptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem116 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForUniqueData As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForRequired As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForClassId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForNumOrden As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' Pages run in this order: Welcome, ParamExtended, ConfigurarParametro, ConfiguraSubset,
    ''' StepSetParamProcess, StepSetParamCollection, wizardFinish. The order of the Pages collection
    ''' sets navigation, not the order in which controls are added.
    ''' </summary>
    Friend WithEvents WizardControl As DevExpress.XtraWizard.WizardControl
    ''' <summary>
    ''' Hosts LayoutControl1, which holds the parameter fields and the option check boxes.
    ''' </summary>
    Friend WithEvents ParamExtended As DevExpress.XtraWizard.WizardPage
    Friend WithEvents wizardFinish As DevExpress.XtraWizard.CompletionWizardPage
    ''' <summary>
    ''' Hosts LayoutControl4, the subset list with its Editar, Adicionar and Eliminar buttons.
    ''' </summary>
    Friend WithEvents ConfigurarParametro As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents BtnAddIntegratorSubSet As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnEditIntegratorSubSet As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnDeleteIntegratorSubSet As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Starts with both IntegratorConfigInfo and IntegratorSubsetInfo set to Nothing.
    ''' </summary>
    Friend WithEvents CTRL_IntegratorSubset1 As CTRL_IntegratorSubset
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem53 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConfiguraSubset As DevExpress.XtraWizard.WizardPage
    Friend WithEvents StepSetParamProcess As DevExpress.XtraWizard.WizardPage
    ''' <summary>
    ''' Holds no controls and has Visible set to False.
    ''' </summary>
    Friend WithEvents StepSetParamCollection As DevExpress.XtraWizard.WizardPage
    ''' <summary>
    ''' Captioned "Usado al Integrar la Información". ItemForCTRL_IntegratorPages places this check
    ''' box, not CTRL_IntegratorPages1.
    ''' </summary>
    Friend WithEvents prilazaParamIntegrator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CodeEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ViewLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ScheduleLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ConfigValueEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfigValueEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfigValueEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfigValueEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AutoSummaryCheckEdit As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Lays out prilazaParamIntegrator across the options group at y 72, with a height of 76.
    ''' </summary>
    Friend WithEvents ItemForCTRL_IntegratorPages As DevExpress.XtraLayout.LayoutControlItem
    End Class
End Namespace
