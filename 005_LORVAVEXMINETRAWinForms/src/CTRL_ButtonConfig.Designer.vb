Partial Class CTRL_ButtonConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.textBoxBuscaFracciones = New DevExpress.XtraEditors.TextEdit()
        Me.ddlserchDocs = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ddlProgramName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.textBoxBuscaFracciones.Name = "textBoxBuscaFracciones"
        Me.ddlserchDocs.Name = "ddlserchDocs"
        Me.ddlProgramName.Name = "ddlProgramName"
        Dim ToolTipTitleItem3 As DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_ButtonConfig))
        ToolTipTitleItem3 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem4 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem5 = New DevExpress.Utils.ToolTipTitleItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ConfiguracionGeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.cbLoadAs = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.cbStartNewColumn = New DevExpress.XtraEditors.CheckEdit()
        Me.cbIsInsertionColumn = New DevExpress.XtraEditors.CheckEdit()
        Me.btnImagePath = New DevExpress.XtraEditors.ButtonEdit()
        Me.cbVariableType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtKeyDescription = New DevExpress.XtraEditors.TextEdit()
        Me.btnVariableAlias = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtUIButtonID = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnNavigationAction = New DevExpress.XtraEditors.SpinEdit()
        Me.cbNavigationForms = New DevExpress.XtraEditors.TextEdit()
        Me.txtCustomID = New DevExpress.XtraEditors.ButtonEdit()
        Me.cbButtonShapes = New DevExpress.XtraEditors.TextEdit()
        Me.txtCaption = New DevExpress.XtraEditors.ButtonEdit()
        Me.cbItemStyle = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtLegend = New DevExpress.XtraEditors.TextEdit()
        Me.cbObjectValue = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtFilterColumn = New DevExpress.XtraEditors.TextEdit()
        Me.ButtonConfigGeneralDataGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ConfiguracionGeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tbObjectValue = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbKeyDescription = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbNavigationModule = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbButtonStyle = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbLoadAs = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConfiguracionEspecificaTabbedGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tlpConfiguracionEspecifica = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbItemStyle = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbCaptionText = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbButtonShapes = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbUIButtonID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbVariableAlias = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbImage = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbCaption = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbIsFilterColumn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbIsInsertionColumn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tlpFalseGridColumns = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tlpTrueGridColumns = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbStartsNewColumn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barra = New DevExpress.XtraEditors.TextEdit()
        Me.tbTag = New DevExpress.XtraLayout.LayoutControlItem()
        ' The names the code gives the designer's editors and items (CTRL_ButtonConfig.vb and .ButtonData.vb name them apart).
        Me.MainLayoutControl = Me.ConfiguracionGeneralLayoutControl
        Me.LayoutControlItemProgramName = Me.tbObjectValue
        Me.cmbProgramName = Me.cbObjectValue
        Me.txtProgramSection = Me.cbVariableType
        Me.txtIdConfiguracion = Me.txtKeyDescription
        Me.ddl_Category = Me.LayoutLookUpEdit
        Me.txtButtonType = Me.LayoutLookUpEdit
        Me.Q = Me.cbLoadAs
        Me.txtCode = Me.Barra
        Me.txtPrompt = Me.txtFilterColumn
        Me.txtDescripcion = Me.txtLegend
        Me.ButtonTypeComboBoxEdit = Me.cbItemStyle
        Me.cmbProcessType = Me.cbItemStyle
        Me.ParametersLayoutControlItem = Me.tbCaptionText
        Me.ParametersTextEdit = Me.txtCaption
        Me.txtMinetraParameters = Me.txtCaption
        Me.ElementOptionLayoutControlItem = Me.tbImage
        Me.ElementOptionEdit = Me.cbNavigationForms
        Me.txtOptionTypeId = Me.cbNavigationForms
        Me.OptionLayoutControlItem = Me.tbButtonShapes
        Me.OptionEdit = Me.cbButtonShapes
        Me.txtStoredProcedure = Me.cbButtonShapes
        Me.ElementLayoutControlItem = Me.tbUIButtonID
        Me.ElementTextEdit = Me.txtUIButtonID
        Me.txtMinetraOptionType = Me.txtUIButtonID
        Me.ExePathLayoutControlItem = Me.tbVariableAlias
        Me.ExePathTextEdit = Me.btnVariableAlias
        Me.txtExeFullPath = Me.btnVariableAlias
        Me.IconPathTextEdit = Me.btnImagePath
        Me.txtIconPath = Me.btnImagePath
        Me.txtEnabled = Me.cbIsInsertionColumn
        Me.prilazaUpdateAfterExecution = Me.cbStartNewColumn
        Me.txtOrden = Me.btnNavigationAction
        Me.ArgumentsLayoutControlItem = Me.tbCaption
        Me.ArgumentsEdit = Me.txtCustomID
        Me.txtExeParameters = Me.txtCustomID
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfiguracionGeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfiguracionGeneralLayoutControl.SuspendLayout()
        CType(Me.LayoutLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStartNewColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbIsInsertionColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnImagePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbVariableType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeyDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnVariableAlias.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUIButtonID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNavigationAction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbNavigationForms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbButtonShapes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbItemStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbObjectValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonConfigGeneralDataGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfiguracionGeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbObjectValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbKeyDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbNavigationModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbButtonStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLoadAs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfiguracionEspecificaTabbedGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlpConfiguracionEspecifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbItemStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCaptionText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbButtonShapes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUIButtonID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbVariableAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbIsFilterColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbIsInsertionColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlpFalseGridColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlpTrueGridColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbStartsNewColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "ConfiguracionGeneralLayoutControlGroup"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "ConfiguracionGeneralLayoutControlGroup"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 408)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ConfiguracionGeneralLayoutControl
        '
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.Barra)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbLoadAs)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.LayoutLookUpEdit)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbStartNewColumn)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbIsInsertionColumn)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.btnImagePath)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbVariableType)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtKeyDescription)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.btnVariableAlias)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtUIButtonID)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.btnNavigationAction)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbNavigationForms)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtCustomID)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbButtonShapes)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtCaption)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbItemStyle)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtLegend)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.cbObjectValue)
        Me.ConfiguracionGeneralLayoutControl.Controls.Add(Me.txtFilterColumn)
        Me.ConfiguracionGeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfiguracionGeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ConfiguracionGeneralLayoutControl.Name = "ConfiguracionGeneralLayoutControl"
        Me.ConfiguracionGeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ConfiguracionGeneralLayoutControl.Root = Me.ButtonConfigGeneralDataGroup
        Me.ConfiguracionGeneralLayoutControl.Size = New System.Drawing.Size(384, 476)
        Me.ConfiguracionGeneralLayoutControl.TabIndex = 0
        Me.ConfiguracionGeneralLayoutControl.Text = "ConfiguracionGeneralLayoutControl"
        '
        'cbLoadAs
        '
        Me.cbLoadAs.ImageOptions.Image = CType(resources.GetObject("cbLoadAs.Image"), System.Drawing.Image)
        Me.cbLoadAs.Location = New System.Drawing.Point(321, 117)
        Me.cbLoadAs.Name = "cbLoadAs"
        Me.cbLoadAs.Size = New System.Drawing.Size(22, 22)
        Me.cbLoadAs.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbLoadAs.TabIndex = 23
        '
        'LayoutLookUpEdit
        '
        Me.LayoutLookUpEdit.Location = New System.Drawing.Point(167, 117)
        Me.LayoutLookUpEdit.Name = "LayoutLookUpEdit"
        Me.LayoutLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LayoutLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDCO_ID", "CDCO_ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDCO_CODIGO", "CDCO_CODIGO"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DES_TMP1", "DES_TMP1")})
        Me.LayoutLookUpEdit.Size = New System.Drawing.Size(150, 20)
        Me.LayoutLookUpEdit.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.LayoutLookUpEdit.TabIndex = 22
        '
        'cbStartNewColumn
        '
        Me.cbStartNewColumn.Location = New System.Drawing.Point(24, 462)
        Me.cbStartNewColumn.Name = "cbStartNewColumn"
        Me.cbStartNewColumn.Properties.Caption = "Nueva columna"
        Me.cbStartNewColumn.Size = New System.Drawing.Size(319, 20)
        Me.cbStartNewColumn.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbStartNewColumn.TabIndex = 21
        '
        'cbIsInsertionColumn
        '
        Me.cbIsInsertionColumn.Location = New System.Drawing.Point(24, 438)
        Me.cbIsInsertionColumn.Name = "cbIsInsertionColumn"
        Me.cbIsInsertionColumn.Properties.Caption = "Permite insertar"
        Me.cbIsInsertionColumn.Size = New System.Drawing.Size(319, 20)
        Me.cbIsInsertionColumn.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbIsInsertionColumn.TabIndex = 20
        '
        'btnImagePath
        '
        Me.btnImagePath.Location = New System.Drawing.Point(167, 414)
        Me.btnImagePath.Name = "btnImagePath"
        Me.btnImagePath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnImagePath.Size = New System.Drawing.Size(176, 20)
        Me.btnImagePath.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.btnImagePath.TabIndex = 19
        '
        'cbVariableType
        '
        Me.cbVariableType.EditValue = "General"
        Me.cbVariableType.Location = New System.Drawing.Point(167, 69)
        Me.cbVariableType.Name = "cbVariableType"
        Me.cbVariableType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbVariableType.Size = New System.Drawing.Size(176, 20)
        Me.cbVariableType.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbVariableType.TabIndex = 18
        '
        'txtKeyDescription
        '
        Me.txtKeyDescription.Enabled = False
        Me.txtKeyDescription.Location = New System.Drawing.Point(167, 93)
        Me.txtKeyDescription.Name = "txtKeyDescription"
        Me.txtKeyDescription.Size = New System.Drawing.Size(176, 20)
        Me.txtKeyDescription.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtKeyDescription.TabIndex = 17
        '
        'btnVariableAlias
        '
        Me.btnVariableAlias.Location = New System.Drawing.Point(167, 390)
        Me.btnVariableAlias.Name = "btnVariableAlias"
        Me.btnVariableAlias.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnVariableAlias.Size = New System.Drawing.Size(176, 20)
        Me.btnVariableAlias.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.btnVariableAlias.TabIndex = 16
        '
        'txtUIButtonID
        '
        Me.txtUIButtonID.Location = New System.Drawing.Point(167, 366)
        Me.txtUIButtonID.Name = "txtUIButtonID"
        Me.txtUIButtonID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtUIButtonID.Size = New System.Drawing.Size(176, 20)
        Me.txtUIButtonID.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtUIButtonID.TabIndex = 15
        '
        'btnNavigationAction
        '
        Me.btnNavigationAction.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.btnNavigationAction.Location = New System.Drawing.Point(167, 496)
        Me.btnNavigationAction.Name = "btnNavigationAction"
        Me.btnNavigationAction.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnNavigationAction.Properties.Mask.EditMask = "N0"
        Me.btnNavigationAction.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.btnNavigationAction.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNavigationAction.Size = New System.Drawing.Size(176, 20)
        Me.btnNavigationAction.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.btnNavigationAction.TabIndex = 14
        '
        'cbNavigationForms
        '
        Me.cbNavigationForms.Location = New System.Drawing.Point(167, 318)
        Me.cbNavigationForms.Name = "cbNavigationForms"
        Me.cbNavigationForms.Properties.MaxLength = 100
        Me.cbNavigationForms.Size = New System.Drawing.Size(176, 20)
        Me.cbNavigationForms.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbNavigationForms.TabIndex = 13
        '
        'txtCustomID
        '
        Me.txtCustomID.Location = New System.Drawing.Point(167, 520)
        Me.txtCustomID.Name = "txtCustomID"
        Me.txtCustomID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtCustomID.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomID.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtCustomID.TabIndex = 12
        '
        'cbButtonShapes
        '
        Me.cbButtonShapes.Location = New System.Drawing.Point(167, 342)
        Me.cbButtonShapes.Name = "cbButtonShapes"
        Me.cbButtonShapes.Properties.MaxLength = 50
        Me.cbButtonShapes.Size = New System.Drawing.Size(176, 20)
        Me.cbButtonShapes.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbButtonShapes.TabIndex = 11
        '
        'txtCaption
        '
        Me.txtCaption.Location = New System.Drawing.Point(167, 294)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtCaption.Size = New System.Drawing.Size(176, 20)
        Me.txtCaption.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtCaption.TabIndex = 10
        '
        'cbItemStyle
        '
        Me.cbItemStyle.Location = New System.Drawing.Point(167, 270)
        Me.cbItemStyle.Name = "cbItemStyle"
        Me.cbItemStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbItemStyle.Size = New System.Drawing.Size(176, 20)
        Me.cbItemStyle.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbItemStyle.TabIndex = 7
        '
        'txtLegend
        '
        Me.txtLegend.Location = New System.Drawing.Point(167, 236)
        Me.txtLegend.Name = "txtLegend"
        Me.txtLegend.Properties.MaxLength = 100
        Me.txtLegend.Size = New System.Drawing.Size(176, 20)
        Me.txtLegend.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtLegend.TabIndex = 6
        '
        'cbObjectValue
        '
        Me.cbObjectValue.EditValue = "Botón"
        Me.cbObjectValue.Location = New System.Drawing.Point(167, 45)
        Me.cbObjectValue.Name = "cbObjectValue"
        Me.cbObjectValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbObjectValue.Size = New System.Drawing.Size(176, 20)
        Me.cbObjectValue.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.cbObjectValue.TabIndex = 5
        '
        'txtFilterColumn
        '
        Me.txtFilterColumn.Location = New System.Drawing.Point(167, 212)
        Me.txtFilterColumn.Name = "txtFilterColumn"
        Me.txtFilterColumn.Properties.MaxLength = 50
        Me.txtFilterColumn.Size = New System.Drawing.Size(176, 20)
        Me.txtFilterColumn.StyleController = Me.ConfiguracionGeneralLayoutControl
        Me.txtFilterColumn.TabIndex = 4
        '
        'ButtonConfigGeneralDataGroup
        '
        Me.ButtonConfigGeneralDataGroup.CustomizationFormText = "EnmascaradoData"
        Me.ButtonConfigGeneralDataGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.ButtonConfigGeneralDataGroup.GroupBordersVisible = False
        Me.ButtonConfigGeneralDataGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ConfiguracionGeneralLayoutControlGroup, Me.ConfiguracionEspecificaTabbedGroup})
        Me.ButtonConfigGeneralDataGroup.Name = "EnmascaradoData"
        Me.ButtonConfigGeneralDataGroup.Size = New System.Drawing.Size(367, 564)
        Me.ButtonConfigGeneralDataGroup.TextVisible = False
        '
        'ConfiguracionGeneralLayoutControlGroup
        '
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Options.UseFont = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Options.UseForeColor = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Options.UseFont = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Options.UseForeColor = True
        Me.ConfiguracionGeneralLayoutControlGroup.CustomizationFormText = "Identificadores"
        Me.ConfiguracionGeneralLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tbObjectValue, Me.tbKeyDescription, Me.tbNavigationModule, Me.tbButtonStyle, Me.tbLoadAs})
        Me.ConfiguracionGeneralLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ConfiguracionGeneralLayoutControlGroup.Name = "tbCustomID"
        Me.ConfiguracionGeneralLayoutControlGroup.Size = New System.Drawing.Size(347, 143)
        Me.ConfiguracionGeneralLayoutControlGroup.Text = "Identificadores"
        Me.ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tbObjectValue
        '
        Me.tbObjectValue.Control = Me.cbObjectValue
        Me.tbObjectValue.CustomizationFormText = "Agrupar datos"
        Me.tbObjectValue.Location = New System.Drawing.Point(0, 0)
        Me.tbObjectValue.Name = "tbObjectValue"
        Me.tbObjectValue.Size = New System.Drawing.Size(323, 24)
        Me.tbObjectValue.Text = "Tipo de Objeto:"
        Me.tbObjectValue.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbKeyDescription
        '
        Me.tbKeyDescription.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.tbKeyDescription.AppearanceItemCaption.Options.UseForeColor = True
        Me.tbKeyDescription.Control = Me.txtKeyDescription
        Me.tbKeyDescription.CustomizationFormText = "Descripcion"
        Me.tbKeyDescription.Location = New System.Drawing.Point(0, 48)
        Me.tbKeyDescription.Name = "tbKeyDescription"
        Me.tbKeyDescription.Size = New System.Drawing.Size(323, 24)
        Me.tbKeyDescription.Text = "Descripción:"
        Me.tbKeyDescription.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbNavigationModule
        '
        Me.tbNavigationModule.Control = Me.cbVariableType
        Me.tbNavigationModule.CustomizationFormText = "ID Personalizado"
        Me.tbNavigationModule.Location = New System.Drawing.Point(0, 24)
        Me.tbNavigationModule.Name = "tbNavigationModule"
        Me.tbNavigationModule.Size = New System.Drawing.Size(323, 24)
        Me.tbNavigationModule.Text = "ID Personalizado"
        Me.tbNavigationModule.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbButtonStyle
        '
        Me.tbButtonStyle.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.tbButtonStyle.AppearanceItemCaption.Options.UseForeColor = True
        Me.tbButtonStyle.Control = Me.LayoutLookUpEdit
        Me.tbButtonStyle.Location = New System.Drawing.Point(0, 72)
        Me.tbButtonStyle.Name = "tbButtonStyle"
        Me.tbButtonStyle.Size = New System.Drawing.Size(297, 26)
        Me.tbButtonStyle.Text = "Selector de componente:"
        Me.tbButtonStyle.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbLoadAs
        '
        Me.tbLoadAs.Control = Me.cbLoadAs
        Me.tbLoadAs.Location = New System.Drawing.Point(297, 72)
        Me.tbLoadAs.MaxSize = New System.Drawing.Size(26, 26)
        Me.tbLoadAs.MinSize = New System.Drawing.Size(26, 26)
        Me.tbLoadAs.Name = "EmptySpaceItem7"
        Me.tbLoadAs.Size = New System.Drawing.Size(26, 26)
        Me.tbLoadAs.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.tbLoadAs.TextSize = New System.Drawing.Size(0, 0)
        Me.tbLoadAs.TextVisible = False
        '
        'ConfiguracionEspecificaTabbedGroup
        '
        Me.ConfiguracionEspecificaTabbedGroup.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfiguracionEspecificaTabbedGroup.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.ConfiguracionEspecificaTabbedGroup.AppearanceGroup.Options.UseFont = True
        Me.ConfiguracionEspecificaTabbedGroup.AppearanceGroup.Options.UseForeColor = True
        Me.ConfiguracionEspecificaTabbedGroup.CustomizationFormText = "Configuracion Especifica"
        Me.ConfiguracionEspecificaTabbedGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tlpConfiguracionEspecifica, Me.tbItemStyle, Me.tbCaptionText, Me.tbButtonShapes, Me.tbUIButtonID, Me.tbVariableAlias, Me.tbImage, Me.tbCaption, Me.tbIsFilterColumn, Me.tbIsInsertionColumn, Me.EmptySpaceItem, Me.EmptySpaceItem1, Me.tlpFalseGridColumns, Me.tlpTrueGridColumns, Me.tbStartsNewColumn, Me.tbTag})
        Me.ConfiguracionEspecificaTabbedGroup.Location = New System.Drawing.Point(0, 143)
        Me.ConfiguracionEspecificaTabbedGroup.Name = "ConfiguracionEspecificaTabbedGroup"
        Me.ConfiguracionEspecificaTabbedGroup.Size = New System.Drawing.Size(347, 401)
        Me.ConfiguracionEspecificaTabbedGroup.Text = "Configuracion Especifica"
        '
        'tlpConfiguracionEspecifica
        '
        Me.tlpConfiguracionEspecifica.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.tlpConfiguracionEspecifica.AppearanceItemCaption.Options.UseForeColor = True
        Me.tlpConfiguracionEspecifica.Control = Me.txtLegend
        Me.tlpConfiguracionEspecifica.CustomizationFormText = "Leyenda:"
        Me.tlpConfiguracionEspecifica.Location = New System.Drawing.Point(0, 48)
        Me.tlpConfiguracionEspecifica.Name = "tlpConfiguracionEspecifica"
        Me.tlpConfiguracionEspecifica.Size = New System.Drawing.Size(323, 24)
        Me.tlpConfiguracionEspecifica.Text = "Leyenda:"
        Me.tlpConfiguracionEspecifica.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbItemStyle
        '
        Me.tbItemStyle.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbItemStyle.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.tbItemStyle.AppearanceItemCaption.Options.UseFont = True
        Me.tbItemStyle.AppearanceItemCaption.Options.UseForeColor = True
        Me.tbItemStyle.Control = Me.cbItemStyle
        Me.tbItemStyle.CustomizationFormText = "Estilo:"
        Me.tbItemStyle.Location = New System.Drawing.Point(0, 82)
        Me.tbItemStyle.Name = "tbItemStyle"
        Me.tbItemStyle.Size = New System.Drawing.Size(323, 24)
        Me.tbItemStyle.Text = "Estilo:"
        Me.tbItemStyle.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbCaptionText
        '
        Me.tbCaptionText.Control = Me.txtCaption
        Me.tbCaptionText.CustomizationFormText = "Texto"
        Me.tbCaptionText.Location = New System.Drawing.Point(0, 106)
        Me.tbCaptionText.Name = "tbCaptionText"
        Me.tbCaptionText.Size = New System.Drawing.Size(323, 24)
        Me.tbCaptionText.Text = "Texto:"
        Me.tbCaptionText.TextSize = New System.Drawing.Size(140, 13)
        Me.tbCaptionText.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tbButtonShapes
        '
        Me.tbButtonShapes.Control = Me.cbButtonShapes
        Me.tbButtonShapes.CustomizationFormText = "Forma del botón:"
        Me.tbButtonShapes.Location = New System.Drawing.Point(0, 154)
        Me.tbButtonShapes.Name = "tbButtonShapes"
        Me.tbButtonShapes.Size = New System.Drawing.Size(323, 24)
        Me.tbButtonShapes.Text = "Forma del botón:"
        Me.tbButtonShapes.TextSize = New System.Drawing.Size(140, 13)
        Me.tbButtonShapes.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tbUIButtonID
        '
        Me.tbUIButtonID.Control = Me.txtUIButtonID
        Me.tbUIButtonID.CustomizationFormText = "ID de botón:"
        Me.tbUIButtonID.Location = New System.Drawing.Point(0, 178)
        Me.tbUIButtonID.Name = "tbUIButtonID"
        Me.tbUIButtonID.Size = New System.Drawing.Size(323, 24)
        Me.tbUIButtonID.Text = "ID de botón:"
        Me.tbUIButtonID.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbVariableAlias
        '
        Me.tbVariableAlias.Control = Me.btnVariableAlias
        Me.tbVariableAlias.CustomizationFormText = "Variable:"
        Me.tbVariableAlias.Location = New System.Drawing.Point(0, 202)
        Me.tbVariableAlias.Name = "tbVariableAlias"
        Me.tbVariableAlias.Size = New System.Drawing.Size(323, 24)
        Me.tbVariableAlias.Text = "Variable:"
        Me.tbVariableAlias.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbImage
        '
        Me.tbImage.Control = Me.cbNavigationForms
        Me.tbImage.CustomizationFormText = "Caption"
        Me.tbImage.Location = New System.Drawing.Point(0, 130)
        Me.tbImage.Name = "tbImage"
        Me.tbImage.Size = New System.Drawing.Size(323, 24)
        Me.tbImage.Text = "Caption"
        Me.tbImage.TextSize = New System.Drawing.Size(140, 13)
        Me.tbImage.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tbCaption
        '
        Me.tbCaption.Control = Me.txtCustomID
        Me.tbCaption.CustomizationFormText = "Encabezado"
        Me.tbCaption.Location = New System.Drawing.Point(0, 332)
        Me.tbCaption.Name = "tbCaption"
        Me.tbCaption.Size = New System.Drawing.Size(323, 24)
        Me.tbCaption.Text = "Encabezado"
        Me.tbCaption.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbIsFilterColumn
        '
        Me.tbIsFilterColumn.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbIsFilterColumn.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.tbIsFilterColumn.AppearanceItemCaption.Options.UseFont = True
        Me.tbIsFilterColumn.AppearanceItemCaption.Options.UseForeColor = True
        Me.tbIsFilterColumn.Control = Me.txtFilterColumn
        Me.tbIsFilterColumn.CustomizationFormText = "Estilo de Componente"
        Me.tbIsFilterColumn.Location = New System.Drawing.Point(0, 24)
        Me.tbIsFilterColumn.Name = "tbIsFilterColumn"
        Me.tbIsFilterColumn.Size = New System.Drawing.Size(323, 24)
        Me.tbIsFilterColumn.Text = "Estilo de Componente"
        Me.tbIsFilterColumn.TextSize = New System.Drawing.Size(140, 13)
        '
        'tbIsInsertionColumn
        '
        Me.tbIsInsertionColumn.Control = Me.btnNavigationAction
        Me.tbIsInsertionColumn.CustomizationFormText = "Acción"
        Me.tbIsInsertionColumn.Location = New System.Drawing.Point(0, 308)
        Me.tbIsInsertionColumn.Name = "tbIsInsertionColumn"
        Me.tbIsInsertionColumn.Size = New System.Drawing.Size(323, 24)
        Me.tbIsInsertionColumn.Text = "Alias de Variable:"
        Me.tbIsInsertionColumn.TextSize = New System.Drawing.Size(140, 13)
        '
        'EmptySpaceItem
        '
        Me.EmptySpaceItem.AllowHotTrack = False
        Me.EmptySpaceItem.CustomizationFormText = "EmptySpaceItem"
        Me.EmptySpaceItem.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem.Name = "EmptySpaceItem"
        Me.EmptySpaceItem.Size = New System.Drawing.Size(323, 10)
        Me.EmptySpaceItem.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 298)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(323, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'tlpFalseGridColumns
        '
        Me.tlpFalseGridColumns.Control = Me.btnImagePath
        Me.tlpFalseGridColumns.CustomizationFormText = "Ckeckear si es detalle de variable:"
        Me.tlpFalseGridColumns.Location = New System.Drawing.Point(0, 226)
        Me.tlpFalseGridColumns.Name = "tlpFalseGridColumns"
        Me.tlpFalseGridColumns.Size = New System.Drawing.Size(323, 24)
        Me.tlpFalseGridColumns.Text = "Ckeckear si es detalle de variable:"
        Me.tlpFalseGridColumns.TextSize = New System.Drawing.Size(140, 13)
        '
        'tlpTrueGridColumns
        '
        Me.tlpTrueGridColumns.Control = Me.cbIsInsertionColumn
        Me.tlpTrueGridColumns.Location = New System.Drawing.Point(0, 250)
        Me.tlpTrueGridColumns.Name = "tlpTrueGridColumns"
        Me.tlpTrueGridColumns.Size = New System.Drawing.Size(323, 24)
        Me.tlpTrueGridColumns.TextSize = New System.Drawing.Size(0, 0)
        Me.tlpTrueGridColumns.TextVisible = False
        '
        'tbStartsNewColumn
        '
        Me.tbStartsNewColumn.Control = Me.cbStartNewColumn
        Me.tbStartsNewColumn.Location = New System.Drawing.Point(0, 274)
        Me.tbStartsNewColumn.Name = "tbStartsNewColumn"
        Me.tbStartsNewColumn.Size = New System.Drawing.Size(323, 24)
        Me.tbStartsNewColumn.TextSize = New System.Drawing.Size(0, 0)
        Me.tbStartsNewColumn.TextVisible = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(167, 188)
        Me.Barra.Name = "Barra"
        Me.Barra.Properties.Mask.EditMask = "((\|))? ?[a-zA-Z0-9]+( ?[a-zA-Z0-9]+)*( ?\| [a-zA-Z0-9]+( ?[a-zA-Z0-9]+)*)* ?"
        Me.Barra.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.Barra.Properties.MaxLength = 50
        Me.Barra.Size = New System.Drawing.Size(176, 20)
        Me.Barra.StyleController = Me.ConfiguracionGeneralLayoutControl
        ToolTipTitleItem4.Text = "CDCO_ID"
        ToolTipItem2.Text = "Puede ser Large o Small. Para obtener más información visite la documentación en" & _
    " MSDN."
        ToolTipTitleItem5.Text = "ProgressBar"
        ToolTipTitleItem3.Items.Add(ToolTipTitleItem4)
        ToolTipTitleItem3.Items.Add(ToolTipItem2)
        ToolTipTitleItem3.Items.Add(ToolTipSeparatorItem1)
        ToolTipTitleItem3.Items.Add(ToolTipTitleItem5)
        Me.Barra.SuperTip = ToolTipTitleItem3
        Me.Barra.TabIndex = 24
        '
        'tbTag
        '
        Me.tbTag.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbTag.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.tbTag.AppearanceItemCaption.Options.UseFont = True
        Me.tbTag.AppearanceItemCaption.Options.UseForeColor = True
        Me.tbTag.Control = Me.Barra
        Me.tbTag.Location = New System.Drawing.Point(0, 0)
        Me.tbTag.Name = "tbTag"
        Me.tbTag.Size = New System.Drawing.Size(323, 24)
        Me.tbTag.Text = "Filtro clave"
        Me.tbTag.TextSize = New System.Drawing.Size(140, 13)
        '
        'CTRL_ButtonConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ConfiguracionGeneralLayoutControl)
        Me.Name = "CTRL_ButtonConfig"
        Me.Size = New System.Drawing.Size(384, 476)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfiguracionGeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfiguracionGeneralLayoutControl.ResumeLayout(False)
        CType(Me.LayoutLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStartNewColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbIsInsertionColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnImagePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbVariableType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeyDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnVariableAlias.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUIButtonID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNavigationAction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbNavigationForms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbButtonShapes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbItemStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbObjectValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonConfigGeneralDataGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfiguracionGeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbObjectValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbKeyDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbNavigationModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbButtonStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLoadAs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfiguracionEspecificaTabbedGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlpConfiguracionEspecifica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbItemStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCaptionText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbButtonShapes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUIButtonID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbVariableAlias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbIsFilterColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbIsInsertionColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlpFalseGridColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlpTrueGridColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbStartsNewColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents components As System.ComponentModel.Container
    Friend WithEvents ConfiguracionGeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cbLoadAs As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cbStartNewColumn As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cbIsInsertionColumn As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnImagePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbVariableType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtKeyDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnVariableAlias As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtUIButtonID As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnNavigationAction As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cbNavigationForms As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustomID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbButtonShapes As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCaption As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbItemStyle As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtLegend As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cbObjectValue As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtFilterColumn As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ButtonConfigGeneralDataGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbObjectValue As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbKeyDescription As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbNavigationModule As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbButtonStyle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbLoadAs As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConfiguracionEspecificaTabbedGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tlpConfiguracionEspecifica As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbItemStyle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbCaptionText As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbButtonShapes As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbUIButtonID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbVariableAlias As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbImage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbCaption As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbIsFilterColumn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbIsInsertionColumn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tlpFalseGridColumns As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tlpTrueGridColumns As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbStartsNewColumn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barra As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tbTag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOrden As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtExeFullPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtStoredProcedure As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPrompt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIconPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtExeParameters As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOptionTypeId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMinetraParameters As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIdConfiguracion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtButtonType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbProgramName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbProcessType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtMinetraOptionType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtProgramSection As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents prilazaUpdateAfterExecution As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtEnabled As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents textBoxBuscaFracciones As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddl_Category As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddlserchDocs As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ddlProgramName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents MainLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ButtonTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ExePathTextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents IconPathTextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ParametersTextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ArgumentsEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OptionEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ElementTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ElementOptionEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ExePathLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ArgumentsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ElementLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ElementOptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParametersLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItemProgramName As DevExpress.XtraLayout.LayoutControlItem
End Class
