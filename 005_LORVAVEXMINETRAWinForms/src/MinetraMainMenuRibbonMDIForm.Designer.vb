<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraMainMenuRibbonMDIForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.MainApplicationMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SmallImageStatus = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MainDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.blblForma = New DevExpress.XtraBars.BarStaticItem()
        Me.blblUsuario = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.blblVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.blblProyecto = New DevExpress.XtraBars.BarStaticItem()
        Me.MailboxBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.FlagsBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.AlertBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ActualTimeBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.MainAlertControl = New DevExpress.XtraBars.Alerter.AlertControl(Me.components)
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.XtraMinetraToolBar1 = New LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.Images = Me.SmallImageStatus
        Me.RibbonControl.LargeImages = Me.LargeImage
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.blblForma, Me.blblVersion, Me.blblUsuario, Me.blblProyecto, Me.ProgramMessageBarStaticItem, Me.MailboxBarStaticItem, Me.FlagsBarStaticItem, Me.ProgressBarEditItem, Me.AlertBarStaticItem, Me.ActualTimeBarStaticItem})
        Me.RibbonControl.RepositoryItems.Add(Me.RepositoryItemProgressBar1)
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.Name = "MainApplicationMenu"
        Me.MainApplicationMenu.Ribbon = Me.RibbonControl
        '
        'Status bar items
        '
        Me.blblForma.Id = 1
        Me.blblForma.Name = "blblForma"
        Me.blblUsuario.Id = 2
        Me.blblUsuario.Name = "blblUsuario"
        Me.ProgramMessageBarStaticItem.Id = 3
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        Me.blblVersion.Id = 4
        Me.blblVersion.Name = "blblVersion"
        Me.blblProyecto.Id = 5
        Me.blblProyecto.Name = "blblProyecto"
        Me.MailboxBarStaticItem.Id = 6
        Me.MailboxBarStaticItem.Name = "MailboxBarStaticItem"
        Me.FlagsBarStaticItem.Id = 7
        Me.FlagsBarStaticItem.Name = "FlagsBarStaticItem"
        Me.ProgressBarEditItem.Edit = Me.RepositoryItemProgressBar1
        Me.ProgressBarEditItem.Id = 8
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        Me.AlertBarStaticItem.Id = 9
        Me.AlertBarStaticItem.Name = "AlertBarStaticItem"
        Me.AlertBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ActualTimeBarStaticItem.Id = 10
        Me.ActualTimeBarStaticItem.Name = "ActualTimeBarStaticItem"
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblForma)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblVersion)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblUsuario)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblProyecto)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgramMessageBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.MailboxBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.FlagsBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgressBarEditItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.AlertBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ActualTimeBarStaticItem)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraMinetraToolBar1.Name = "XtraMinetraToolBar1"
        '
        'MinetraMainMenuRibbonMDIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.XtraMinetraToolBar1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IsMdiContainer = True
        Me.Name = "MinetraMainMenuRibbonMDIForm"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Public WithEvents MainApplicationMenu As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Public WithEvents LargeImage As DevExpress.Utils.ImageCollection
    Public WithEvents SmallImageStatus As DevExpress.Utils.ImageCollection
    Public WithEvents MainDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Public WithEvents blblForma As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblUsuario As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblVersion As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblProyecto As DevExpress.XtraBars.BarStaticItem
    Public WithEvents MailboxBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents FlagsBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents AlertBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ActualTimeBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Public WithEvents MainAlertControl As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents XtraMinetraToolBar1 As LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar
End Class
