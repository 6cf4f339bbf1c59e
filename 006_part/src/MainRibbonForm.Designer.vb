Partial Public NotInheritable Class MainRibbonForm
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Descripción: Clase de la forma.

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.components IsNot Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents MainGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ButtonGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
    Friend WithEvents ContentItemList As System.Windows.Forms.ListBox
    Friend WithEvents SecondOptionButton As System.Windows.Forms.Button
    Friend WithEvents ThirdOptionButton As System.Windows.Forms.Button
    Friend WithEvents FirstOptionButton As System.Windows.Forms.Button
    Friend WithEvents FirstOptionGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SecondOptionGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ListPanel As System.Windows.Forms.Panel
    Friend WithEvents PanelItemList As System.Windows.Forms.ListBox
    Friend WithEvents ListGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FirstItemGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FirstItemButton As System.Windows.Forms.Button
    Friend WithEvents SecondItemGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SecondItemButton As System.Windows.Forms.Button
    Friend WithEvents ThirdItemGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ThirdItemButton As System.Windows.Forms.Button
    Friend WithEvents ThirdOptionGroup As DevExpress.XtraEditors.GroupControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainRibbonForm))
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MainGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ThirdOptionGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ThirdOptionButton = New System.Windows.Forms.Button()
        Me.SecondOptionGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SecondOptionButton = New System.Windows.Forms.Button()
        Me.FirstOptionGroup = New DevExpress.XtraEditors.GroupControl()
        Me.FirstOptionButton = New System.Windows.Forms.Button()
        Me.ButtonGroup = New DevExpress.XtraEditors.GroupControl()
        Me.CancelDialogButton = New System.Windows.Forms.Button()
        Me.ContentItemList = New System.Windows.Forms.ListBox()
        Me.ListPanel = New System.Windows.Forms.Panel()
        Me.ListGroup = New DevExpress.XtraEditors.GroupControl()
        Me.FirstItemGroup = New DevExpress.XtraEditors.GroupControl()
        Me.FirstItemButton = New System.Windows.Forms.Button()
        Me.SecondItemGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SecondItemButton = New System.Windows.Forms.Button()
        Me.ThirdItemGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ThirdItemButton = New System.Windows.Forms.Button()
        Me.PanelItemList = New System.Windows.Forms.ListBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        CType(Me.MainGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainGroup.SuspendLayout()
        CType(Me.ThirdOptionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdOptionGroup.SuspendLayout()
        CType(Me.SecondOptionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondOptionGroup.SuspendLayout()
        CType(Me.FirstOptionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstOptionGroup.SuspendLayout()
        CType(Me.ButtonGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.ListPanel.SuspendLayout()
        CType(Me.ListGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListGroup.SuspendLayout()
        CType(Me.FirstItemGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstItemGroup.SuspendLayout()
        CType(Me.SecondItemGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondItemGroup.SuspendLayout()
        CType(Me.ThirdItemGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdItemGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ListPanel)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 466)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject(""), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'ContentPanel
        '
        Me.ContentPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentPanel.Controls.Add(Me.MainGroup)
        Me.ContentPanel.Controls.Add(Me.ButtonGroup)
        Me.ContentPanel.Controls.Add(Me.ContentItemList)
        Me.ContentPanel.Location = New System.Drawing.Point(8, 52)
        Me.ContentPanel.Name = ""
        Me.ContentPanel.Size = New System.Drawing.Size(766, 470)
        Me.ContentPanel.TabIndex = 59
        '
        'MainGroup
        '
        Me.MainGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainGroup.Controls.Add(Me.ThirdOptionGroup)
        Me.MainGroup.Controls.Add(Me.SecondOptionGroup)
        Me.MainGroup.Controls.Add(Me.FirstOptionGroup)
        Me.MainGroup.Location = New System.Drawing.Point(0, 43)
        Me.MainGroup.Name = ""
        Me.MainGroup.Size = New System.Drawing.Size(766, 354)
        Me.MainGroup.TabIndex = 66
        '
        'ThirdOptionGroup
        '
        Me.ThirdOptionGroup.Controls.Add(Me.ThirdOptionButton)
        Me.ThirdOptionGroup.Location = New System.Drawing.Point(120, 267)
        Me.ThirdOptionGroup.Name = ""
        Me.ThirdOptionGroup.Size = New System.Drawing.Size(552, 121)
        Me.ThirdOptionGroup.TabIndex = 9
        '
        'ThirdOptionButton
        '
        Me.ThirdOptionButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdOptionButton.Location = New System.Drawing.Point(8, 17)
        Me.ThirdOptionButton.Name = ""
        Me.ThirdOptionButton.Size = New System.Drawing.Size(536, 95)
        Me.ThirdOptionButton.TabIndex = 6
        Me.ThirdOptionButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'SecondOptionGroup
        '
        Me.SecondOptionGroup.Controls.Add(Me.SecondOptionButton)
        Me.SecondOptionGroup.Location = New System.Drawing.Point(120, 146)
        Me.SecondOptionGroup.Name = ""
        Me.SecondOptionGroup.Size = New System.Drawing.Size(552, 121)
        Me.SecondOptionGroup.TabIndex = 8
        '
        'SecondOptionButton
        '
        Me.SecondOptionButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionButton.Location = New System.Drawing.Point(8, 17)
        Me.SecondOptionButton.Name = ""
        Me.SecondOptionButton.Size = New System.Drawing.Size(536, 95)
        Me.SecondOptionButton.TabIndex = 4
        Me.SecondOptionButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'FirstOptionGroup
        '
        Me.FirstOptionGroup.Controls.Add(Me.FirstOptionButton)
        Me.FirstOptionGroup.Location = New System.Drawing.Point(120, 26)
        Me.FirstOptionGroup.Name = ""
        Me.FirstOptionGroup.Size = New System.Drawing.Size(552, 120)
        Me.FirstOptionGroup.TabIndex = 7
        '
        'FirstOptionButton
        '
        Me.FirstOptionButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionButton.Location = New System.Drawing.Point(8, 17)
        Me.FirstOptionButton.Name = ""
        Me.FirstOptionButton.Size = New System.Drawing.Size(536, 95)
        Me.FirstOptionButton.TabIndex = 0
        Me.FirstOptionButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGroup.Controls.Add(Me.CancelDialogButton)
        Me.ButtonGroup.Location = New System.Drawing.Point(0, 397)
        Me.ButtonGroup.Name = ""
        Me.ButtonGroup.Size = New System.Drawing.Size(760, 61)
        Me.ButtonGroup.TabIndex = 43
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelDialogButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelDialogButton.Location = New System.Drawing.Point(648, 17)
        Me.CancelDialogButton.Name = ""
        Me.CancelDialogButton.Size = New System.Drawing.Size(104, 35)
        Me.CancelDialogButton.TabIndex = 4
        Me.CancelDialogButton.Text = ""
        '
        'ContentItemList
        '
        Me.ContentItemList.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.ContentItemList.Location = New System.Drawing.Point(8, 474)
        Me.ContentItemList.Name = ""
        Me.ContentItemList.Size = New System.Drawing.Size(56, 17)
        Me.ContentItemList.TabIndex = 56
        Me.ContentItemList.Visible = False
        '
        'ListPanel
        '
        Me.ListPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPanel.Controls.Add(Me.ListGroup)
        Me.ListPanel.Controls.Add(Me.PanelItemList)
        Me.ListPanel.Location = New System.Drawing.Point(8, 3)
        Me.ListPanel.Name = ""
        Me.ListPanel.Size = New System.Drawing.Size(766, 470)
        Me.ListPanel.TabIndex = 60
        '
        'ListGroup
        '
        Me.ListGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListGroup.Controls.Add(Me.FirstItemGroup)
        Me.ListGroup.Controls.Add(Me.SecondItemGroup)
        Me.ListGroup.Controls.Add(Me.ThirdItemGroup)
        Me.ListGroup.Location = New System.Drawing.Point(0, 0)
        Me.ListGroup.Name = ""
        Me.ListGroup.Size = New System.Drawing.Size(766, 463)
        Me.ListGroup.TabIndex = 66
        '
        'FirstItemGroup
        '
        Me.FirstItemGroup.Controls.Add(Me.FirstItemButton)
        Me.FirstItemGroup.Location = New System.Drawing.Point(128, 302)
        Me.FirstItemGroup.Name = ""
        Me.FirstItemGroup.Size = New System.Drawing.Size(552, 120)
        Me.FirstItemGroup.TabIndex = 9
        '
        'FirstItemButton
        '
        Me.FirstItemButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstItemButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.FirstItemButton.Location = New System.Drawing.Point(8, 24)
        Me.FirstItemButton.Name = ""
        Me.FirstItemButton.Size = New System.Drawing.Size(536, 88)
        Me.FirstItemButton.TabIndex = 6
        Me.FirstItemButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'SecondItemGroup
        '
        Me.SecondItemGroup.Controls.Add(Me.SecondItemButton)
        Me.SecondItemGroup.Location = New System.Drawing.Point(128, 174)
        Me.SecondItemGroup.Name = ""
        Me.SecondItemGroup.Size = New System.Drawing.Size(552, 122)
        Me.SecondItemGroup.TabIndex = 8
        '
        'SecondItemButton
        '
        Me.SecondItemButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondItemButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.SecondItemButton.Location = New System.Drawing.Point(8, 23)
        Me.SecondItemButton.Name = ""
        Me.SecondItemButton.Size = New System.Drawing.Size(536, 88)
        Me.SecondItemButton.TabIndex = 4
        Me.SecondItemButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ThirdItemGroup
        '
        Me.ThirdItemGroup.Controls.Add(Me.ThirdItemButton)
        Me.ThirdItemGroup.Location = New System.Drawing.Point(128, 40)
        Me.ThirdItemGroup.Name = ""
        Me.ThirdItemGroup.Size = New System.Drawing.Size(552, 123)
        Me.ThirdItemGroup.TabIndex = 7
        '
        'ThirdItemButton
        '
        Me.ThirdItemButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdItemButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ThirdItemButton.Location = New System.Drawing.Point(8, 25)
        Me.ThirdItemButton.Name = ""
        Me.ThirdItemButton.Size = New System.Drawing.Size(536, 88)
        Me.ThirdItemButton.TabIndex = 0
        Me.ThirdItemButton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PanelItemList
        '
        Me.PanelItemList.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.PanelItemList.Location = New System.Drawing.Point(8, 440)
        Me.PanelItemList.Name = ""
        Me.PanelItemList.Size = New System.Drawing.Size(56, 17)
        Me.PanelItemList.TabIndex = 56
        Me.PanelItemList.Visible = False
        '
        'MainRibbonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(782, 546)
        Me.Controls.Add(Me.ContentPanel)
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.Name = ""
        Me.Text = ""
        Me.UrlDocumentation = ""
        Me.Controls.SetChildIndex(Me.ContentPanel, 0)
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.MainGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainGroup.ResumeLayout(False)
        CType(Me.ThirdOptionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdOptionGroup.ResumeLayout(False)
        CType(Me.SecondOptionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondOptionGroup.ResumeLayout(False)
        CType(Me.FirstOptionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstOptionGroup.ResumeLayout(False)
        CType(Me.ButtonGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ListPanel.ResumeLayout(False)
        CType(Me.ListGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListGroup.ResumeLayout(False)
        CType(Me.FirstItemGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstItemGroup.ResumeLayout(False)
        CType(Me.SecondItemGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondItemGroup.ResumeLayout(False)
        CType(Me.ThirdItemGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdItemGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
