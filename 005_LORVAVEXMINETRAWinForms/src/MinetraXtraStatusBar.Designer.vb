<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraXtraStatusBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MinetraXtraStatusBar))
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar = New DevExpress.XtraBars.Bar()
        Me.FormBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar})
        Me.BarManager.DockControls.Add(Me.BarDockControl1)
        Me.BarManager.DockControls.Add(Me.BarDockControl2)
        Me.BarManager.DockControls.Add(Me.BarDockControl3)
        Me.BarManager.DockControls.Add(Me.BarDockControl4)
        Me.BarManager.Form = Me
        Me.BarManager.Images = Me.ImageCollection
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormBarStaticItem, Me.VersionBarStaticItem, Me.UserBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem})
        Me.BarManager.MaxItemId = 5
        Me.BarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar})
        Me.BarManager.StatusBar = Me.Bar
        '
        'Bar
        '
        Me.Bar.BarName = "Barra de estado personalizada"
        Me.Bar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar.DockCol = 0
        Me.Bar.DockRow = 0
        Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.VersionBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.UserBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgramMessageBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgressBarEditItem)})
        Me.Bar.OptionsBar.AllowQuickCustomization = False
        Me.Bar.OptionsBar.DrawDragBorder = False
        Me.Bar.OptionsBar.UseWholeRow = True
        Me.Bar.Text = "Barra de estado personalizada"
        '
        'FormBarStaticItem
        '
        Me.FormBarStaticItem.Caption = "Formulario"
        Me.FormBarStaticItem.Id = 0
        Me.FormBarStaticItem.ImageIndex = 3
        Me.FormBarStaticItem.Name = "FormBarStaticItem"
        Me.FormBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem7.Text = "Formulario"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica cuál es el formulario actual"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Presione la tecla <b>F1</b> para obtener ayuda"
        SuperToolTip2.Items.Add(ToolTipTitleItem7)
        SuperToolTip2.Items.Add(ToolTipItem1)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        Me.FormBarStaticItem.SuperTip = SuperToolTip2
        Me.FormBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "Versión"
        Me.VersionBarStaticItem.Id = 1
        Me.VersionBarStaticItem.ImageIndex = 1
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        Me.VersionBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Text = "Versión"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica la versión que está en uso"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Presione la tecla <b>F1</b> para obtener ayuda"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem2)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.VersionBarStaticItem.SuperTip = SuperToolTip3
        Me.VersionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'UserBarStaticItem
        '
        Me.UserBarStaticItem.Caption = "Usuario"
        Me.UserBarStaticItem.Id = 2
        Me.UserBarStaticItem.ImageIndex = 2
        Me.UserBarStaticItem.Name = "UserBarStaticItem"
        Me.UserBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem9.Text = "Usuario"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica el usuario actual"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Presione la tecla <b>F1</b> para obtener ayuda"
        SuperToolTip4.Items.Add(ToolTipTitleItem9)
        SuperToolTip4.Items.Add(ToolTipItem3)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem10)
        Me.UserBarStaticItem.SuperTip = SuperToolTip4
        Me.UserBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ProgramMessageBarStaticItem.Caption = "Mensaje del programa"
        Me.ProgramMessageBarStaticItem.Id = 3
        Me.ProgramMessageBarStaticItem.ImageIndex = 0
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        Me.ProgramMessageBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem8.Text = "Mensaje"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica el estatus del sistema"
        ToolTipTitleItem11.LeftIndent = 6
        ToolTipTitleItem11.Text = "Presione la tecla <b>F1</b> para obtener ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem8)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip1.Items.Add(ToolTipTitleItem11)
        Me.ProgramMessageBarStaticItem.SuperTip = SuperToolTip1
        Me.ProgramMessageBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        Me.ProgramMessageBarStaticItem.Width = 32
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ProgressBarEditItem.Caption = "Barra de progreso"
        Me.ProgressBarEditItem.Edit = Me.ProgressRepositoryItemProgressBar
        Me.ProgressBarEditItem.Id = 4
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        Me.ProgressBarEditItem.Width = 75
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        Me.ProgressRepositoryItemProgressBar.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.ProgressRepositoryItemProgressBar.Step = 1
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "message")
        Me.ImageCollection.Images.SetKeyName(1, "version")
        Me.ImageCollection.Images.SetKeyName(2, "user")
        Me.ImageCollection.Images.SetKeyName(3, "form")
        '
        'MinetraXtraStatusBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Name = "MinetraXtraStatusBar"
        Me.Size = New System.Drawing.Size(714, 27)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents FormBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents UserBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

End Class
