<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MainMenuForm
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

#Region "Windows Form Designer generated code"

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenuForm))
        Me.ChangePasswordBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProgramInfoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UserShortcutNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.ShortcutNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.DirectAccessNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.AddShortcutNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.AddShortcutContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoAccesoDirectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropiedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortcutContextMenuStrip = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.AlertBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.CtrL_Alertas1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.CTRL_Alertas()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserShortcutNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddShortcutContextMenuStrip.SuspendLayout()
        Me.ItemContextMenuStrip.SuspendLayout()
        CType(Me.ShortcutContextMenuStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject(ResourceStrings.GetString(-389322541)), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ChangePasswordBarButtonItem, Me.ProgramInfoBarButtonItem, Me.ExitBarButtonItem, Me.AlertBarSubItem})
        Me.RibbonControl.MaxItemId = 57
        Me.RibbonControl.SetPopupContextMenu(Me.RibbonControl, Me.ShortcutContextMenuStrip)
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(902, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        Me.RibbonControl.AutoHideEmptyItems = True
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject(ResourceStrings.GetString(-389322517)), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, ResourceStrings.GetString(-389322610))
        Me.LargeImage.Images.SetKeyName(1, ResourceStrings.GetString(-389322592))
        Me.LargeImage.Images.SetKeyName(2, ResourceStrings.GetString(-389321908))
        Me.LargeImage.Images.SetKeyName(3, ResourceStrings.GetString(-389321880))
        Me.LargeImage.Images.SetKeyName(4, ResourceStrings.GetString(-389321976))
        Me.LargeImage.Images.SetKeyName(5, ResourceStrings.GetString(-389321769))
        Me.LargeImage.Images.SetKeyName(6, ResourceStrings.GetString(-389321736))
        Me.LargeImage.Images.SetKeyName(7, ResourceStrings.GetString(-389321838))
        Me.LargeImage.Images.SetKeyName(8, ResourceStrings.GetString(-389321843))
        Me.LargeImage.Images.SetKeyName(9, ResourceStrings.GetString(-389321798))
        Me.LargeImage.Images.SetKeyName(10, ResourceStrings.GetString(-389322145))
        Me.LargeImage.Images.SetKeyName(11, ResourceStrings.GetString(-389322122))
        Me.LargeImage.Images.SetKeyName(12, ResourceStrings.GetString(-389322217))
        Me.LargeImage.Images.SetKeyName(13, ResourceStrings.GetString(-389322228))
        Me.LargeImage.Images.SetKeyName(14, ResourceStrings.GetString(-389322193))
        Me.LargeImage.Images.SetKeyName(15, ResourceStrings.GetString(-389322045))
        Me.LargeImage.Images.SetKeyName(16, ResourceStrings.GetString(-389322005))
        Me.LargeImage.Images.SetKeyName(17, ResourceStrings.GetString(-389322110))
        Me.LargeImage.Images.SetKeyName(18, ResourceStrings.GetString(-389322050))
        Me.LargeImage.Images.SetKeyName(19, ResourceStrings.GetString(-389322067))
        Me.LargeImage.Images.SetKeyName(20, ResourceStrings.GetString(-389323432))
        Me.LargeImage.Images.SetKeyName(21, ResourceStrings.GetString(-389323403))
        Me.LargeImage.Images.SetKeyName(22, ResourceStrings.GetString(-389323423))
        Me.LargeImage.Images.SetKeyName(23, ResourceStrings.GetString(-389323493))
        Me.LargeImage.Images.SetKeyName(24, ResourceStrings.GetString(-389323465))
        Me.LargeImage.Images.SetKeyName(25, ResourceStrings.GetString(-389323486))
        Me.LargeImage.Images.SetKeyName(26, ResourceStrings.GetString(-389323297))
        Me.LargeImage.Images.SetKeyName(27, ResourceStrings.GetString(-389323328))
        Me.LargeImage.Images.SetKeyName(28, ResourceStrings.GetString(-389323281))
        Me.LargeImage.Images.SetKeyName(29, ResourceStrings.GetString(-389323367))
        Me.LargeImage.Images.SetKeyName(30, ResourceStrings.GetString(-389323384))
        Me.LargeImage.Images.SetKeyName(31, ResourceStrings.GetString(-389323353))
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject(ResourceStrings.GetString(-389323690)), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, ResourceStrings.GetString(-389323661))
        Me.SmallImageStatus.Images.SetKeyName(1, ResourceStrings.GetString(-389321843))
        Me.SmallImageStatus.Images.SetKeyName(2, ResourceStrings.GetString(-389323668))
        Me.SmallImageStatus.Images.SetKeyName(3, ResourceStrings.GetString(-389323749))
        Me.SmallImageStatus.Images.SetKeyName(4, ResourceStrings.GetString(-389323722))
        Me.SmallImageStatus.Images.SetKeyName(5, ResourceStrings.GetString(-389323561))
        Me.SmallImageStatus.Images.SetKeyName(6, ResourceStrings.GetString(-389323584))
        Me.SmallImageStatus.Images.SetKeyName(7, ResourceStrings.GetString(-389323297))
        Me.SmallImageStatus.Images.SetKeyName(8, ResourceStrings.GetString(-389323328))
        Me.SmallImageStatus.Images.SetKeyName(9, ResourceStrings.GetString(-389323281))
        Me.SmallImageStatus.Images.SetKeyName(10, ResourceStrings.GetString(-389323367))
        Me.SmallImageStatus.Images.SetKeyName(11, ResourceStrings.GetString(-389323384))
        Me.SmallImageStatus.Images.SetKeyName(12, ResourceStrings.GetString(-389323353))
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(855, 58)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 342)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.AlertBarSubItem)
        '
        'ChangePasswordBarButtonItem
        '
        Me.ChangePasswordBarButtonItem.Caption = ResourceStrings.GetString(-389323535)
        Me.ChangePasswordBarButtonItem.Description = ResourceStrings.GetString(-389323628)
        Me.ChangePasswordBarButtonItem.Id = 49
        Me.ChangePasswordBarButtonItem.ImageOptions.LargeImageIndex = 24
        Me.ChangePasswordBarButtonItem.Name = ResourceStrings.GetString(-389322893)
        '
        'ProgramInfoBarButtonItem
        '
        Me.ProgramInfoBarButtonItem.Caption = ResourceStrings.GetString(-389322991)
        Me.ProgramInfoBarButtonItem.Description = ResourceStrings.GetString(-389322945)
        Me.ProgramInfoBarButtonItem.Id = 50
        Me.ProgramInfoBarButtonItem.ImageOptions.LargeImageIndex = 22
        Me.ProgramInfoBarButtonItem.Name = ResourceStrings.GetString(-389322772)
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = ResourceStrings.GetString(-389322867)
        Me.ExitBarButtonItem.Description = ResourceStrings.GetString(-389322819)
        Me.ExitBarButtonItem.Id = 51
        Me.ExitBarButtonItem.ImageOptions.LargeImageIndex = 18
        Me.ExitBarButtonItem.Name = ResourceStrings.GetString(-389323197)
        '
        'UserShortcutNavBarControl
        '
        Me.UserShortcutNavBarControl.ActiveGroup = Me.ShortcutNavBarGroup
        Me.UserShortcutNavBarControl.ContentButtonHint = Nothing
        Me.UserShortcutNavBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.UserShortcutNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.ShortcutNavBarGroup, Me.DirectAccessNavBarGroup})
        Me.UserShortcutNavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.AddShortcutNavBarItem})
        Me.UserShortcutNavBarControl.LargeImages = Me.LargeImage
        Me.UserShortcutNavBarControl.Location = New System.Drawing.Point(0, 58)
        Me.UserShortcutNavBarControl.Name = ResourceStrings.GetString(-389323141)
        Me.UserShortcutNavBarControl.OptionsNavPane.ExpandButtonMode = DevExpress.Utils.Controls.ExpandButtonMode.Inverted
        Me.UserShortcutNavBarControl.OptionsNavPane.ExpandedWidth = 140
        Me.UserShortcutNavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed
        Me.UserShortcutNavBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.UserShortcutNavBarControl.Size = New System.Drawing.Size(35, 342)
        Me.UserShortcutNavBarControl.SmallImages = Me.SmallImageStatus
        Me.UserShortcutNavBarControl.TabIndex = 11
        Me.UserShortcutNavBarControl.Text = ResourceStrings.GetString(-389323237)
        '
        'ShortcutNavBarGroup
        '
        Me.ShortcutNavBarGroup.Caption = ResourceStrings.GetString(-389323237)
        Me.ShortcutNavBarGroup.Expanded = True
        Me.ShortcutNavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.ShortcutNavBarGroup.ImageOptions.LargeImageIndex = 26
        Me.ShortcutNavBarGroup.ImageOptions.SmallImageIndex = 7
        Me.ShortcutNavBarGroup.Name = ResourceStrings.GetString(-389323212)
        '
        'DirectAccessNavBarGroup
        '
        Me.DirectAccessNavBarGroup.Caption = ResourceStrings.GetString(-389323050)
        Me.DirectAccessNavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.DirectAccessNavBarGroup.Hint = ResourceStrings.GetString(-389323023)
        Me.DirectAccessNavBarGroup.ImageOptions.LargeImageIndex = 27
        Me.DirectAccessNavBarGroup.ImageOptions.SmallImageIndex = 8
        Me.DirectAccessNavBarGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.AddShortcutNavBarItem)})
        Me.DirectAccessNavBarGroup.Name = ResourceStrings.GetString(-389323131)
        '
        'AddShortcutNavBarItem
        '
        Me.AddShortcutNavBarItem.Caption = ResourceStrings.GetString(-389323090)
        Me.AddShortcutNavBarItem.Hint = ResourceStrings.GetString(-389324479)
        Me.AddShortcutNavBarItem.ImageOptions.LargeImageIndex = 28
        Me.AddShortcutNavBarItem.ImageOptions.SmallImageIndex = 9
        Me.AddShortcutNavBarItem.Name = ResourceStrings.GetString(-389324437)
        '
        'AddShortcutContextMenuStrip
        '
        Me.AddShortcutContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoAccesoDirectoToolStripMenuItem})
        Me.AddShortcutContextMenuStrip.Name = ResourceStrings.GetString(-389324529)
        Me.AddShortcutContextMenuStrip.Size = New System.Drawing.Size(192, 26)
        '
        'NuevoAccesoDirectoToolStripMenuItem
        '
        Me.NuevoAccesoDirectoToolStripMenuItem.Name = ResourceStrings.GetString(-389324499)
        Me.NuevoAccesoDirectoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.NuevoAccesoDirectoToolStripMenuItem.Text = ResourceStrings.GetString(-389324301)
        '
        'ItemContextMenuStrip
        '
        Me.ItemContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem, Me.BorrarToolStripMenuItem, Me.ToolStripSeparator1, Me.PropiedadesToolStripMenuItem})
        Me.ItemContextMenuStrip.Name = ResourceStrings.GetString(-389324312)
        Me.ItemContextMenuStrip.Size = New System.Drawing.Size(140, 76)
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Name = ResourceStrings.GetString(-389324363)
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AbrirToolStripMenuItem.Text = ResourceStrings.GetString(-389324376)
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = ResourceStrings.GetString(-389324708)
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BorrarToolStripMenuItem.Text = ResourceStrings.GetString(-389324674)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = ResourceStrings.GetString(-389324703)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        'PropiedadesToolStripMenuItem
        '
        Me.PropiedadesToolStripMenuItem.Name = ResourceStrings.GetString(-389324776)
        Me.PropiedadesToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PropiedadesToolStripMenuItem.Text = ResourceStrings.GetString(-389324763)
        '
        'ShortcutContextMenuStrip
        '
        Me.ShortcutContextMenuStrip.ItemLinks.Add(Me.ExitBarButtonItem)
        Me.ShortcutContextMenuStrip.Name = ResourceStrings.GetString(-389324589)
        Me.ShortcutContextMenuStrip.Ribbon = Me.RibbonControl
        '
        'AlertBarSubItem
        '
        Me.AlertBarSubItem.Caption = ResourceStrings.GetString(-389324595)
        Me.AlertBarSubItem.Id = 54
        Me.AlertBarSubItem.ImageOptions.ImageIndex = 11
        Me.AlertBarSubItem.ImageOptions.LargeImageIndex = 25
        Me.AlertBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangePasswordBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgramInfoBarButtonItem)})
        Me.AlertBarSubItem.Name = ResourceStrings.GetString(-389324569)
        '
        'CtrL_Alertas1
        '
        Me.CtrL_Alertas1.Alertas = Nothing
        Me.CtrL_Alertas1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrL_Alertas1.Location = New System.Drawing.Point(607, 207)
        Me.CtrL_Alertas1.Name = ResourceStrings.GetString(-389324645)
        Me.CtrL_Alertas1.Size = New System.Drawing.Size(242, 153)
        Me.CtrL_Alertas1.TabIndex = 12
        Me.CtrL_Alertas1.Visible = False
        '
        'MainMenuForm
        '
        Me.Appearance.Image = CType(resources.GetObject(ResourceStrings.GetString(-389324617)), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(902, 420)
        Me.Controls.Add(Me.CtrL_Alertas1)
        Me.Controls.Add(Me.UserShortcutNavBarControl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconOptions.Icon = CType(resources.GetObject(ResourceStrings.GetString(-389323947)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = ResourceStrings.GetString(-389323917)
        Me.Text = ResourceStrings.GetString(-389323934)
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.XtraMinetraToolBar1, 0)
        Me.Controls.SetChildIndex(Me.UserShortcutNavBarControl, 0)
        Me.Controls.SetChildIndex(Me.CtrL_Alertas1, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserShortcutNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddShortcutContextMenuStrip.ResumeLayout(False)
        Me.ItemContextMenuStrip.ResumeLayout(False)
        CType(Me.ShortcutContextMenuStrip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ChangePasswordBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProgramInfoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UserShortcutNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents ShortcutNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents DirectAccessNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents AddShortcutNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents AddShortcutContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuevoAccesoDirectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropiedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShortcutContextMenuStrip As DevExpress.XtraBars.PopupMenu
    Friend WithEvents AlertBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents CtrL_Alertas1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.CTRL_Alertas

#End Region

End Class
