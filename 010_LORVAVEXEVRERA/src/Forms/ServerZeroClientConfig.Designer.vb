Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerZeroClientConfig
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private WithEvents LayoutControl1 As LayoutControl
    Private WithEvents ceEnabled As CheckEdit
    Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Private WithEvents txtPort As DevExpress.XtraEditors.SpinEdit
    Private WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Private WithEvents txtHostName As TextEdit
    Private WithEvents LayoutControlGroup1 As LayoutControlGroup
    Private WithEvents lytHostName As LayoutControlItem
    Private WithEvents lytSave As LayoutControlItem
    Private WithEvents lytCancel As LayoutControlItem
    Private WithEvents EmptySpaceItem1 As EmptySpaceItem
    Private WithEvents EmptySpaceItem2 As EmptySpaceItem
    Private WithEvents lytEnabled As LayoutControlItem
    Private WithEvents lytPort As LayoutControlItem

    'Requerido por el Diseñador de Windows Forms
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServerZeroClientConfig))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ceEnabled = New DevExpress.XtraEditors.CheckEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtPort = New DevExpress.XtraEditors.SpinEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.txtHostName = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lytHostName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lytSave = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lytCancel = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lytEnabled = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lytPort = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ceEnabled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHostName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytHostName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytEnabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ceEnabled)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.txtPort)
        Me.LayoutControl1.Controls.Add(Me.btnSave)
        Me.LayoutControl1.Controls.Add(Me.txtHostName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(464, 111)
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ceEnabled
        '
        Me.ceEnabled.Location = New System.Drawing.Point(12, 12)
        Me.ceEnabled.Name = "ceEnabled"
        Me.ceEnabled.Properties.Caption = "Enabled"
        Me.ceEnabled.Size = New System.Drawing.Size(440, 19)
        Me.ceEnabled.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Text = "Enabled"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Enable or Disable the connection to the Server Zero Client."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "The configuration will be saved globally for the Application."
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.ceEnabled.SuperTip = SuperToolTip1
        Me.ceEnabled.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(336, 77)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(116, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'txtPort
        '
        Me.txtPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPort.Location = New System.Drawing.Point(344, 35)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtPort.Properties.IsFloatValue = False
        Me.txtPort.Properties.Mask.EditMask = "n0"
        Me.txtPort.Size = New System.Drawing.Size(108, 20)
        Me.txtPort.StyleController = Me.LayoutControl1
        ToolTipTitleItem4.Text = "Enter the Port number."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "The Port number will determine the secured and encrypted connection to the Server" &
    " Zero Console."
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "The configuration will be saved globally for the Application."
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        SuperToolTip2.Items.Add(ToolTipItem4)
        SuperToolTip2.Items.Add(ToolTipTitleItem5)
        Me.txtPort.SuperTip = SuperToolTip2
        Me.txtPort.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.ImageOptions.Image = CType(resources.GetObject("btnSave.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(216, 77)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(116, 22)
        Me.btnSave.StyleController = Me.LayoutControl1
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        '
        'txtHostName
        '
        Me.txtHostName.Location = New System.Drawing.Point(111, 35)
        Me.txtHostName.Name = "txtHostName"
        Me.txtHostName.Size = New System.Drawing.Size(174, 20)
        Me.txtHostName.StyleController = Me.LayoutControl1
        ToolTipTitleItem6.Text = "Enter the name or IP Address of the Server Console."
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "The Host Name must be a DNS resolvable name or an IP address."
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "The configuration will be saved globally for the Application."
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        SuperToolTip3.Items.Add(ToolTipItem6)
        SuperToolTip3.Items.Add(ToolTipTitleItem7)
        Me.txtHostName.SuperTip = SuperToolTip3
        Me.txtHostName.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lytHostName, Me.lytSave, Me.lytCancel, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.lytEnabled, Me.lytPort})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(464, 111)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lytHostName
        '
        Me.lytHostName.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lytHostName.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lytHostName.Control = Me.txtHostName
        Me.lytHostName.Enabled = False
        Me.lytHostName.Location = New System.Drawing.Point(0, 23)
        Me.lytHostName.Name = "LayoutControlItem3"
        Me.lytHostName.Size = New System.Drawing.Size(277, 24)
        Me.lytHostName.Text = "Server Zero Console:"
        Me.lytHostName.TextSize = New System.Drawing.Size(96, 13)
        '
        'lytSave
        '
        Me.lytSave.Control = Me.btnSave
        Me.lytSave.Location = New System.Drawing.Point(204, 65)
        Me.lytSave.MaxSize = New System.Drawing.Size(120, 26)
        Me.lytSave.MinSize = New System.Drawing.Size(120, 26)
        Me.lytSave.Name = "LayoutControlItem1"
        Me.lytSave.Size = New System.Drawing.Size(120, 26)
        Me.lytSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lytSave.TextSize = New System.Drawing.Size(0, 0)
        Me.lytSave.TextVisible = False
        '
        'lytCancel
        '
        Me.lytCancel.Control = Me.btnCancel
        Me.lytCancel.Location = New System.Drawing.Point(324, 65)
        Me.lytCancel.MaxSize = New System.Drawing.Size(120, 26)
        Me.lytCancel.MinSize = New System.Drawing.Size(120, 26)
        Me.lytCancel.Name = "LayoutControlItem2"
        Me.lytCancel.Size = New System.Drawing.Size(120, 26)
        Me.lytCancel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lytCancel.TextSize = New System.Drawing.Size(0, 0)
        Me.lytCancel.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 47)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(444, 18)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 65)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(204, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'lytEnabled
        '
        Me.lytEnabled.Control = Me.ceEnabled
        Me.lytEnabled.Location = New System.Drawing.Point(0, 0)
        Me.lytEnabled.Name = "LayoutControlItem4"
        Me.lytEnabled.Size = New System.Drawing.Size(444, 23)
        Me.lytEnabled.TextSize = New System.Drawing.Size(0, 0)
        Me.lytEnabled.TextVisible = False
        '
        'lytPort
        '
        Me.lytPort.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lytPort.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lytPort.Control = Me.txtPort
        Me.lytPort.Enabled = False
        Me.lytPort.Location = New System.Drawing.Point(277, 23)
        Me.lytPort.Name = "EmptySpaceItemSpace"
        Me.lytPort.Size = New System.Drawing.Size(167, 24)
        Me.lytPort.Text = "Port Number :"
        Me.lytPort.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lytPort.TextSize = New System.Drawing.Size(50, 20)
        Me.lytPort.TextToControlDistance = 5
        '
        'ServerZeroClientConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 111)
        Me.Controls.Add(Me.LayoutControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ServerZeroClientConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Server Zero Client Configuration"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ceEnabled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHostName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytHostName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytEnabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
