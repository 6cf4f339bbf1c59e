<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraMinetraToolBar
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraMinetraToolBar))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem2 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem3 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem4 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem5 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem6 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem9 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem7 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem8 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarLargeButtonItem10 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem11 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem12 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4})
        Me.BarManager1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory(y.a(183326510), New System.Guid(y.a(183416535)))})
        Me.BarManager1.DockControls.Add(Me.BarDockControl2)
        Me.BarManager1.DockControls.Add(Me.BarDockControl4)
        Me.BarManager1.DockControls.Add(Me.BarDockControl5)
        Me.BarManager1.DockControls.Add(Me.BarDockControl6)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarLargeButtonItem1, Me.BarLargeButtonItem2, Me.BarLargeButtonItem3, Me.BarLargeButtonItem4, Me.BarLargeButtonItem5, Me.BarLargeButtonItem6, Me.BarLargeButtonItem7, Me.BarLargeButtonItem8, Me.BarLargeButtonItem10, Me.BarLargeButtonItem11, Me.BarLargeButtonItem12, Me.ExitBarLargeButtonItem, Me.BarLargeButtonItem9})
        Me.BarManager1.LargeImages = Me.ImageCollection2
        Me.BarManager1.MaxItemId = 13
        '
        'Bar4
        '
        Me.Bar4.BarAppearance.Normal.Options.UseTextOptions = True
        Me.Bar4.BarAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.Bar4.BarItemHorzIndent = 0
        Me.Bar4.BarName = y.a(183263869)
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Left
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DisableClose = True
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = y.a(183326510)
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = y.a(183416578)
        Me.BarLargeButtonItem1.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem1.Id = 0
        Me.BarLargeButtonItem1.ImageOptions.LargeImageIndex = 21
        Me.BarLargeButtonItem1.Name = y.a(183416590)
        Me.BarLargeButtonItem1.ShowCaptionOnBar = False
        ToolTipTitleItem1.Text = y.a(183298178)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = y.a(183416606)
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = y.a(183253665)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarLargeButtonItem1.SuperTip = SuperToolTip1
        '
        'BarLargeButtonItem2
        '
        Me.BarLargeButtonItem2.Caption = y.a(183416716)
        Me.BarLargeButtonItem2.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem2.Id = 1
        Me.BarLargeButtonItem2.ImageOptions.LargeImageIndex = 19
        Me.BarLargeButtonItem2.Name = y.a(183416802)
        Me.BarLargeButtonItem2.ShowCaptionOnBar = False
        ToolTipTitleItem3.Text = y.a(183298241)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = y.a(183416820)
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = y.a(183253665)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarLargeButtonItem2.SuperTip = SuperToolTip2
        '
        'BarLargeButtonItem3
        '
        Me.BarLargeButtonItem3.Caption = y.a(183262164)
        Me.BarLargeButtonItem3.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem3.Id = 2
        Me.BarLargeButtonItem3.ImageOptions.LargeImageIndex = 20
        Me.BarLargeButtonItem3.Name = y.a(183416793)
        Me.BarLargeButtonItem3.ShowCaptionOnBar = False
        ToolTipTitleItem5.Text = y.a(183262164)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = y.a(183415858)
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = y.a(183253665)
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarLargeButtonItem3.SuperTip = SuperToolTip3
        '
        'BarLargeButtonItem4
        '
        Me.BarLargeButtonItem4.Caption = y.a(183268437)
        Me.BarLargeButtonItem4.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem4.Id = 3
        Me.BarLargeButtonItem4.ImageOptions.LargeImageIndex = 18
        Me.BarLargeButtonItem4.Name = y.a(183415819)
        Me.BarLargeButtonItem4.ShowCaptionOnBar = False
        ToolTipTitleItem7.Text = y.a(183415832)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = y.a(183415922)
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = y.a(183253665)
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarLargeButtonItem4.SuperTip = SuperToolTip4
        '
        'BarLargeButtonItem5
        '
        Me.BarLargeButtonItem5.Caption = y.a(183275923)
        Me.BarLargeButtonItem5.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem5.Id = 4
        Me.BarLargeButtonItem5.ImageOptions.LargeImageIndex = 23
        Me.BarLargeButtonItem5.Name = y.a(183416052)
        Me.BarLargeButtonItem5.ShowCaptionOnBar = False
        ToolTipTitleItem9.Text = y.a(183298452)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = y.a(183416008)
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = y.a(183253665)
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarLargeButtonItem5.SuperTip = SuperToolTip5
        '
        'BarLargeButtonItem6
        '
        Me.BarLargeButtonItem6.Caption = y.a(183416176)
        Me.BarLargeButtonItem6.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem6.Id = 5
        Me.BarLargeButtonItem6.ImageOptions.LargeImageIndex = 26
        Me.BarLargeButtonItem6.Name = y.a(183416130)
        Me.BarLargeButtonItem6.ShowCaptionOnBar = False
        ToolTipTitleItem11.Text = y.a(183298515)
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = y.a(183416144)
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = y.a(183253665)
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarLargeButtonItem6.SuperTip = SuperToolTip6
        '
        'BarLargeButtonItem9
        '
        Me.BarLargeButtonItem9.Caption = y.a(183416221)
        Me.BarLargeButtonItem9.Id = 12
        Me.BarLargeButtonItem9.ImageOptions.LargeImageIndex = 25
        Me.BarLargeButtonItem9.Name = y.a(183416301)
        Me.BarLargeButtonItem9.ShowCaptionOnBar = False
        ToolTipTitleItem13.Text = y.a(183416221)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = y.a(183416270)
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = y.a(183253665)
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BarLargeButtonItem9.SuperTip = SuperToolTip7
        '
        'BarLargeButtonItem7
        '
        Me.BarLargeButtonItem7.Caption = y.a(183286236)
        Me.BarLargeButtonItem7.CategoryGuid = New System.Guid(y.a(183416535))
        Me.BarLargeButtonItem7.Id = 6
        Me.BarLargeButtonItem7.ImageOptions.LargeImageIndex = 27
        Me.BarLargeButtonItem7.Name = y.a(183413263)
        Me.BarLargeButtonItem7.ShowCaptionOnBar = False
        ToolTipTitleItem15.Text = y.a(183286236)
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = y.a(183413276)
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = y.a(183253665)
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.BarLargeButtonItem7.SuperTip = SuperToolTip8
        '
        'BarLargeButtonItem8
        '
        Me.BarLargeButtonItem8.Caption = y.a(183413325)
        Me.BarLargeButtonItem8.Id = 7
        Me.BarLargeButtonItem8.ImageOptions.LargeImageIndex = 22
        Me.BarLargeButtonItem8.Name = y.a(183413413)
        Me.BarLargeButtonItem8.ShowCaptionOnBar = False
        ToolTipTitleItem17.Text = y.a(183413432)
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = y.a(183413399)
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = y.a(183253665)
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.BarLargeButtonItem8.SuperTip = SuperToolTip9
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Caption = y.a(183247341)
        Me.ExitBarLargeButtonItem.Id = 11
        Me.ExitBarLargeButtonItem.ImageOptions.LargeImageIndex = 24
        Me.ExitBarLargeButtonItem.Name = y.a(183326570)
        Me.ExitBarLargeButtonItem.ShowCaptionOnBar = False
        ToolTipTitleItem19.Text = y.a(183247341)
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = y.a(183413542)
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = y.a(183253665)
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.ExitBarLargeButtonItem.SuperTip = SuperToolTip10
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Manager = Me.BarManager1
        Me.BarDockControl2.Size = New System.Drawing.Size(47, 0)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl4.Location = New System.Drawing.Point(0, 473)
        Me.BarDockControl4.Manager = Me.BarManager1
        Me.BarDockControl4.Size = New System.Drawing.Size(47, 0)
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Me.BarManager1
        Me.BarDockControl5.Size = New System.Drawing.Size(60, 473)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl6.Location = New System.Drawing.Point(47, 0)
        Me.BarDockControl6.Manager = Me.BarManager1
        Me.BarDockControl6.Size = New System.Drawing.Size(0, 473)
        '
        'BarLargeButtonItem10
        '
        Me.BarLargeButtonItem10.Caption = y.a(183416578)
        Me.BarLargeButtonItem10.Id = 8
        Me.BarLargeButtonItem10.Name = y.a(183413530)
        '
        'BarLargeButtonItem11
        '
        Me.BarLargeButtonItem11.Caption = y.a(183416716)
        Me.BarLargeButtonItem11.Id = 9
        Me.BarLargeButtonItem11.Name = y.a(183413616)
        '
        'BarLargeButtonItem12
        '
        Me.BarLargeButtonItem12.Caption = y.a(183262164)
        Me.BarLargeButtonItem12.Id = 10
        Me.BarLargeButtonItem12.ImageOptions.LargeImageIndex = 4
        Me.BarLargeButtonItem12.Name = y.a(183413583)
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject(y.a(183308963)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, y.a(183413682))
        Me.ImageCollection2.Images.SetKeyName(1, y.a(183413647))
        Me.ImageCollection2.Images.SetKeyName(2, y.a(183413738))
        Me.ImageCollection2.Images.SetKeyName(3, y.a(183413703))
        Me.ImageCollection2.Images.SetKeyName(4, y.a(183412768))
        Me.ImageCollection2.Images.SetKeyName(5, y.a(183412797))
        Me.ImageCollection2.Images.SetKeyName(6, y.a(183412763))
        Me.ImageCollection2.Images.SetKeyName(7, y.a(183412844))
        Me.ImageCollection2.Images.SetKeyName(8, y.a(183308473))
        Me.ImageCollection2.Images.SetKeyName(9, y.a(183373844))
        Me.ImageCollection2.Images.SetKeyName(10, y.a(183412806))
        Me.ImageCollection2.Images.SetKeyName(11, y.a(183412817))
        Me.ImageCollection2.Images.SetKeyName(12, y.a(183412914))
        Me.ImageCollection2.Images.SetKeyName(13, y.a(183412877))
        Me.ImageCollection2.Images.SetKeyName(14, y.a(183412979))
        Me.ImageCollection2.Images.SetKeyName(15, y.a(183412937))
        Me.ImageCollection2.Images.SetKeyName(16, y.a(183413033))
        Me.ImageCollection2.Images.SetKeyName(17, y.a(183413010))
        Me.ImageCollection2.Images.SetKeyName(18, y.a(183413100))
        Me.ImageCollection2.Images.SetKeyName(19, y.a(183413057))
        Me.ImageCollection2.Images.SetKeyName(20, y.a(183413154))
        Me.ImageCollection2.Images.SetKeyName(21, y.a(183413179))
        Me.ImageCollection2.Images.SetKeyName(22, y.a(183413139))
        Me.ImageCollection2.Images.SetKeyName(23, y.a(183413227))
        Me.ImageCollection2.Images.SetKeyName(24, y.a(183413190))
        Me.ImageCollection2.Images.SetKeyName(25, y.a(183413208))
        Me.ImageCollection2.Images.SetKeyName(26, y.a(183414320))
        Me.ImageCollection2.Images.SetKeyName(27, y.a(183414293))
        '
        'XtraMinetraToolBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BarDockControl5)
        Me.Controls.Add(Me.BarDockControl6)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Name = y.a(183414392)
        Me.Size = New System.Drawing.Size(47, 473)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl6 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem2 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem3 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem4 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem5 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem6 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem7 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem8 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem10 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem11 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem12 As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem9 As DevExpress.XtraBars.BarLargeButtonItem

End Class
