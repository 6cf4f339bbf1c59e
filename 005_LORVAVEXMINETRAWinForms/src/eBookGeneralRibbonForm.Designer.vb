<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eBookGeneralRibbonForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Protected components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eBookGeneralRibbonForm))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.GeneralSmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BarButtonItem5LargeAndSmall = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItemToRight = New DevExpress.XtraBars.BarStaticItem()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.eArrow48
        Me.RibbonControl.AutoSizeItems = True
        Me.RibbonControl.ButtonGroupsVertAlign = DevExpress.Utils.VertAlignment.Center
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Images = Me.GeneralSmallImageCollection
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.RibbonControl.SearchEditItem, Me.FormNameBarStaticItem, Me.ExitBarButtonItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem, Me.BarButtonItem5LargeAndSmall, Me.BarStaticItemToRight})
        Me.RibbonControl.ItemsVertAlign = DevExpress.Utils.VertAlignment.Center
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.TabletOffice
        Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Size = New System.Drawing.Size(780, 58)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "s_power.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "AppUser_48x48.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Check item 1.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "15_ImageInclusion.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Settings_16x16.png")
        '
        'FormNameBarStaticItem
        '
        Me.FormNameBarStaticItem.Caption = "FormName"
        Me.FormNameBarStaticItem.Description = "FormName"
        Me.FormNameBarStaticItem.Id = 0
        Me.FormNameBarStaticItem.ImageOptions.ImageIndex = 2
        Me.FormNameBarStaticItem.ItemAppearance.Normal.Options.UseBorderColor = True
        Me.FormNameBarStaticItem.Name = "FormNameBarStaticItem"
        Me.FormNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Nombre del Formulario"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Muestra el nombre del formulario activo. El nombre del formulario se utiliza par" & _
    "a fines de mantenimiento. Esta propiedad no puede ser cambiada, sólo muestra la " & _
    "información."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Sistema MINETRA v5"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.FormNameBarStaticItem.SuperTip = SuperToolTip1
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarButtonItem.Caption = "Salir"
        Me.ExitBarButtonItem.Description = "Salir del Formulario"
        Me.ExitBarButtonItem.Id = 1
        Me.ExitBarButtonItem.ImageOptions.ImageIndex = 0
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        ToolTipTitleItem3.Text = "Salir"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Cierra el formulario y regresa a la pantalla principal del sistema."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Sistema MINETRA v5"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem3)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExitBarButtonItem.SuperTip = SuperToolTip2
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "Versión"
        Me.VersionBarStaticItem.Description = "Versión del Sistema"
        Me.VersionBarStaticItem.Id = 2
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        ToolTipTitleItem5.Text = "Versión del Sistema"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Muestra el número de Versión actual del Sistema MINETRA v5 que está utilizando."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Sistema MINETRA v5"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem4)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.VersionBarStaticItem.SuperTip = SuperToolTip3
        '
        'UserNameBarStaticItem
        '
        Me.UserNameBarStaticItem.Caption = "Usuario"
        Me.UserNameBarStaticItem.Description = "Nombre del Usuario"
        Me.UserNameBarStaticItem.Id = 3
        Me.UserNameBarStaticItem.ImageOptions.ImageIndex = 1
        Me.UserNameBarStaticItem.Name = "UserNameBarStaticItem"
        Me.UserNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem7.Text = "Usuario logeado"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Muestra el nombre completo del usuario que está utilizando actualmente el sistema" & _
    "."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Sistema MINETRA v5"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem5)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.UserNameBarStaticItem.SuperTip = SuperToolTip4
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ProgramMessageBarStaticItem.Caption = "Mensaje del programa"
        Me.ProgramMessageBarStaticItem.Description = "Mensaje del programa"
        Me.ProgramMessageBarStaticItem.Id = 4
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        ToolTipTitleItem9.Text = "Mensaje del programa"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Muestra un mensaje del estado del programa."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Sistema MINETRA v5"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem6)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ProgramMessageBarStaticItem.SuperTip = SuperToolTip5
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ProgressBarEditItem.Edit = Me.RepositoryItemProgressBar1
        Me.ProgressBarEditItem.Id = 5
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'BarButtonItem5LargeAndSmall
        '
        Me.BarButtonItem5LargeAndSmall.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItem5LargeAndSmall.Caption = "Ayuda"
        Me.BarButtonItem5LargeAndSmall.Description = "Carga la pantalla de documentación."
        Me.BarButtonItem5LargeAndSmall.Id = 6
        Me.BarButtonItem5LargeAndSmall.ImageOptions.ImageIndex = 3
        Me.BarButtonItem5LargeAndSmall.Name = "BarButtonItem5LargeAndSmall"
        ToolTipTitleItem11.Text = "Ayuda"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Carga la pantalla de documentación."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Sistema MINETRA v5"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem1)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarButtonItem5LargeAndSmall.SuperTip = SuperToolTip6
        '
        'BarStaticItemToRight
        '
        Me.BarStaticItemToRight.Caption = "BarStaticItem3 hacia:"
        Me.BarStaticItemToRight.Id = 9
        Me.BarStaticItemToRight.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.MinetraButtons_Finished.transparent_24x24
        Me.BarStaticItemToRight.ImageOptions.LargeImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.MinetraButtons_Finished.transparent_60x45
        Me.BarStaticItemToRight.Name = "BarStaticItemToRight"
        Me.BarStaticItemToRight.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.FormNameBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.VersionBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.UserNameBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItemToRight)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgramMessageBarStaticItem)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 555)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(780, 24)
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 58)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(780, 497)
        Me.ClientPanel.TabIndex = 2
        '
        'eBookGeneralRibbonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IconOptions.Icon = CType(resources.GetObject("eBookGeneralRibbonForm.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "eBookGeneralRibbonForm"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Public WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Public WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents GeneralSmallImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Public WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Public WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem5LargeAndSmall As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItemToRight As DevExpress.XtraBars.BarStaticItem
End Class
