Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD560010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD560010))
        Me.ContentLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.txtDescripcion = New DevExpress.XtraEditors.TextEdit()
        Me.txtNombreGrupo = New DevExpress.XtraEditors.TextEdit()
        Me.txtClaveGrupo = New DevExpress.XtraEditors.TextEdit()
        Me.ContentLayoutGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MainPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MainPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.CloseButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContentLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentLayout.SuspendLayout()
        CType(Me.txtDescripcion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNombreGrupo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClaveGrupo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContentLayoutGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CloseButtonItem})
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MainPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(381, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ContentLayout)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(381, 108)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "")
        '
        'ContentLayout
        '
        Me.ContentLayout.Controls.Add(Me.txtDescripcion)
        Me.ContentLayout.Controls.Add(Me.txtNombreGrupo)
        Me.ContentLayout.Controls.Add(Me.txtClaveGrupo)
        Me.ContentLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentLayout.Location = New System.Drawing.Point(0, 0)
        Me.ContentLayout.Name = "ContentLayout"
        Me.ContentLayout.Root = Me.ContentLayoutGroup
        Me.ContentLayout.Size = New System.Drawing.Size(381, 108)
        Me.ContentLayout.TabIndex = 0
        Me.ContentLayout.Text = "ContentLayout"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(73, 60)
        Me.txtDescripcion.MenuManager = Me.RibbonControl
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(296, 20)
        Me.txtDescripcion.StyleController = Me.ContentLayout
        Me.txtDescripcion.TabIndex = 6
        '
        'txtNombreGrupo
        '
        Me.txtNombreGrupo.Location = New System.Drawing.Point(73, 36)
        Me.txtNombreGrupo.MenuManager = Me.RibbonControl
        Me.txtNombreGrupo.Name = "txtNombreGrupo"
        Me.txtNombreGrupo.Size = New System.Drawing.Size(296, 20)
        Me.txtNombreGrupo.StyleController = Me.ContentLayout
        Me.txtNombreGrupo.TabIndex = 5
        '
        'txtClaveGrupo
        '
        Me.txtClaveGrupo.Location = New System.Drawing.Point(73, 12)
        Me.txtClaveGrupo.MenuManager = Me.RibbonControl
        Me.txtClaveGrupo.Name = "txtClaveGrupo"
        Me.txtClaveGrupo.Properties.Mask.EditMask = ""
        Me.txtClaveGrupo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtClaveGrupo.Size = New System.Drawing.Size(296, 20)
        Me.txtClaveGrupo.StyleController = Me.ContentLayout
        Me.txtClaveGrupo.TabIndex = 4
        '
        'ContentLayoutGroup
        '
        Me.ContentLayoutGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ContentLayoutGroup.GroupBordersVisible = False
        Me.ContentLayoutGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.ContentLayoutGroup.Name = "ContentLayoutGroup"
        Me.ContentLayoutGroup.Size = New System.Drawing.Size(381, 108)
        Me.ContentLayoutGroup.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem1.Control = Me.txtClaveGrupo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(361, 24)
        Me.LayoutControlItem1.Text = ""
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem2.Control = Me.txtNombreGrupo
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(361, 24)
        Me.LayoutControlItem2.Text = ""
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem3.Control = Me.txtDescripcion
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(361, 40)
        Me.LayoutControlItem3.Text = ""
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(58, 13)
        '
        'MainPage
        '
        Me.MainPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MainPageGroup})
        Me.MainPage.Name = "MainPage"
        Me.MainPage.Text = ""
        '
        'MainPageGroup
        '
        Me.MainPageGroup.ItemLinks.Add(Me.CloseButtonItem)
        Me.MainPageGroup.Name = "MainPageGroup"
        Me.MainPageGroup.Text = ""
        '
        'CloseButtonItem
        '
        Me.CloseButtonItem.Caption = ""
        Me.CloseButtonItem.Id = 9
        Me.CloseButtonItem.ImageOptions.Image = CType(resources.GetObject("CloseButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.CloseButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("CloseButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.CloseButtonItem.Name = "CloseButtonItem"
        '
        'xEBD560010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 273)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("$this.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xEBD560010"
        Me.ShowInTaskbar = False
        Me.Text = ""
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContentLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentLayout.ResumeLayout(False)
        CType(Me.txtDescripcion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNombreGrupo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClaveGrupo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContentLayoutGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContentLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ContentLayoutGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CloseButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MainPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents txtNombreGrupo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtClaveGrupo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

End Class
End Namespace
