Namespace Common.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSaveAs
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSaveAs))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.CancelButtonSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.OKButtonSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.InstructionsLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.InstructionsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PromptLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OKLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CancelLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstructionsLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PromptLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OKLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CancelLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Location = New System.Drawing.Point(0, 137)
        Me.StatusMinetraXtraStatusBar.Size = New System.Drawing.Size(403, 27)
        Me.StatusMinetraXtraStatusBar.Version = ""
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.CancelButtonSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.OKButtonSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.TextEdit)
        Me.LayoutControl1.Controls.Add(Me.InstructionsLabelControl)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControlgjkdvgeoiwetoietr"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(403, 137)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControlhfisdjfkdshjfljksa"
        '
        'CancelButtonSimpleButton
        '
        Me.CancelButtonSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButtonSimpleButton.ImageIndex = 1
        Me.CancelButtonSimpleButton.ImageList = Me.ImageCollection1
        Me.CancelButtonSimpleButton.Location = New System.Drawing.Point(304, 103)
        Me.CancelButtonSimpleButton.Name = "CancelButtonSimpleButton"
        Me.CancelButtonSimpleButton.Size = New System.Drawing.Size(87, 22)
        Me.CancelButtonSimpleButton.StyleController = Me.LayoutControl1
        Me.CancelButtonSimpleButton.TabIndex = 7
        Me.CancelButtonSimpleButton.Text = "Cancel"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "btn_ok.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "btn_error.ico")
        '
        'OKButtonSimpleButton
        '
        Me.OKButtonSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButtonSimpleButton.ImageIndex = 0
        Me.OKButtonSimpleButton.ImageList = Me.ImageCollection1
        Me.OKButtonSimpleButton.Location = New System.Drawing.Point(217, 103)
        Me.OKButtonSimpleButton.Name = "OKButtonSimpleButton"
        Me.OKButtonSimpleButton.Size = New System.Drawing.Size(83, 22)
        Me.OKButtonSimpleButton.StyleController = Me.LayoutControl1
        Me.OKButtonSimpleButton.TabIndex = 6
        Me.OKButtonSimpleButton.Text = "OK"
        '
        'TextEdit
        '
        Me.TextEdit.Location = New System.Drawing.Point(132, 29)
        Me.TextEdit.Name = "TextEdit"
        Me.TextEdit.Size = New System.Drawing.Size(259, 20)
        Me.TextEdit.StyleController = Me.LayoutControl1
        Me.TextEdit.TabIndex = 5
        '
        'InstructionsLabelControl
        '
        Me.InstructionsLabelControl.Location = New System.Drawing.Point(12, 12)
        Me.InstructionsLabelControl.Name = "InstructionsLabelControl"
        Me.InstructionsLabelControl.Size = New System.Drawing.Size(379, 13)
        Me.InstructionsLabelControl.StyleController = Me.LayoutControl1
        Me.InstructionsLabelControl.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.InstructionsLayoutControlItem, Me.PromptLayoutControlItem, Me.OKLayoutControlItem, Me.CancelLayoutControlItem, Me.EmptySpaceItem2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(403, 137)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'InstructionsLayoutControlItem
        '
        Me.InstructionsLayoutControlItem.Control = Me.InstructionsLabelControl
        Me.InstructionsLayoutControlItem.CustomizationFormText = "InstructionsLayoutControlItem"
        Me.InstructionsLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.InstructionsLayoutControlItem.Name = "InstructionsLayoutControlItem"
        Me.InstructionsLayoutControlItem.Size = New System.Drawing.Size(383, 17)
        Me.InstructionsLayoutControlItem.Text = "InstructionsLayoutControlItem"
        Me.InstructionsLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.InstructionsLayoutControlItem.TextToControlDistance = 0
        Me.InstructionsLayoutControlItem.TextVisible = False
        '
        'PromptLayoutControlItem
        '
        Me.PromptLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PromptLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PromptLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PromptLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PromptLayoutControlItem.Control = Me.TextEdit
        Me.PromptLayoutControlItem.CustomizationFormText = "Prompt:"
        Me.PromptLayoutControlItem.Location = New System.Drawing.Point(0, 17)
        Me.PromptLayoutControlItem.Name = "Prompt:"
        Me.PromptLayoutControlItem.Size = New System.Drawing.Size(383, 24)
        Me.PromptLayoutControlItem.Text = "Prompt:"
        Me.PromptLayoutControlItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'OKLayoutControlItem
        '
        Me.OKLayoutControlItem.Control = Me.OKButtonSimpleButton
        Me.OKLayoutControlItem.CustomizationFormText = "OKLayoutControlItem"
        Me.OKLayoutControlItem.Location = New System.Drawing.Point(205, 91)
        Me.OKLayoutControlItem.Name = "OKLayoutControlItem"
        Me.OKLayoutControlItem.Size = New System.Drawing.Size(87, 26)
        Me.OKLayoutControlItem.Text = "OKLayoutControlItem"
        Me.OKLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.OKLayoutControlItem.TextToControlDistance = 0
        Me.OKLayoutControlItem.TextVisible = False
        '
        'CancelLayoutControlItem
        '
        Me.CancelLayoutControlItem.Control = Me.CancelButtonSimpleButton
        Me.CancelLayoutControlItem.CustomizationFormText = "CancelLayoutControlItem"
        Me.CancelLayoutControlItem.Location = New System.Drawing.Point(292, 91)
        Me.CancelLayoutControlItem.Name = "CancelLayoutControlItem"
        Me.CancelLayoutControlItem.Size = New System.Drawing.Size(91, 26)
        Me.CancelLayoutControlItem.Text = "CancelLayoutControlItem"
        Me.CancelLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.CancelLayoutControlItem.TextToControlDistance = 0
        Me.CancelLayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 41)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(383, 50)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 91)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(205, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'xSaveAs
        '
        Me.AcceptButton = Me.OKButtonSimpleButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelButtonSimpleButton
        Me.ClientSize = New System.Drawing.Size(403, 164)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "xSaveAs"
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.LayoutControl1, 0)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstructionsLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PromptLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OKLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CancelLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Public WithEvents InstructionsLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InstructionsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents TextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents PromptLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CancelButtonSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OKButtonSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OKLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CancelLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
End Class
End Namespace
