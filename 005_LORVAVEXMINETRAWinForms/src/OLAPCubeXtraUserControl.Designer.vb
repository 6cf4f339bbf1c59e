Imports LORVAVEX.MINETRA.WinForms.eBook.CustomReportObjects
Imports LORVAVEX.MINETRA.Core
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OLAPCubeXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OLAPCubeXtraUserControl))
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.btnCreateReport = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.mainbar = New DevExpress.XtraBars.Bar()
        Me.lblText = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MinetraXtraStatusBar = New LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar()
        Me.barStatic = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.PivotGridControl = New DevExpress.XtraPivotGrid.PivotGridControl()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barStatic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PivotGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.SkinName = "iMaginary"
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.mainbar})
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Images = Me.imageCollection
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.lblText, Me.btnCreateReport, Me.BarLargeButtonItem})
        Me.BarManager.MainMenu = Me.mainbar
        Me.BarManager.MaxItemId = 10
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Modelli di Report"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCreateReport)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Modelli di Report"
        '
        'BarLargeButtonItem
        '
        Me.BarLargeButtonItem.Caption = "Modelli di Report"
        Me.BarLargeButtonItem.Id = 9
        Me.BarLargeButtonItem.ImageIndex = 7
        Me.BarLargeButtonItem.Name = "BarLargeButtonItem"
        Me.BarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.BarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnCreateReport
        '
        Me.btnCreateReport.Caption = "Crea Report"
        Me.btnCreateReport.Id = 5
        Me.btnCreateReport.ImageIndex = 4
        Me.btnCreateReport.Name = "btnCreateReport"
        Me.btnCreateReport.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.btnCreateReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mainbar
        '
        Me.mainbar.BarName = "Main Menu"
        Me.mainbar.DockCol = 0
        Me.mainbar.DockRow = 0
        Me.mainbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.lblText)})
        Me.mainbar.OptionsBar.AllowQuickCustomization = False
        Me.mainbar.OptionsBar.DrawDragBorder = False
        Me.mainbar.OptionsBar.MultiLine = True
        Me.mainbar.OptionsBar.UseWholeRow = True
        Me.mainbar.Text = "Main Menu"
        '
        'lblText
        '
        Me.lblText.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lblText.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Appearance.Options.UseFont = True
        Me.lblText.Caption = "OLAP Cube"
        Me.lblText.Id = 0
        Me.lblText.Name = "lblText"
        Me.lblText.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'imageCollection
        '
        Me.imageCollection.ImageStream = CType(resources.GetObject("imageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection.Images.SetKeyName(0, "SpreadsheetsTimesBackground.png")
        Me.imageCollection.Images.SetKeyName(1, "MagnifierInactive.png")
        Me.imageCollection.Images.SetKeyName(2, "loaddesc.png")
        Me.imageCollection.Images.SetKeyName(3, "All_Time_Periods.bmp")
        Me.imageCollection.Images.SetKeyName(4, "foto_1.ico")
        Me.imageCollection.Images.SetKeyName(5, "Get_Method.ico")
        Me.imageCollection.Images.SetKeyName(6, "Create_MultiValue_Row.bmp")
        Me.imageCollection.Images.SetKeyName(7, "Clear.bmp")
        '
        'MinetraXtraStatusBar
        '
        Me.MinetraXtraStatusBar.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinetraXtraStatusBar.Appearance.Options.UseFont = True
        Me.MinetraXtraStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MinetraXtraStatusBar.FormName = "OLAPCubeXtraUserControl"
        Me.MinetraXtraStatusBar.Location = New System.Drawing.Point(0, 252)
        Me.MinetraXtraStatusBar.Name = "MinetraXtraStatusBar"
        Me.MinetraXtraStatusBar.ProgramMessage = "Messaggio Testuale"
        '
        'barStatic
        '
        Me.barStatic.Name = "barStatic"
        Me.barStatic.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.barStatic.Step = 1
        Me.MinetraXtraStatusBar.ProgressRepositoryItemProgressBar = Me.barStatic
        Me.MinetraXtraStatusBar.Size = New System.Drawing.Size(407, 22)
        Me.MinetraXtraStatusBar.TabIndex = 5
        Me.MinetraXtraStatusBar.UserName = "Nome Utente"
        Me.MinetraXtraStatusBar.Version = "Versione DB"
        '
        'PivotGridControl
        '
        Me.PivotGridControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.PivotGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl.Location = New System.Drawing.Point(0, 65)
        Me.PivotGridControl.Name = "PivotGridControl"
        Me.PivotGridControl.OptionsBehavior.BestFitMode = DevExpress.XtraPivotGrid.PivotGridBestFitMode.FieldValue
        Me.PivotGridControl.Size = New System.Drawing.Size(407, 187)
        Me.PivotGridControl.TabIndex = 6
        '
        'OLAPCubeXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PivotGridControl)
        Me.Controls.Add(Me.MinetraXtraStatusBar)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "OLAPCubeXtraUserControl"
        Me.Size = New System.Drawing.Size(407, 274)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barStatic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PivotGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents btnCreateReport As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents mainbar As DevExpress.XtraBars.Bar
    Friend WithEvents lblText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents MinetraXtraStatusBar As LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar
    Friend WithEvents PivotGridControl As DevExpress.XtraPivotGrid.PivotGridControl
    Private WithEvents barStatic As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

End Class
