Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD570010
    Inherits eBookGeneralRibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GroupsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GroupsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GroupsGridView As DevExpress.XtraGrid.Views.Grid.GridView

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD570010))
        Me.GroupsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GroupsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GroupsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem})
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GroupsRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(800, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GroupsGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(800, 285)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "New 01 16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Remove 01 16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Edit 01 16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Update 01 16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Undo 01 16.png")
        '
        'GroupsRibbonPage
        '
        Me.GroupsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GroupsRibbonPageGroup})
        Me.GroupsRibbonPage.Name = "GroupsRibbonPage"
        Me.GroupsRibbonPage.Text = resources.GetString("GroupsRibbonPage.Text")
        '
        'GroupsRibbonPageGroup
        '
        Me.GroupsRibbonPageGroup.ItemLinks.Add(Me.NewBarButtonItem)
        Me.GroupsRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.GroupsRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.GroupsRibbonPageGroup.Name = "GroupsRibbonPageGroup"
        Me.GroupsRibbonPageGroup.Text = resources.GetString("GroupsRibbonPageGroup.Text")
        '
        'NewBarButtonItem
        '
        Me.NewBarButtonItem.Caption = resources.GetString("NewBarButtonItem.Caption")
        Me.NewBarButtonItem.Id = 9
        Me.NewBarButtonItem.ImageOptions.Image = CType(resources.GetObject("NewBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.NewBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("NewBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.NewBarButtonItem.Name = "NewBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = resources.GetString("DeleteBarButtonItem.Caption")
        Me.DeleteBarButtonItem.Id = 11
        Me.DeleteBarButtonItem.ImageOptions.Image = CType(resources.GetObject("DeleteBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.DeleteBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("DeleteBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = resources.GetString("EditBarButtonItem.Caption")
        Me.EditBarButtonItem.Id = 10
        Me.EditBarButtonItem.ImageOptions.Image = CType(resources.GetObject("EditBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.EditBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("EditBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'GroupsGridControl
        '
        Me.GroupsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupsGridControl.Location = New System.Drawing.Point(0, 0)
        Me.GroupsGridControl.MainView = Me.GroupsGridView
        Me.GroupsGridControl.MenuManager = Me.RibbonControl
        Me.GroupsGridControl.Name = "GroupsGridControl"
        Me.GroupsGridControl.Size = New System.Drawing.Size(800, 285)
        Me.GroupsGridControl.TabIndex = 0
        Me.GroupsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GroupsGridView})
        '
        'GroupsGridView
        '
        Me.GroupsGridView.GridControl = Me.GroupsGridControl
        Me.GroupsGridView.Name = "GroupsGridView"
        Me.GroupsGridView.OptionsBehavior.Editable = False
        Me.GroupsGridView.OptionsBehavior.ReadOnly = True
        Me.GroupsGridView.OptionsView.ShowFooter = True
        Me.GroupsGridView.OptionsView.ShowGroupPanel = False
        '
        'xEBD570010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBD570010.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBD570010"
        Me.Text = "xEBD570010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
