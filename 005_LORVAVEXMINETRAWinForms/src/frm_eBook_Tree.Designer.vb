<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_eBook_Tree
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tree As System.Windows.Forms.TreeView
    Friend WithEvents ilist As System.Windows.Forms.ImageList
    Friend WithEvents cmenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnu_Edit As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Add As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sort As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents mnu_Rename As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_eBook_Tree))
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.tree = New System.Windows.Forms.TreeView
        Me.cmenu = New System.Windows.Forms.ContextMenu
        Me.mnu_Edit = New System.Windows.Forms.MenuItem
        Me.mnu_Rename = New System.Windows.Forms.MenuItem
        Me.mnu_Add = New System.Windows.Forms.MenuItem
        Me.mnu_Delete = New System.Windows.Forms.MenuItem
        Me.mnu_Sort = New System.Windows.Forms.MenuItem
        Me.ilist = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 530)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(764, 24)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 3
        Me.StatusBar1.Text = "statusbar"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "2010 Northwind Research Group"
        Me.StatusBarPanel1.Width = 119
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 645
        '
        'tree
        '
        Me.tree.AllowDrop = True
        Me.tree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tree.ContextMenu = Me.cmenu
        Me.tree.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tree.ImageIndex = 0
        Me.tree.ImageList = Me.ilist
        Me.tree.Location = New System.Drawing.Point(8, 48)
        Me.tree.Name = "tree"
        Me.tree.SelectedImageIndex = 0
        Me.tree.Size = New System.Drawing.Size(744, 420)
        Me.tree.TabIndex = 0
        '
        'cmenu
        '
        Me.cmenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Edit, Me.mnu_Rename, Me.mnu_Add, Me.mnu_Delete, Me.mnu_Sort})
        '
        'mnu_Edit
        '
        Me.mnu_Edit.Index = 0
        Me.mnu_Edit.Text = "Edit"
        '
        'mnu_Rename
        '
        Me.mnu_Rename.Index = 1
        Me.mnu_Rename.Text = "Rename"
        '
        'mnu_Add
        '
        Me.mnu_Add.Index = 2
        Me.mnu_Add.Text = "Add"
        '
        'mnu_Delete
        '
        Me.mnu_Delete.Index = 3
        Me.mnu_Delete.Text = "Delete"
        '
        'mnu_Sort
        '
        Me.mnu_Sort.Index = 4
        Me.mnu_Sort.Text = "Sort"
        '
        'ilist
        '
        Me.ilist.ImageStream = CType(resources.GetObject("ilist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilist.TransparentColor = System.Drawing.Color.Transparent
        Me.ilist.Images.SetKeyName(0, "")
        Me.ilist.Images.SetKeyName(1, "")
        Me.ilist.Images.SetKeyName(2, "")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 32)
        Me.Panel1.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblTitle.Location = New System.Drawing.Point(-4, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(754, 19)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "eBook Tree"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_eBook_Tree
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(764, 554)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tree)
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_eBook_Tree"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eBook Tree Editor"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
