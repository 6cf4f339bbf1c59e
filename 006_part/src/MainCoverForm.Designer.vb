Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial NotInheritable Class MainCoverForm
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarSubItem48 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem49 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem50 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem51 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem52 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem53 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem55 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem54 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem56 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem57 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem58 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem59 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem60 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem61 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem62 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem63 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem64 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem65 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem66 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem67 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem68 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem69 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem70 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem71 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem72 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem73 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem74 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem75 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem76 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem77 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem78 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem79 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem80 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem81 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem82 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem83 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem84 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem85 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem86 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem87 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem88 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem89 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem90 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem91 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem92 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem93 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem94 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem96 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem97 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem98 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem99 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem100 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem101 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem102 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem106 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem108 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem110 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem111 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem112 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem113 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem114 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem115 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem116 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem117 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem119 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem120 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem121 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem122 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem123 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem124 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem126 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem127 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem128 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem130 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem131 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem133 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem134 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem135 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem136 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem137 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem138 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem139 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem140 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem141 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem142 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem143 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem144 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem145 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem146 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem144B As DevExpress.XtraBars.BarButtonItem

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainCoverForm))
        Me.BarSubItem48 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem53 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem55 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem56 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem57 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem58 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem59 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem54 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem60 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem72 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem73 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem74 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem75 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem143 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem62 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem69 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem71 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem145 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem98 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem144 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem135 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem101 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem136 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem102 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem106 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem108 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem130 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem120 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem139 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem49 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem78 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem79 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem134 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem63 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem64 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem92 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem66 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem91 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem110 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem93 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem97 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem65 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem90 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem67 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem68 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem70 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem61 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem76 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem77 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem50 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem80 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem81 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem140 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem141 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem142 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem51 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem127 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem137 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem100 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem82 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem52 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem113 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem133 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem138 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem114 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem84 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem85 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem86 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem87 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem88 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem89 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem99 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem94 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem96 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem131 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem83 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem111 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem112 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem115 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem116 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem117 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem119 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem121 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem122 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem123 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem124 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem126 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem128 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem146 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem144B = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject(StringResources.a(-439549751)), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSubItem48, Me.BarSubItem49, Me.BarSubItem50, Me.BarSubItem51, Me.BarSubItem52, Me.BarSubItem53, Me.BarSubItem54, Me.BarButtonItem55, Me.BarButtonItem56, Me.BarButtonItem57, Me.BarButtonItem58, Me.BarButtonItem59, Me.BarSubItem60, Me.BarSubItem61, Me.BarButtonItem62, Me.BarButtonItem63, Me.BarButtonItem64, Me.BarSubItem65, Me.BarButtonItem66, Me.BarButtonItem67, Me.BarButtonItem68, Me.BarButtonItem69, Me.BarButtonItem70, Me.BarButtonItem71, Me.BarButtonItem72, Me.BarButtonItem73, Me.BarButtonItem74, Me.BarButtonItem75, Me.BarButtonItem76, Me.BarButtonItem77, Me.BarButtonItem78, Me.BarButtonItem79, Me.BarButtonItem80, Me.BarButtonItem81, Me.BarButtonItem82, Me.BarButtonItem83, Me.BarButtonItem84, Me.BarButtonItem85, Me.BarButtonItem86, Me.BarButtonItem87, Me.BarButtonItem88, Me.BarButtonItem89, Me.BarButtonItem90, Me.BarButtonItem91, Me.BarButtonItem92, Me.BarButtonItem93, Me.BarButtonItem94, Me.BarButtonItem96, Me.BarButtonItem97, Me.BarButtonItem98, Me.BarButtonItem99, Me.BarButtonItem100, Me.BarButtonItem101, Me.BarButtonItem102, Me.BarButtonItem106, Me.BarButtonItem108, Me.BarButtonItem110, Me.BarButtonItem111, Me.BarButtonItem112, Me.BarSubItem113, Me.BarSubItem114, Me.BarSubItem115, Me.BarButtonItem116, Me.BarButtonItem117, Me.BarSubItem119, Me.BarButtonItem120, Me.BarButtonItem121, Me.BarSubItem122, Me.BarButtonItem123, Me.BarButtonItem124, Me.BarButtonItem126, Me.BarButtonItem127, Me.BarButtonItem128, Me.BarButtonItem130, Me.BarButtonItem131, Me.BarButtonItem133, Me.BarSubItem134, Me.BarSubItem135, Me.BarButtonItem136, Me.BarButtonItem137, Me.BarButtonItem138, Me.BarButtonItem139, Me.BarSubItem140, Me.BarButtonItem141, Me.BarButtonItem142, Me.BarButtonItem143, Me.BarButtonItem144, Me.BarSubItem145, Me.BarButtonItem146, Me.BarButtonItem144B})
        Me.RibbonControl.MaxItemId = 148
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(704, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject(StringResources.a(-439549647)), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, StringResources.a(-439549676))
        Me.LargeImage.Images.SetKeyName(1, StringResources.a(-439549578))
        Me.LargeImage.Images.SetKeyName(2, StringResources.a(-439549614))
        Me.LargeImage.Images.SetKeyName(3, StringResources.a(-439549554))
        Me.LargeImage.Images.SetKeyName(4, StringResources.a(-439549458))
        Me.LargeImage.Images.SetKeyName(5, StringResources.a(-439549491))
        Me.LargeImage.Images.SetKeyName(6, StringResources.a(-439548354))
        Me.LargeImage.Images.SetKeyName(7, StringResources.a(-439548408))
        Me.LargeImage.Images.SetKeyName(8, StringResources.a(-439548397))
        Me.LargeImage.Images.SetKeyName(9, StringResources.a(-439548320))
        Me.LargeImage.Images.SetKeyName(10, StringResources.a(-439548347))
        Me.LargeImage.Images.SetKeyName(11, StringResources.a(-439548244))
        Me.LargeImage.Images.SetKeyName(12, StringResources.a(-439548275))
        Me.LargeImage.Images.SetKeyName(13, StringResources.a(-439548270))
        Me.LargeImage.Images.SetKeyName(14, StringResources.a(-439548171))
        Me.LargeImage.Images.SetKeyName(15, StringResources.a(-439548199))
        Me.LargeImage.Images.SetKeyName(16, StringResources.a(-439548111))
        Me.LargeImage.Images.SetKeyName(17, StringResources.a(-439548136))
        Me.LargeImage.Images.SetKeyName(18, StringResources.a(-439548060))
        Me.LargeImage.Images.SetKeyName(19, StringResources.a(-439548045))
        Me.LargeImage.Images.SetKeyName(20, StringResources.a(-439548066))
        Me.LargeImage.Images.SetKeyName(21, StringResources.a(-439547989))
        Me.LargeImage.Images.SetKeyName(22, StringResources.a(-439548017))
        Me.LargeImage.Images.SetKeyName(23, StringResources.a(-439548003))
        Me.LargeImage.Images.SetKeyName(24, StringResources.a(-439547924))
        Me.LargeImage.Images.SetKeyName(25, StringResources.a(-439547957))
        Me.LargeImage.Images.SetKeyName(26, StringResources.a(-439547943))
        Me.LargeImage.Images.SetKeyName(27, StringResources.a(-439548870))
        Me.LargeImage.Images.SetKeyName(28, StringResources.a(-439548918))
        Me.LargeImage.Images.SetKeyName(29, StringResources.a(-439548908))
        Me.LargeImage.Images.SetKeyName(30, StringResources.a(-439548832))
        Me.LargeImage.Images.SetKeyName(31, StringResources.a(-439548856))
        Me.LargeImage.Images.SetKeyName(32, StringResources.a(-439548843))
        Me.LargeImage.Images.SetKeyName(33, StringResources.a(-439548747))
        Me.LargeImage.Images.SetKeyName(34, StringResources.a(-439548774))
        Me.LargeImage.Images.SetKeyName(35, StringResources.a(-439548673))
        Me.LargeImage.Images.SetKeyName(36, StringResources.a(-439548730))
        Me.LargeImage.Images.SetKeyName(37, StringResources.a(-439548629))
        Me.LargeImage.Images.SetKeyName(38, StringResources.a(-439548618))
        Me.LargeImage.Images.SetKeyName(39, StringResources.a(-439548649))
        Me.LargeImage.Images.SetKeyName(40, StringResources.a(-439548549))
        Me.LargeImage.Images.SetKeyName(41, StringResources.a(-439548601))
        Me.LargeImage.Images.SetKeyName(42, StringResources.a(-439548587))
        Me.LargeImage.Images.SetKeyName(43, StringResources.a(-439548482))
        Me.LargeImage.Images.SetKeyName(44, StringResources.a(-439548539))
        Me.LargeImage.Images.SetKeyName(45, StringResources.a(-439548434))
        Me.LargeImage.Images.SetKeyName(46, StringResources.a(-439548427))
        Me.LargeImage.Images.SetKeyName(47, StringResources.a(-439548450))
        Me.LargeImage.Images.SetKeyName(48, StringResources.a(-439547347))
        Me.LargeImage.Images.SetKeyName(49, StringResources.a(-439547336))
        Me.LargeImage.Images.SetKeyName(50, StringResources.a(-439596554))
        Me.LargeImage.Images.SetKeyName(51, StringResources.a(-439547369))
        Me.LargeImage.Images.SetKeyName(52, StringResources.a(-439547295))
        Me.LargeImage.Images.SetKeyName(53, StringResources.a(-439547989))
        Me.LargeImage.Images.SetKeyName(54, StringResources.a(-439547317))
        Me.LargeImage.Images.SetKeyName(55, StringResources.a(-439596641))
        Me.LargeImage.Images.SetKeyName(56, StringResources.a(-439547218))
        Me.LargeImage.Images.SetKeyName(57, StringResources.a(-439548060))
        Me.LargeImage.Images.SetKeyName(58, StringResources.a(-439547213))
        Me.LargeImage.Images.SetKeyName(59, StringResources.a(-439547243))
        Me.LargeImage.Images.SetKeyName(60, StringResources.a(-439547167))
        Me.LargeImage.Images.SetKeyName(61, StringResources.a(-439547186))
        Me.LargeImage.Images.SetKeyName(62, StringResources.a(-439547178))
        Me.LargeImage.Images.SetKeyName(63, StringResources.a(-439547084))
        Me.LargeImage.Images.SetKeyName(64, StringResources.a(-439547132))
        Me.LargeImage.Images.SetKeyName(65, StringResources.a(-439547120))
        Me.LargeImage.Images.SetKeyName(66, StringResources.a(-439547009))
        Me.LargeImage.Images.SetKeyName(67, StringResources.a(-439547059))
        Me.LargeImage.Images.SetKeyName(68, StringResources.a(-439546969))
        Me.LargeImage.Images.SetKeyName(69, StringResources.a(-439546998))
        Me.LargeImage.Images.SetKeyName(70, StringResources.a(-439546899))
        Me.LargeImage.Images.SetKeyName(71, StringResources.a(-439546894))
        Me.LargeImage.Images.SetKeyName(72, StringResources.a(-439546916))
        Me.LargeImage.Images.SetKeyName(73, StringResources.a(-439547864))
        Me.LargeImage.Images.SetKeyName(74, StringResources.a(-439547853))
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject(StringResources.a(-439547875)), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, StringResources.a(-439547782))
        Me.SmallImageStatus.Images.SetKeyName(1, StringResources.a(-439548397))
        Me.SmallImageStatus.Images.SetKeyName(2, StringResources.a(-439547837))
        Me.SmallImageStatus.Images.SetKeyName(3, StringResources.a(-439547822))
        Me.SmallImageStatus.Images.SetKeyName(4, StringResources.a(-439547715))
        Me.SmallImageStatus.Images.SetKeyName(5, StringResources.a(-439548587))
        Me.SmallImageStatus.Images.SetKeyName(6, StringResources.a(-439547746))
        Me.SmallImageStatus.Images.SetKeyName(7, StringResources.a(-439547989))
        Me.SmallImageStatus.Images.SetKeyName(8, StringResources.a(-439548017))
        Me.SmallImageStatus.Images.SetKeyName(9, StringResources.a(-439548003))
        Me.SmallImageStatus.Images.SetKeyName(10, StringResources.a(-439547924))
        Me.SmallImageStatus.Images.SetKeyName(11, StringResources.a(-439547957))
        Me.SmallImageStatus.Images.SetKeyName(12, StringResources.a(-439548870))
        Me.SmallImageStatus.Images.SetKeyName(13, StringResources.a(-439548918))
        Me.SmallImageStatus.Images.SetKeyName(14, StringResources.a(-439547665))
        Me.SmallImageStatus.Images.SetKeyName(15, StringResources.a(-439548908))
        Me.SmallImageStatus.Images.SetKeyName(16, StringResources.a(-439548832))
        Me.SmallImageStatus.Images.SetKeyName(17, StringResources.a(-439547943))
        Me.SmallImageStatus.Images.SetKeyName(18, StringResources.a(-439548601))
        Me.SmallImageStatus.Images.SetKeyName(19, StringResources.a(-439547698))
        Me.SmallImageStatus.Images.SetKeyName(20, StringResources.a(-439548587))
        Me.SmallImageStatus.Images.SetKeyName(21, StringResources.a(-439548549))
        Me.SmallImageStatus.Images.SetKeyName(22, StringResources.a(-439547687))
        Me.SmallImageStatus.Images.SetKeyName(23, StringResources.a(-439547609))
        Me.SmallImageStatus.Images.SetKeyName(24, StringResources.a(-439548482))
        Me.SmallImageStatus.Images.SetKeyName(25, StringResources.a(-439547592))
        Me.SmallImageStatus.Images.SetKeyName(26, StringResources.a(-439548427))
        Me.SmallImageStatus.Images.SetKeyName(27, StringResources.a(-439548450))
        Me.SmallImageStatus.Images.SetKeyName(28, StringResources.a(-439547647))
        Me.SmallImageStatus.Images.SetKeyName(29, StringResources.a(-439547336))
        Me.SmallImageStatus.Images.SetKeyName(30, StringResources.a(-439547295))
        Me.SmallImageStatus.Images.SetKeyName(31, StringResources.a(-439547369))
        Me.SmallImageStatus.Images.SetKeyName(32, StringResources.a(-439547545))
        Me.SmallImageStatus.Images.SetKeyName(33, StringResources.a(-439548618))
        Me.SmallImageStatus.Images.SetKeyName(34, StringResources.a(-439547317))
        Me.SmallImageStatus.Images.SetKeyName(35, StringResources.a(-439547989))
        Me.SmallImageStatus.Images.SetKeyName(36, StringResources.a(-439596641))
        Me.SmallImageStatus.Images.SetKeyName(37, StringResources.a(-439547218))
        Me.SmallImageStatus.Images.SetKeyName(38, StringResources.a(-439548060))
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(657, 58)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 354)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem119)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem48)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem51)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem50)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem115)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem122)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem52)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarButtonItem83)
        '
        'BarSubItem48
        '
        Me.BarSubItem48.Caption = StringResources.a(-439547571)
        Me.BarSubItem48.Id = 48
        Me.BarSubItem48.ImageOptions.ImageIndex = 10
        Me.BarSubItem48.ImageOptions.LargeImageIndex = 24
        Me.BarSubItem48.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem53), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem54), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem49)})
        Me.BarSubItem48.Name = StringResources.a(-439547479)
        '
        'BarSubItem53
        '
        Me.BarSubItem53.Caption = StringResources.a(-439547509)
        Me.BarSubItem53.Id = 53
        Me.BarSubItem53.ImageOptions.ImageIndex = 10
        Me.BarSubItem53.ImageOptions.LargeImageIndex = 24
        Me.BarSubItem53.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem55), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem56), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem57), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem58), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem59)})
        Me.BarSubItem53.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem53.Name = StringResources.a(-439547412)
        '
        'BarButtonItem55
        '
        Me.BarButtonItem55.Caption = StringResources.a(-439547447)
        Me.BarButtonItem55.Id = 55
        Me.BarButtonItem55.ImageOptions.ImageIndex = 16
        Me.BarButtonItem55.ImageOptions.LargeImageIndex = 30
        Me.BarButtonItem55.Name = StringResources.a(-439547436)
        '
        'BarButtonItem56
        '
        Me.BarButtonItem56.Caption = StringResources.a(-439546357)
        Me.BarButtonItem56.Id = 56
        Me.BarButtonItem56.ImageOptions.ImageIndex = 12
        Me.BarButtonItem56.ImageOptions.LargeImageIndex = 27
        Me.BarButtonItem56.Name = StringResources.a(-439546341)
        '
        'BarButtonItem57
        '
        Me.BarButtonItem57.Caption = StringResources.a(-439546250)
        Me.BarButtonItem57.Id = 57
        Me.BarButtonItem57.ImageOptions.ImageIndex = 15
        Me.BarButtonItem57.ImageOptions.LargeImageIndex = 29
        Me.BarButtonItem57.Name = StringResources.a(-439546299)
        '
        'BarButtonItem58
        '
        Me.BarButtonItem58.Caption = StringResources.a(-439546208)
        Me.BarButtonItem58.Id = 58
        Me.BarButtonItem58.ImageOptions.ImageIndex = 17
        Me.BarButtonItem58.ImageOptions.LargeImageIndex = 26
        Me.BarButtonItem58.Name = StringResources.a(-439546226)
        '
        'BarButtonItem59
        '
        Me.BarButtonItem59.Caption = StringResources.a(-439546137)
        Me.BarButtonItem59.Id = 59
        Me.BarButtonItem59.ImageOptions.ImageIndex = 13
        Me.BarButtonItem59.ImageOptions.LargeImageIndex = 28
        Me.BarButtonItem59.Name = StringResources.a(-439546128)
        '
        'BarSubItem54
        '
        Me.BarSubItem54.Caption = StringResources.a(-439546071)
        Me.BarSubItem54.Id = 54
        Me.BarSubItem54.ImageOptions.ImageIndex = 10
        Me.BarSubItem54.ImageOptions.LargeImageIndex = 24
        Me.BarSubItem54.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem60), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem62), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem69), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem71), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.BarSubItem145, StringResources.a(-439546104)), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem135), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem102), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem106), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem108), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem130), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem120), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem139), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.BarButtonItem146, StringResources.a(-439546014))})
        Me.BarSubItem54.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem54.Name = StringResources.a(-439546021)
        '
        'BarSubItem60
        '
        Me.BarSubItem60.Caption = StringResources.a(-439545930)
        Me.BarSubItem60.Id = 60
        Me.BarSubItem60.ImageOptions.ImageIndex = 25
        Me.BarSubItem60.ImageOptions.LargeImageIndex = 45
        Me.BarSubItem60.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem72), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem73), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem74), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem75), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem143)})
        Me.BarSubItem60.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem60.Name = StringResources.a(-439545956)
        '
        'BarButtonItem72
        '
        Me.BarButtonItem72.Caption = StringResources.a(-439545868)
        Me.BarButtonItem72.Id = 72
        Me.BarButtonItem72.ImageOptions.ImageIndex = 25
        Me.BarButtonItem72.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem72.Name = StringResources.a(-439545897)
        '
        'BarButtonItem73
        '
        Me.BarButtonItem73.Caption = StringResources.a(-439546827)
        Me.BarButtonItem73.Id = 73
        Me.BarButtonItem73.ImageOptions.ImageIndex = 25
        Me.BarButtonItem73.ImageOptions.LargeImageIndex = 44
        Me.BarButtonItem73.Name = StringResources.a(-439546774)
        '
        'BarButtonItem74
        '
        Me.BarButtonItem74.Caption = StringResources.a(-439546813)
        Me.BarButtonItem74.Id = 74
        Me.BarButtonItem74.ImageOptions.ImageIndex = 25
        Me.BarButtonItem74.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem74.Name = StringResources.a(-439546694)
        '
        'BarButtonItem75
        '
        Me.BarButtonItem75.Caption = StringResources.a(-439546734)
        Me.BarButtonItem75.Id = 75
        Me.BarButtonItem75.ImageOptions.ImageIndex = 25
        Me.BarButtonItem75.ImageOptions.LargeImageIndex = 32
        Me.BarButtonItem75.Name = StringResources.a(-439546678)
        '
        'BarButtonItem143
        '
        Me.BarButtonItem143.Caption = StringResources.a(-439546587)
        Me.BarButtonItem143.Id = 143
        Me.BarButtonItem143.ImageOptions.ImageIndex = 25
        Me.BarButtonItem143.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem143.Name = StringResources.a(-439546593)
        '
        'BarButtonItem62
        '
        Me.BarButtonItem62.Caption = StringResources.a(-439546505)
        Me.BarButtonItem62.Id = 62
        Me.BarButtonItem62.ImageOptions.ImageIndex = 5
        Me.BarButtonItem62.ImageOptions.LargeImageIndex = 47
        Me.BarButtonItem62.Name = StringResources.a(-439546536)
        '
        'BarButtonItem69
        '
        Me.BarButtonItem69.Caption = StringResources.a(-439546493)
        Me.BarButtonItem69.Description = StringResources.a(-439546395)
        Me.BarButtonItem69.Id = 69
        Me.BarButtonItem69.ImageOptions.ImageIndex = 24
        Me.BarButtonItem69.ImageOptions.LargeImageIndex = 43
        Me.BarButtonItem69.Name = StringResources.a(-439520726)
        '
        'BarButtonItem71
        '
        Me.BarButtonItem71.Caption = StringResources.a(-439520761)
        Me.BarButtonItem71.Id = 71
        Me.BarButtonItem71.ImageOptions.ImageIndex = 19
        Me.BarButtonItem71.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem71.Name = StringResources.a(-439520671)
        '
        'BarSubItem145
        '
        Me.BarSubItem145.Caption = StringResources.a(-439520685)
        Me.BarSubItem145.Id = 145
        Me.BarSubItem145.ImageOptions.LargeImageIndex = 46
        Me.BarSubItem145.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.BarButtonItem98, StringResources.a(-439520591)), New DevExpress.XtraBars.LinkPersistInfo(CType(17, DevExpress.XtraBars.BarLinkUserDefines), Me.BarButtonItem144, StringResources.a(-439520536), False, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.Standard, String.Empty, String.Empty)})
        Me.BarSubItem145.Name = StringResources.a(-439520545)
        '
        'BarButtonItem98
        '
        Me.BarButtonItem98.Caption = StringResources.a(-439520467)
        Me.BarButtonItem98.Description = StringResources.a(-439520504)
        Me.BarButtonItem98.Id = 98
        Me.BarButtonItem98.ImageOptions.LargeImageIndex = 46
        Me.BarButtonItem98.Name = StringResources.a(-439520447)
        '
        'BarButtonItem144
        '
        Me.BarButtonItem144.Caption = StringResources.a(-439520324)
        Me.BarButtonItem144.Id = 144
        Me.BarButtonItem144.ImageOptions.LargeImageIndex = 46
        Me.BarButtonItem144.Name = StringResources.a(-439520361)
        '
        'BarSubItem135
        '
        Me.BarSubItem135.Caption = StringResources.a(-439520264)
        Me.BarSubItem135.Description = StringResources.a(-439520298)
        Me.BarSubItem135.Id = 135
        Me.BarSubItem135.ImageOptions.LargeImageIndex = 60
        Me.BarSubItem135.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem101), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem136)})
        Me.BarSubItem135.Name = StringResources.a(-439521280)
        '
        'BarButtonItem101
        '
        Me.BarButtonItem101.Caption = StringResources.a(-439521176)
        Me.BarButtonItem101.Description = StringResources.a(-439520298)
        Me.BarButtonItem101.Id = 101
        Me.BarButtonItem101.ImageOptions.ImageIndex = 16
        Me.BarButtonItem101.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem101.Name = StringResources.a(-439521211)
        '
        'BarButtonItem136
        '
        Me.BarButtonItem136.Caption = StringResources.a(-439521117)
        Me.BarButtonItem136.Id = 136
        Me.BarButtonItem136.ImageOptions.ImageIndex = 14
        Me.BarButtonItem136.ImageOptions.LargeImageIndex = 60
        Me.BarButtonItem136.Name = StringResources.a(-439521127)
        '
        'BarButtonItem102
        '
        Me.BarButtonItem102.Caption = StringResources.a(-439521034)
        Me.BarButtonItem102.Description = StringResources.a(-439521071)
        Me.BarButtonItem102.Id = 102
        Me.BarButtonItem102.ImageOptions.LargeImageIndex = 61
        Me.BarButtonItem102.Name = StringResources.a(-439520957)
        '
        'BarButtonItem106
        '
        Me.BarButtonItem106.Caption = StringResources.a(-439520858)
        Me.BarButtonItem106.Description = StringResources.a(-439520866)
        Me.BarButtonItem106.Id = 106
        Me.BarButtonItem106.ImageOptions.LargeImageIndex = 62
        Me.BarButtonItem106.Name = StringResources.a(-439519698)
        '
        'BarButtonItem108
        '
        Me.BarButtonItem108.Caption = StringResources.a(-439519740)
        Me.BarButtonItem108.Description = StringResources.a(-439519647)
        Me.BarButtonItem108.Id = 108
        Me.BarButtonItem108.ImageOptions.LargeImageIndex = 63
        Me.BarButtonItem108.Name = StringResources.a(-439519579)
        '
        'BarButtonItem130
        '
        Me.BarButtonItem130.Caption = StringResources.a(-439519605)
        Me.BarButtonItem130.Description = StringResources.a(-439519490)
        Me.BarButtonItem130.Id = 130
        Me.BarButtonItem130.ImageOptions.LargeImageIndex = 70
        Me.BarButtonItem130.Name = StringResources.a(-439519440)
        '
        'BarButtonItem120
        '
        Me.BarButtonItem120.Caption = StringResources.a(-439519380)
        Me.BarButtonItem120.Description = StringResources.a(-439519420)
        Me.BarButtonItem120.Id = 120
        Me.BarButtonItem120.ImageOptions.LargeImageIndex = 71
        Me.BarButtonItem120.Name = StringResources.a(-439519342)
        '
        'BarButtonItem139
        '
        Me.BarButtonItem139.Caption = StringResources.a(-439519247)
        Me.BarButtonItem139.Description = StringResources.a(-439520214)
        Me.BarButtonItem139.Id = 139
        Me.BarButtonItem139.ImageOptions.LargeImageIndex = 64
        Me.BarButtonItem139.Name = StringResources.a(-439520152)
        ToolTipTitleItem1.Text = StringResources.a(-439520182)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = StringResources.a(-439520092)
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = StringResources.a(-439574456)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButtonItem139.SuperTip = SuperToolTip1
        '
        'BarSubItem49
        '
        Me.BarSubItem49.Caption = StringResources.a(-439520010)
        Me.BarSubItem49.Id = 49
        Me.BarSubItem49.ImageOptions.ImageIndex = 7
        Me.BarSubItem49.ImageOptions.LargeImageIndex = 21
        Me.BarSubItem49.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem78), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem79), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem134, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.BarSubItem49.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem49.Name = StringResources.a(-439520038)
        '
        'BarButtonItem78
        '
        Me.BarButtonItem78.Caption = StringResources.a(-439519966)
        Me.BarButtonItem78.Id = 78
        Me.BarButtonItem78.ImageOptions.ImageIndex = 35
        Me.BarButtonItem78.ImageOptions.LargeImageIndex = 53
        Me.BarButtonItem78.Name = StringResources.a(-439519998)
        Me.BarButtonItem78.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarButtonItem79
        '
        Me.BarButtonItem79.Caption = StringResources.a(-439519902)
        Me.BarButtonItem79.Id = 79
        Me.BarButtonItem79.ImageOptions.ImageIndex = 34
        Me.BarButtonItem79.ImageOptions.LargeImageIndex = 54
        Me.BarButtonItem79.Name = StringResources.a(-439519929)
        '
        'BarSubItem134
        '
        Me.BarSubItem134.Caption = StringResources.a(-439519830)
        Me.BarSubItem134.Id = 134
        Me.BarSubItem134.ImageOptions.LargeImageIndex = 49
        Me.BarSubItem134.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem63), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem64), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem92), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem66)})
        Me.BarSubItem134.Name = StringResources.a(-439519861)
        '
        'BarButtonItem63
        '
        Me.BarButtonItem63.Caption = StringResources.a(-439519847)
        Me.BarButtonItem63.Id = 63
        Me.BarButtonItem63.ImageOptions.ImageIndex = 13
        Me.BarButtonItem63.ImageOptions.LargeImageIndex = 38
        Me.BarButtonItem63.Name = StringResources.a(-439519793)
        '
        'BarButtonItem64
        '
        Me.BarButtonItem64.Caption = StringResources.a(-439518678)
        Me.BarButtonItem64.Id = 64
        Me.BarButtonItem64.ImageOptions.ImageIndex = 13
        Me.BarButtonItem64.ImageOptions.LargeImageIndex = 31
        Me.BarButtonItem64.Name = StringResources.a(-439518690)
        '
        'BarButtonItem92
        '
        Me.BarButtonItem92.Caption = StringResources.a(-439518607)
        Me.BarButtonItem92.Description = StringResources.a(-439518558)
        Me.BarButtonItem92.Id = 92
        Me.BarButtonItem92.ImageOptions.LargeImageIndex = 58
        Me.BarButtonItem92.Name = StringResources.a(-439518519)
        '
        'BarButtonItem66
        '
        Me.BarButtonItem66.Caption = StringResources.a(-439518432)
        Me.BarButtonItem66.Id = 66
        Me.BarButtonItem66.ImageOptions.ImageIndex = 25
        Me.BarButtonItem66.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem66.Name = StringResources.a(-439518448)
        '
        'BarButtonItem91
        '
        Me.BarButtonItem91.Caption = StringResources.a(-439518396)
        Me.BarButtonItem91.Id = 91
        Me.BarButtonItem91.ImageOptions.ImageIndex = 32
        Me.BarButtonItem91.ImageOptions.LargeImageIndex = 50
        Me.BarButtonItem91.Name = StringResources.a(-439518304)
        '
        'BarButtonItem110
        '
        Me.BarButtonItem110.Caption = StringResources.a(-439518319)
        Me.BarButtonItem110.Id = 110
        Me.BarButtonItem110.ImageOptions.LargeImageIndex = 20
        Me.BarButtonItem110.Name = StringResources.a(-439518223)
        ToolTipTitleItem3.Text = StringResources.a(-439518256)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = StringResources.a(-439519180)
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = StringResources.a(-439574456)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarButtonItem110.SuperTip = SuperToolTip2
        '
        'BarButtonItem93
        '
        Me.BarButtonItem93.Caption = StringResources.a(-439519074)
        Me.BarButtonItem93.Id = 93
        Me.BarButtonItem93.ImageOptions.LargeImageIndex = 24
        Me.BarButtonItem93.Name = StringResources.a(-439518982)
        '
        'BarButtonItem97
        '
        Me.BarButtonItem97.Caption = StringResources.a(-439519022)
        Me.BarButtonItem97.Description = StringResources.a(-439518921)
        Me.BarButtonItem97.Id = 97
        Me.BarButtonItem97.ImageOptions.LargeImageIndex = 59
        Me.BarButtonItem97.Name = StringResources.a(-439518865)
        ToolTipTitleItem5.Text = StringResources.a(-439518901)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = StringResources.a(-439518892)
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = StringResources.a(-439574456)
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarButtonItem97.SuperTip = SuperToolTip3
        '
        'BarSubItem65
        '
        Me.BarSubItem65.Caption = StringResources.a(-439517695)
        Me.BarSubItem65.Id = 65
        Me.BarSubItem65.ImageOptions.ImageIndex = 29
        Me.BarSubItem65.ImageOptions.LargeImageIndex = 46
        Me.BarSubItem65.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem90), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem91)})
        Me.BarSubItem65.Name = StringResources.a(-439517623)
        '
        'BarButtonItem90
        '
        Me.BarButtonItem90.Caption = StringResources.a(-439517514)
        Me.BarButtonItem90.Id = 90
        Me.BarButtonItem90.ImageOptions.ImageIndex = 32
        Me.BarButtonItem90.ImageOptions.LargeImageIndex = 50
        Me.BarButtonItem90.Name = StringResources.a(-439517546)
        '
        'BarButtonItem67
        '
        Me.BarButtonItem67.Caption = StringResources.a(-439517497)
        Me.BarButtonItem67.Id = 67
        Me.BarButtonItem67.ImageOptions.ImageIndex = 25
        Me.BarButtonItem67.ImageOptions.LargeImageIndex = 39
        Me.BarButtonItem67.Name = StringResources.a(-439517401)
        '
        'BarButtonItem68
        '
        Me.BarButtonItem68.Caption = StringResources.a(-439517415)
        Me.BarButtonItem68.Id = 68
        Me.BarButtonItem68.ImageOptions.ImageIndex = 25
        Me.BarButtonItem68.ImageOptions.LargeImageIndex = 32
        Me.BarButtonItem68.Name = StringResources.a(-439517370)
        '
        'BarButtonItem70
        '
        Me.BarButtonItem70.Caption = StringResources.a(-439517254)
        Me.BarButtonItem70.Id = 70
        Me.BarButtonItem70.ImageOptions.ImageIndex = 21
        Me.BarButtonItem70.ImageOptions.LargeImageIndex = 37
        Me.BarButtonItem70.Name = StringResources.a(-439517311)
        '
        'BarSubItem61
        '
        Me.BarSubItem61.Caption = StringResources.a(-439517186)
        Me.BarSubItem61.Id = 61
        Me.BarSubItem61.ImageOptions.ImageIndex = 29
        Me.BarSubItem61.ImageOptions.LargeImageIndex = 28
        Me.BarSubItem61.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem76), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem77)})
        Me.BarSubItem61.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem61.Name = StringResources.a(-439517248)
        '
        'BarButtonItem76
        '
        Me.BarButtonItem76.Caption = StringResources.a(-439518150)
        Me.BarButtonItem76.Id = 76
        Me.BarButtonItem76.ImageOptions.ImageIndex = 30
        Me.BarButtonItem76.ImageOptions.LargeImageIndex = 51
        Me.BarButtonItem76.Name = StringResources.a(-439518180)
        '
        'BarButtonItem77
        '
        Me.BarButtonItem77.Caption = StringResources.a(-439518089)
        Me.BarButtonItem77.Id = 77
        Me.BarButtonItem77.ImageOptions.ImageIndex = 31
        Me.BarButtonItem77.ImageOptions.LargeImageIndex = 52
        Me.BarButtonItem77.Name = StringResources.a(-439518039)
        '
        'BarSubItem50
        '
        Me.BarSubItem50.Caption = StringResources.a(-439518052)
        Me.BarSubItem50.Id = 50
        Me.BarSubItem50.ImageOptions.ImageIndex = 9
        Me.BarSubItem50.ImageOptions.LargeImageIndex = 23
        Me.BarSubItem50.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem80), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem81), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem61), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem70), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem140)})
        Me.BarSubItem50.Name = StringResources.a(-439517975)
        '
        'BarButtonItem80
        '
        Me.BarButtonItem80.Caption = StringResources.a(-439517967)
        Me.BarButtonItem80.Id = 80
        Me.BarButtonItem80.ImageOptions.ImageIndex = 9
        Me.BarButtonItem80.ImageOptions.LargeImageIndex = 23
        Me.BarButtonItem80.Name = StringResources.a(-439517986)
        '
        'BarButtonItem81
        '
        Me.BarButtonItem81.Caption = StringResources.a(-439517917)
        Me.BarButtonItem81.Id = 81
        Me.BarButtonItem81.ImageOptions.ImageIndex = 36
        Me.BarButtonItem81.ImageOptions.LargeImageIndex = 55
        Me.BarButtonItem81.Name = StringResources.a(-439517937)
        '
        'BarSubItem140
        '
        Me.BarSubItem140.Caption = StringResources.a(-439517934)
        Me.BarSubItem140.Id = 140
        Me.BarSubItem140.ImageOptions.LargeImageIndex = 72
        Me.BarSubItem140.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem141), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem142)})
        Me.BarSubItem140.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem140.Name = StringResources.a(-439517827)
        '
        'BarButtonItem141
        '
        Me.BarButtonItem141.Caption = StringResources.a(-439517857)
        Me.BarButtonItem141.Id = 141
        Me.BarButtonItem141.ImageOptions.LargeImageIndex = 74
        Me.BarButtonItem141.Name = StringResources.a(-439517784)
        '
        'BarButtonItem142
        '
        Me.BarButtonItem142.Caption = StringResources.a(-439517818)
        Me.BarButtonItem142.Id = 142
        Me.BarButtonItem142.ImageOptions.LargeImageIndex = 73
        Me.BarButtonItem142.Name = StringResources.a(-439517716)
        '
        'BarSubItem51
        '
        Me.BarSubItem51.Caption = StringResources.a(-439517751)
        Me.BarSubItem51.Id = 51
        Me.BarSubItem51.ImageOptions.ImageIndex = 8
        Me.BarSubItem51.ImageOptions.LargeImageIndex = 22
        Me.BarSubItem51.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem127), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem93), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem97), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem137)})
        Me.BarSubItem51.Name = StringResources.a(-439517738)
        '
        'BarButtonItem127
        '
        Me.BarButtonItem127.Caption = StringResources.a(-439524804)
        Me.BarButtonItem127.Id = 127
        Me.BarButtonItem127.ImageOptions.LargeImageIndex = 67
        Me.BarButtonItem127.Name = StringResources.a(-439524860)
        '
        'BarButtonItem137
        '
        Me.BarButtonItem137.Caption = StringResources.a(-439524762)
        Me.BarButtonItem137.Description = StringResources.a(-439524798)
        Me.BarButtonItem137.Id = 137
        Me.BarButtonItem137.ImageOptions.LargeImageIndex = 43
        Me.BarButtonItem137.Name = StringResources.a(-439524703)
        '
        'BarButtonItem100
        '
        Me.BarButtonItem100.Caption = StringResources.a(-439524735)
        Me.BarButtonItem100.Description = StringResources.a(-439524640)
        Me.BarButtonItem100.Id = 100
        Me.BarButtonItem100.ImageOptions.ImageIndex = 24
        Me.BarButtonItem100.ImageOptions.LargeImageIndex = 48
        Me.BarButtonItem100.Name = StringResources.a(-439524564)
        ToolTipTitleItem7.Text = StringResources.a(-439524594)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = StringResources.a(-439524591)
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = StringResources.a(-439574456)
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarButtonItem100.SuperTip = SuperToolTip4
        '
        'BarButtonItem82
        '
        Me.BarButtonItem82.Caption = StringResources.a(-439524526)
        Me.BarButtonItem82.Id = 82
        Me.BarButtonItem82.ImageOptions.ImageIndex = 37
        Me.BarButtonItem82.ImageOptions.LargeImageIndex = 56
        Me.BarButtonItem82.Name = StringResources.a(-439524451)
        '
        'BarSubItem52
        '
        Me.BarSubItem52.Caption = StringResources.a(-439524353)
        Me.BarSubItem52.Id = 52
        Me.BarSubItem52.ImageOptions.ImageIndex = 11
        Me.BarSubItem52.ImageOptions.LargeImageIndex = 25
        Me.BarSubItem52.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem113), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem114)})
        Me.BarSubItem52.Name = StringResources.a(-439524412)
        '
        'BarSubItem113
        '
        Me.BarSubItem113.Caption = StringResources.a(-439525334)
        Me.BarSubItem113.Id = 113
        Me.BarSubItem113.ImageOptions.LargeImageIndex = 25
        Me.BarSubItem113.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem82), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem92), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem63), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem64), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem65), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem66), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem67), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem68), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem133), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem138), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem100), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem144B)})
        Me.BarSubItem113.Name = StringResources.a(-439525362)
        '
        'BarButtonItem133
        '
        Me.BarButtonItem133.Caption = StringResources.a(-439525265)
        Me.BarButtonItem133.Id = 133
        Me.BarButtonItem133.Name = StringResources.a(-439525286)
        '
        'BarButtonItem138
        '
        Me.BarButtonItem138.Caption = StringResources.a(-439525211)
        Me.BarButtonItem138.Description = StringResources.a(-439525223)
        Me.BarButtonItem138.Id = 138
        Me.BarButtonItem138.ImageOptions.LargeImageIndex = 45
        Me.BarButtonItem138.Name = StringResources.a(-439525136)
        '
        'BarSubItem114
        '
        Me.BarSubItem114.Caption = StringResources.a(-439525058)
        Me.BarSubItem114.Id = 114
        Me.BarSubItem114.ImageOptions.LargeImageIndex = 25
        Me.BarSubItem114.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem84), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem85), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem86), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem87), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem88), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem89), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem99), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem94), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem96), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem131)})
        Me.BarSubItem114.Name = StringResources.a(-439525120)
        '
        'BarButtonItem84
        '
        Me.BarButtonItem84.Caption = StringResources.a(-439524994)
        Me.BarButtonItem84.Id = 84
        Me.BarButtonItem84.ImageOptions.DisabledImageIndex = 11
        Me.BarButtonItem84.ImageOptions.ImageIndex = 11
        Me.BarButtonItem84.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem84.Name = StringResources.a(-439524945)
        '
        'BarButtonItem85
        '
        Me.BarButtonItem85.Caption = StringResources.a(-439524985)
        Me.BarButtonItem85.Id = 85
        Me.BarButtonItem85.ImageOptions.DisabledImageIndex = 11
        Me.BarButtonItem85.ImageOptions.ImageIndex = 11
        Me.BarButtonItem85.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem85.Name = StringResources.a(-439524882)
        '
        'BarButtonItem86
        '
        Me.BarButtonItem86.Caption = StringResources.a(-439524916)
        Me.BarButtonItem86.Id = 86
        Me.BarButtonItem86.ImageOptions.ImageIndex = 11
        Me.BarButtonItem86.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem86.Name = StringResources.a(-439524909)
        '
        'BarButtonItem87
        '
        Me.BarButtonItem87.Caption = StringResources.a(-439523791)
        Me.BarButtonItem87.Id = 87
        Me.BarButtonItem87.ImageOptions.ImageIndex = 11
        Me.BarButtonItem87.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem87.Name = StringResources.a(-439523824)
        '
        'BarButtonItem88
        '
        Me.BarButtonItem88.Caption = StringResources.a(-439523770)
        Me.BarButtonItem88.Id = 88
        Me.BarButtonItem88.ImageOptions.ImageIndex = 11
        Me.BarButtonItem88.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem88.Name = StringResources.a(-439523671)
        '
        'BarButtonItem89
        '
        Me.BarButtonItem89.Caption = StringResources.a(-439523709)
        Me.BarButtonItem89.Id = 89
        Me.BarButtonItem89.ImageOptions.ImageIndex = 11
        Me.BarButtonItem89.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem89.Name = StringResources.a(-439523601)
        '
        'BarButtonItem99
        '
        Me.BarButtonItem99.Caption = StringResources.a(-439523598)
        Me.BarButtonItem99.Description = StringResources.a(-439523545)
        Me.BarButtonItem99.Id = 99
        Me.BarButtonItem99.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem99.Name = StringResources.a(-439523567)
        ToolTipTitleItem9.Text = StringResources.a(-439523514)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = StringResources.a(-439523393)
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = StringResources.a(-439574456)
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButtonItem99.SuperTip = SuperToolTip5
        '
        'BarButtonItem94
        '
        Me.BarButtonItem94.Caption = StringResources.a(-439524326)
        Me.BarButtonItem94.Id = 94
        Me.BarButtonItem94.ImageOptions.ImageIndex = 11
        Me.BarButtonItem94.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem94.Name = StringResources.a(-439574345)
        Me.BarButtonItem94.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem96
        '
        Me.BarButtonItem96.Caption = StringResources.a(-439524247)
        Me.BarButtonItem96.Id = 96
        Me.BarButtonItem96.ImageOptions.ImageIndex = 11
        Me.BarButtonItem96.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem96.Name = StringResources.a(-439524232)
        Me.BarButtonItem96.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem131
        '
        Me.BarButtonItem131.Caption = StringResources.a(-439524285)
        Me.BarButtonItem131.Id = 131
        Me.BarButtonItem131.ImageOptions.ImageIndex = 11
        Me.BarButtonItem131.Name = StringResources.a(-439524180)
        '
        'BarButtonItem83
        '
        Me.BarButtonItem83.Caption = StringResources.a(-439524213)
        Me.BarButtonItem83.Id = 83
        Me.BarButtonItem83.ImageOptions.ImageIndex = 38
        Me.BarButtonItem83.ImageOptions.LargeImageIndex = 57
        Me.BarButtonItem83.Name = StringResources.a(-439524197)
        '
        'BarButtonItem111
        '
        Me.BarButtonItem111.Caption = StringResources.a(-439524125)
        Me.BarButtonItem111.Id = 111
        Me.BarButtonItem111.ImageOptions.LargeImageIndex = 64
        Me.BarButtonItem111.Name = StringResources.a(-439524152)
        ToolTipTitleItem11.Text = StringResources.a(-439524061)
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = StringResources.a(-439524084)
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = StringResources.a(-439574456)
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarButtonItem111.SuperTip = SuperToolTip6
        '
        'BarButtonItem112
        '
        Me.BarButtonItem112.Caption = StringResources.a(-439523924)
        Me.BarButtonItem112.Id = 112
        Me.BarButtonItem112.ImageOptions.LargeImageIndex = 65
        Me.BarButtonItem112.Name = StringResources.a(-439523960)
        ToolTipTitleItem13.Text = StringResources.a(-439523869)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = StringResources.a(-439523898)
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = StringResources.a(-439574456)
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BarButtonItem112.SuperTip = SuperToolTip7
        '
        'BarSubItem115
        '
        Me.BarSubItem115.Caption = StringResources.a(-439522707)
        Me.BarSubItem115.Id = 115
        Me.BarSubItem115.ImageOptions.LargeImageIndex = 65
        Me.BarSubItem115.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem112), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem116), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem117)})
        Me.BarSubItem115.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.BarSubItem115.Name = StringResources.a(-439522740)
        '
        'BarButtonItem116
        '
        Me.BarButtonItem116.Caption = StringResources.a(-439522645)
        Me.BarButtonItem116.Description = StringResources.a(-439522680)
        Me.BarButtonItem116.Id = 116
        Me.BarButtonItem116.ImageOptions.LargeImageIndex = 16
        Me.BarButtonItem116.Name = StringResources.a(-439522575)
        ToolTipTitleItem15.Text = StringResources.a(-439522520)
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = StringResources.a(-439522551)
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = StringResources.a(-439574456)
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.BarButtonItem116.SuperTip = SuperToolTip8
        '
        'BarButtonItem117
        '
        Me.BarButtonItem117.Caption = StringResources.a(-439522472)
        Me.BarButtonItem117.Description = StringResources.a(-439522378)
        Me.BarButtonItem117.Id = 117
        Me.BarButtonItem117.ImageOptions.LargeImageIndex = 66
        Me.BarButtonItem117.Name = StringResources.a(-439522354)
        ToolTipTitleItem17.Text = StringResources.a(-439523288)
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = StringResources.a(-439522378)
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = StringResources.a(-439574456)
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.BarButtonItem117.SuperTip = SuperToolTip9
        '
        'BarSubItem119
        '
        Me.BarSubItem119.Caption = StringResources.a(-439523318)
        Me.BarSubItem119.Id = 119
        Me.BarSubItem119.ImageOptions.LargeImageIndex = 20
        Me.BarSubItem119.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem110)})
        Me.BarSubItem119.Name = StringResources.a(-439523311)
        '
        'BarButtonItem121
        '
        Me.BarButtonItem121.Caption = StringResources.a(-439523201)
        Me.BarButtonItem121.Id = 121
        Me.BarButtonItem121.ImageOptions.LargeImageIndex = 64
        Me.BarButtonItem121.Name = StringResources.a(-439523237)
        '
        'BarSubItem122
        '
        Me.BarSubItem122.Caption = StringResources.a(-439523143)
        Me.BarSubItem122.Id = 122
        Me.BarSubItem122.ImageOptions.LargeImageIndex = 64
        Me.BarSubItem122.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem111), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem121), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem123), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem124)})
        Me.BarSubItem122.Name = StringResources.a(-439523200)
        '
        'BarButtonItem123
        '
        Me.BarButtonItem123.Caption = StringResources.a(-439523090)
        Me.BarButtonItem123.Id = 123
        Me.BarButtonItem123.ImageOptions.LargeImageIndex = 64
        Me.BarButtonItem123.Name = StringResources.a(-439523122)
        '
        'BarButtonItem124
        '
        Me.BarButtonItem124.Caption = StringResources.a(-439523028)
        Me.BarButtonItem124.Id = 124
        Me.BarButtonItem124.ImageOptions.LargeImageIndex = 64
        Me.BarButtonItem124.Name = StringResources.a(-439523060)
        '
        'BarButtonItem126
        '
        Me.BarButtonItem126.Caption = StringResources.a(-439522966)
        Me.BarButtonItem126.Id = 126
        Me.BarButtonItem126.Name = StringResources.a(-439522966)
        '
        'BarButtonItem128
        '
        Me.BarButtonItem128.Caption = StringResources.a(-439522955)
        Me.BarButtonItem128.Id = 128
        Me.BarButtonItem128.Name = StringResources.a(-439522955)
        '
        'BarButtonItem146
        '
        Me.BarButtonItem146.Caption = StringResources.a(-439523008)
        Me.BarButtonItem146.Description = StringResources.a(-439522883)
        Me.BarButtonItem146.Id = 146
        Me.BarButtonItem146.ImageOptions.Image = CType(resources.GetObject(StringResources.a(-439522871)), System.Drawing.Image)
        Me.BarButtonItem146.Name = StringResources.a(-439521759)
        '
        'BarButtonItem144B
        '
        Me.BarButtonItem144B.Caption = StringResources.a(-439521791)
        Me.BarButtonItem144B.Id = 147
        Me.BarButtonItem144B.Name = StringResources.a(-439521668)
        '
        'MainCoverForm
        '
        Me.Appearance.Image = CType(resources.GetObject(StringResources.a(-439521711)), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.BackgroundImageStore = AppResources.GetSecondBitmap()
        Me.ClientSize = New System.Drawing.Size(704, 436)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconOptions.Icon = CType(resources.GetObject(StringResources.a(-439521649)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = StringResources.a(-439521555)
        Me.Text = StringResources.a(-439521540)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
