Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository

Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC310010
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

    Friend WithEvents SMALLIMAGELIST As DevExpress.Utils.ImageCollection
    Friend WithEvents TREECOMPONENT As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TREECOL As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents NewItem As BarButtonItem
    Friend WithEvents EditorC As RepositoryItemHyperLinkEdit
    Friend WithEvents SplitContainerControl1 As SplitContainerControl
    Friend WithEvents WebHelp As System.Windows.Forms.WebBrowser
    Friend WithEvents TREECOL2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TREECOL3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RepositoryItemCheckEdit1 As RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemImageEdit1 As RepositoryItemImageEdit
    Friend WithEvents PanelControl1 As PanelControl
    Friend WithEvents SimpleButton1 As SimpleButton
    Friend WithEvents SimpleButton2 As SimpleButton
    Friend WithEvents Panel1 As System.Windows.Forms.TreeView

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC310010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.Panel1 = New System.Windows.Forms.TreeView()
        Me.TREECOMPONENT = New DevExpress.XtraTreeList.TreeList()
        Me.TREECOL = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TREECOL2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TREECOL3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.EditorC = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.SMALLIMAGELIST = New DevExpress.Utils.ImageCollection(Me.components)
        Me.NewItem = New DevExpress.XtraBars.BarButtonItem()
        Me.WebHelp = New System.Windows.Forms.WebBrowser()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TREECOMPONENT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EditorC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMALLIMAGELIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewItem})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "close2.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "collapseall.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "collapseall2.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Report.bmp")
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 499)
        Me.Panel1.TabIndex = 6
        '
        'TREECOMPONENT
        '
        Me.TREECOMPONENT.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TREECOL, Me.TREECOL2, Me.TREECOL3})
        Me.TREECOMPONENT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TREECOMPONENT.ImageIndexFieldName = "IMAGE_INDEX"
        Me.TREECOMPONENT.Location = New System.Drawing.Point(0, 32)
        Me.TREECOMPONENT.Name = "TREECOMPONENT"
        Me.TREECOMPONENT.ParentFieldName = "PARENT_ID"
        Me.TREECOMPONENT.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.EditorC, Me.RepositoryItemImageEdit1, Me.RepositoryItemCheckEdit1})
        Me.TREECOMPONENT.SelectImageList = Me.SMALLIMAGELIST
        Me.TREECOMPONENT.Size = New System.Drawing.Size(270, 467)
        Me.TREECOMPONENT.StateImageList = Me.SMALLIMAGELIST
        Me.TREECOMPONENT.TabIndex = 7
        '
        'TREECOL
        '
        Me.TREECOL.Caption = "Opción"
        Me.TREECOL.FieldName = "DESCRIPCION"
        Me.TREECOL.MinWidth = 49
        Me.TREECOL.Name = "TREECOL"
        Me.TREECOL.OptionsColumn.AllowEdit = False
        Me.TREECOL.OptionsColumn.AllowFocus = False
        Me.TREECOL.OptionsColumn.ReadOnly = True
        Me.TREECOL.Visible = True
        Me.TREECOL.VisibleIndex = 0
        Me.TREECOL.Width = 212
        '
        'TREECOL2
        '
        Me.TREECOL2.Caption = "TREECOL2"
        Me.TREECOL2.FieldName = "HTML5_URL_INFO"
        Me.TREECOL2.MinWidth = 35
        Me.TREECOL2.Name = "TREECOL2"
        Me.TREECOL2.OptionsColumn.AllowEdit = False
        Me.TREECOL2.OptionsColumn.AllowFocus = False
        Me.TREECOL2.OptionsColumn.ReadOnly = True
        Me.TREECOL2.Width = 37
        '
        'TREECOL3
        '
        Me.TREECOL3.Caption = "Ayuda"
        Me.TREECOL3.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.TREECOL3.FieldName = "TIENE_AYUDA"
        Me.TREECOL3.Name = "TREECOL3"
        Me.TREECOL3.OptionsColumn.AllowEdit = False
        Me.TREECOL3.OptionsColumn.AllowFocus = False
        Me.TREECOL3.OptionsColumn.ReadOnly = True
        Me.TREECOL3.Visible = True
        Me.TREECOL3.VisibleIndex = 1
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit1.PictureChecked"), System.Drawing.Image)
        '
        'EditorC
        '
        Me.EditorC.AutoHeight = False
        Me.EditorC.Name = "EditorC"
        Me.EditorC.ReadOnly = True
        '
        'RepositoryItemImageEdit1
        '
        Me.RepositoryItemImageEdit1.AutoHeight = False
        Me.RepositoryItemImageEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        '
        'SMALLIMAGELIST
        '
        Me.SMALLIMAGELIST.ImageStream = CType(resources.GetObject("SMALLIMAGELIST.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SMALLIMAGELIST.Images.SetKeyName(0, "folder.ico")
        Me.SMALLIMAGELIST.Images.SetKeyName(1, "document.ico")
        '
        'NewItem
        '
        Me.NewItem.Caption = "Nuevo"
        Me.NewItem.Description = "Nuevo registro"
        Me.NewItem.Id = 7
        Me.NewItem.Name = "NewItem"
        ToolTipTitleItem1.Text = "Nuevo"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Crea un nuevo registro."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione F1 para más ayuda."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.NewItem.SuperTip = SuperToolTip1
        '
        'WebHelp
        '
        Me.WebHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebHelp.Location = New System.Drawing.Point(0, 0)
        Me.WebHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebHelp.Name = "WebHelp"
        Me.WebHelp.Size = New System.Drawing.Size(507, 499)
        Me.WebHelp.TabIndex = 8
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.TREECOMPONENT)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.WebHelp)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(782, 499)
        Me.SplitContainerControl1.SplitterPosition = 270
        Me.SplitContainerControl1.TabIndex = 9
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(270, 32)
        Me.PanelControl1.TabIndex = 8
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(86, 6)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "Colapsar"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "Expandir"
        '
        'xESC310010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xESC310010"
        Me.Text = "Módulo de Ayuda y Soporte"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TREECOMPONENT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditorC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SMALLIMAGELIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
