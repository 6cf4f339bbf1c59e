Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraEditors.Repository
Namespace eBook.Forms
    Partial Class xEBR130010
        Inherits eBookGeneralRibbonForm
#Region " Windows Form Designer generated code "

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR130010))
            Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip28 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip29 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip30 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem30 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip33 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip34 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip35 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem35 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip36 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem36 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip39 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip40 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip41 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip42 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip43 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip44 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem44 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip45 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem45 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip46 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem46 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip47 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem47 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Dim SuperToolTip48 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
            Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
            Dim ToolTipItem48 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
            Me.PrintRibbonController1 = New DevExpress.XtraPrinting.Preview.PrintRibbonController(Me.components)
            Me.PrintControl1 = New DevExpress.XtraPrinting.Control.PrintControl
            Me.PrintPreviewBarItem1 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem3 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem4 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem5 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem6 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem7 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem8 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem9 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem10 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem11 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem12 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem13 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem14 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem15 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem16 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem17 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem18 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem19 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem20 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem21 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem22 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem23 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem24 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem25 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem26 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem27 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem28 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem29 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem30 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem31 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem32 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem33 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem34 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem35 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem36 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem37 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem38 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem39 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem40 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem41 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem42 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem43 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem44 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem45 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem46 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewBarItem47 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.PrintPreviewStaticItem1 = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
            Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
            Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
            Me.ProgressBarEditItem1 = New DevExpress.XtraPrinting.Preview.ProgressBarEditItem
            Me.PrintPreviewBarItem51 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
            Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
            Me.PrintPreviewStaticItem2 = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
            Me.RepositoryItemZoomTrackBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
            Me.ZoomTrackBarEditItem2 = New DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
            Me.PrintPreviewRibbonPage1 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPage
            Me.PrintPreviewRibbonFileGroup1 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup7 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup1 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup2 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup3 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup4 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintPreviewRibbonPageGroup5 = New DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
            Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PrintRibbonController1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PrintPreviewBarItem1, Me.PrintPreviewBarItem2, Me.PrintPreviewBarItem3, Me.PrintPreviewBarItem4, Me.PrintPreviewBarItem5, Me.PrintPreviewBarItem6, Me.PrintPreviewBarItem7, Me.PrintPreviewBarItem8, Me.PrintPreviewBarItem9, Me.PrintPreviewBarItem10, Me.PrintPreviewBarItem11, Me.PrintPreviewBarItem12, Me.PrintPreviewBarItem13, Me.PrintPreviewBarItem14, Me.PrintPreviewBarItem15, Me.PrintPreviewBarItem16, Me.PrintPreviewBarItem17, Me.PrintPreviewBarItem18, Me.PrintPreviewBarItem19, Me.PrintPreviewBarItem20, Me.PrintPreviewBarItem21, Me.PrintPreviewBarItem22, Me.PrintPreviewBarItem23, Me.PrintPreviewBarItem24, Me.PrintPreviewBarItem25, Me.PrintPreviewBarItem26, Me.PrintPreviewBarItem27, Me.PrintPreviewBarItem28, Me.PrintPreviewBarItem29, Me.PrintPreviewBarItem30, Me.PrintPreviewBarItem31, Me.PrintPreviewBarItem32, Me.PrintPreviewBarItem33, Me.PrintPreviewBarItem34, Me.PrintPreviewBarItem35, Me.PrintPreviewBarItem36, Me.PrintPreviewBarItem37, Me.PrintPreviewBarItem38, Me.PrintPreviewBarItem39, Me.PrintPreviewBarItem40, Me.PrintPreviewBarItem41, Me.PrintPreviewBarItem42, Me.PrintPreviewBarItem43, Me.PrintPreviewBarItem44, Me.PrintPreviewBarItem45, Me.PrintPreviewBarItem46, Me.PrintPreviewBarItem47, Me.PrintPreviewStaticItem1, Me.BarStaticItem1, Me.ProgressBarEditItem1, Me.PrintPreviewBarItem51, Me.BarButtonItem9, Me.PrintPreviewStaticItem2, Me.ZoomTrackBarEditItem2})
            Me.RibbonControl.MaxItemId = 62
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PrintPreviewRibbonPage1})
            Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar2, Me.RepositoryItemZoomTrackBar1})
            Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            Me.RibbonControl.TransparentEditors = True
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.PrintControl1)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "preview_24x24.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "preview_32x32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "reports.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "report_preview_16x16.png")
            '
            'PrintRibbonController1
            '
            Me.PrintRibbonController1.PrintControl = Me.PrintControl1
            Me.PrintRibbonController1.RibbonControl = Me.RibbonControl
            Me.PrintRibbonController1.RibbonStatusBar = Nothing
            '
            'PrintControl1
            '
            Me.PrintControl1.BackColor = System.Drawing.Color.Empty
            Me.PrintControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.PrintControl1.ForeColor = System.Drawing.Color.Empty
            Me.PrintControl1.IsMetric = True
            Me.PrintControl1.Location = New System.Drawing.Point(0, 0)
            Me.PrintControl1.Name = "PrintControl1"
            Me.PrintControl1.Size = New System.Drawing.Size(782, 417)
            Me.PrintControl1.TabIndex = 0
            Me.PrintControl1.TooltipFont = New System.Drawing.Font("Tahoma", 8.25!)
            '
            'PrintPreviewBarItem1
            '
            Me.PrintPreviewBarItem1.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            Me.PrintPreviewBarItem1.Caption = "eBook Overviw"
            Me.PrintPreviewBarItem1.Command = DevExpress.XtraPrinting.PrintingSystemCommand.DocumentMap
            Me.PrintPreviewBarItem1.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem1.Enabled = False
            Me.PrintPreviewBarItem1.Glyph = My.Resources.xEBR130010.icon_documentmap_16x16
            Me.PrintPreviewBarItem1.Id = 8
            Me.PrintPreviewBarItem1.LargeGlyph = My.Resources.xEBR130010.icon_documentmap_32x32
            Me.PrintPreviewBarItem1.Name = "PrintPreviewBarItem1"
            ToolTipTitleItem1.Text = "eBook Overview"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Shows the Page Setup Form"
            SuperToolTip1.FixedTooltipWidth = True
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.MaxWidth = 210
            Me.PrintPreviewBarItem1.SuperTip = SuperToolTip1
            '
            'PrintPreviewBarItem2
            '
            Me.PrintPreviewBarItem2.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            Me.PrintPreviewBarItem2.Caption = "Report Overview"
            Me.PrintPreviewBarItem2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Parameters
            Me.PrintPreviewBarItem2.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem2.Enabled = False
            Me.PrintPreviewBarItem2.Glyph = My.Resources.xEBR130010.icon_parameters_16x16
            Me.PrintPreviewBarItem2.Id = 9
            Me.PrintPreviewBarItem2.LargeGlyph = My.Resources.xEBR130010.icon_parameters_32x32
            Me.PrintPreviewBarItem2.Name = "PrintPreviewBarItem2"
            ToolTipTitleItem2.Text = "Report Overview"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Shows the Print Form"
            SuperToolTip2.FixedTooltipWidth = True
            SuperToolTip2.Items.Add(ToolTipTitleItem2)
            SuperToolTip2.Items.Add(ToolTipItem2)
            SuperToolTip2.MaxWidth = 210
            Me.PrintPreviewBarItem2.SuperTip = SuperToolTip2
            '
            'PrintPreviewBarItem3
            '
            Me.PrintPreviewBarItem3.Caption = "eBook Content"
            Me.PrintPreviewBarItem3.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Find
            Me.PrintPreviewBarItem3.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem3.Enabled = False
            Me.PrintPreviewBarItem3.Glyph = My.Resources.xEBR130010.icon_find_16x16
            Me.PrintPreviewBarItem3.Id = 10
            Me.PrintPreviewBarItem3.LargeGlyph = My.Resources.xEBR130010.icon_find_32x32
            Me.PrintPreviewBarItem3.Name = "PrintPreviewBarItem3"
            ToolTipTitleItem3.Text = "eBook Content"
            ToolTipItem3.LeftIndent = 6
            ToolTipItem3.Text = "Shows the eBook's Index"
            SuperToolTip3.FixedTooltipWidth = True
            SuperToolTip3.Items.Add(ToolTipTitleItem3)
            SuperToolTip3.Items.Add(ToolTipItem3)
            SuperToolTip3.MaxWidth = 210
            Me.PrintPreviewBarItem3.SuperTip = SuperToolTip3
            '
            'PrintPreviewBarItem4
            '
            Me.PrintPreviewBarItem4.Caption = "First Page"
            Me.PrintPreviewBarItem4.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowFirstPage
            Me.PrintPreviewBarItem4.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem4.Enabled = False
            Me.PrintPreviewBarItem4.Glyph = My.Resources.xEBR130010.icon_options_16x16
            Me.PrintPreviewBarItem4.Id = 11
            Me.PrintPreviewBarItem4.LargeGlyph = My.Resources.xEBR130010.icon_options_32x32
            Me.PrintPreviewBarItem4.Name = "PrintPreviewBarItem4"
            ToolTipTitleItem4.Text = "First Page"
            ToolTipItem4.LeftIndent = 6
            ToolTipItem4.Text = "Shows the First Page of the Ebook"
            SuperToolTip4.FixedTooltipWidth = True
            SuperToolTip4.Items.Add(ToolTipTitleItem4)
            SuperToolTip4.Items.Add(ToolTipItem4)
            SuperToolTip4.MaxWidth = 210
            Me.PrintPreviewBarItem4.SuperTip = SuperToolTip4
            '
            'PrintPreviewBarItem5
            '
            Me.PrintPreviewBarItem5.Caption = "Print"
            Me.PrintPreviewBarItem5.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Print
            Me.PrintPreviewBarItem5.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem5.Enabled = False
            Me.PrintPreviewBarItem5.Glyph = My.Resources.xEBR130010.icon_print_16x16
            Me.PrintPreviewBarItem5.Id = 12
            Me.PrintPreviewBarItem5.LargeGlyph = My.Resources.xEBR130010.icon_print_32x32
            Me.PrintPreviewBarItem5.Name = "PrintPreviewBarItem5"
            ToolTipTitleItem5.Text = "Previous Page"
            ToolTipItem5.LeftIndent = 6
            ToolTipItem5.Text = "Shows the Previous Page of the Ebook"
            SuperToolTip5.FixedTooltipWidth = True
            SuperToolTip5.Items.Add(ToolTipTitleItem5)
            SuperToolTip5.Items.Add(ToolTipItem5)
            SuperToolTip5.MaxWidth = 210
            Me.PrintPreviewBarItem5.SuperTip = SuperToolTip5
            '
            'PrintPreviewBarItem6
            '
            Me.PrintPreviewBarItem6.Caption = "Next Page"
            Me.PrintPreviewBarItem6.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowNextPage
            Me.PrintPreviewBarItem6.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem6.Enabled = False
            Me.PrintPreviewBarItem6.Glyph = My.Resources.xEBR130010.icon_quickprint_16x16
            Me.PrintPreviewBarItem6.Id = 13
            Me.PrintPreviewBarItem6.LargeGlyph = My.Resources.xEBR130010.icon_quickprint_32x32
            Me.PrintPreviewBarItem6.Name = "PrintPreviewBarItem6"
            ToolTipTitleItem6.Text = "Next Page"
            ToolTipItem6.LeftIndent = 6
            ToolTipItem6.Text = "Shows the Next Page of the Ebook"
            SuperToolTip6.FixedTooltipWidth = True
            SuperToolTip6.Items.Add(ToolTipTitleItem6)
            SuperToolTip6.Items.Add(ToolTipItem6)
            SuperToolTip6.MaxWidth = 210
            Me.PrintPreviewBarItem6.SuperTip = SuperToolTip6
            '
            'PrintPreviewBarItem7
            '
            Me.PrintPreviewBarItem7.Caption = "Last Page"
            Me.PrintPreviewBarItem7.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageSetup
            Me.PrintPreviewBarItem7.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem7.Enabled = False
            Me.PrintPreviewBarItem7.Id = 14
            Me.PrintPreviewBarItem7.Name = "PrintPreviewBarItem7"
            ToolTipTitleItem7.Text = "Page Setup"
            ToolTipItem7.LeftIndent = 6
            ToolTipItem7.Text = "Shows the Last Page of the Ebook"
            SuperToolTip7.FixedTooltipWidth = True
            SuperToolTip7.Items.Add(ToolTipTitleItem7)
            SuperToolTip7.Items.Add(ToolTipItem7)
            SuperToolTip7.MaxWidth = 210
            Me.PrintPreviewBarItem7.SuperTip = SuperToolTip7
            '
            'PrintPreviewBarItem8
            '
            Me.PrintPreviewBarItem8.Caption = "Open the Printed Ebook"
            Me.PrintPreviewBarItem8.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Open
            Me.PrintPreviewBarItem8.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem8.Enabled = False
            Me.PrintPreviewBarItem8.Glyph = My.Resources.xEBR130010.icon_headerfooter_16x16
            Me.PrintPreviewBarItem8.Id = 15
            Me.PrintPreviewBarItem8.LargeGlyph = My.Resources.xEBR130010.icon_headerfooter_32x32
            Me.PrintPreviewBarItem8.Name = "PrintPreviewBarItem8"
            ToolTipTitleItem8.Text = "Open the Printed eBook"
            ToolTipItem8.LeftIndent = 6
            ToolTipItem8.Text = "Shows the Open Document form"
            SuperToolTip8.FixedTooltipWidth = True
            SuperToolTip8.Items.Add(ToolTipTitleItem8)
            SuperToolTip8.Items.Add(ToolTipItem8)
            SuperToolTip8.MaxWidth = 210
            Me.PrintPreviewBarItem8.SuperTip = SuperToolTip8
            '
            'PrintPreviewBarItem9
            '
            Me.PrintPreviewBarItem9.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem9.Caption = "Save"
            Me.PrintPreviewBarItem9.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Save
            Me.PrintPreviewBarItem9.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem9.Enabled = False
            Me.PrintPreviewBarItem9.Glyph = My.Resources.xEBR130010.icon_scale_16x16
            Me.PrintPreviewBarItem9.Id = 16
            Me.PrintPreviewBarItem9.LargeGlyph = My.Resources.xEBR130010.icon_scale_32x32
            Me.PrintPreviewBarItem9.Name = "PrintPreviewBarItem9"
            ToolTipTitleItem9.Text = "Save"
            ToolTipItem9.LeftIndent = 6
            ToolTipItem9.Text = "Shows the Save As Form"
            SuperToolTip9.FixedTooltipWidth = True
            SuperToolTip9.Items.Add(ToolTipTitleItem9)
            SuperToolTip9.Items.Add(ToolTipItem9)
            SuperToolTip9.MaxWidth = 210
            Me.PrintPreviewBarItem9.SuperTip = SuperToolTip9
            '
            'PrintPreviewBarItem10
            '
            Me.PrintPreviewBarItem10.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            Me.PrintPreviewBarItem10.Caption = "Print Preview"
            Me.PrintPreviewBarItem10.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Pointer
            Me.PrintPreviewBarItem10.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem10.Down = True
            Me.PrintPreviewBarItem10.Enabled = False
            Me.PrintPreviewBarItem10.Glyph = My.Resources.xEBR130010.icon_pointer_16x16
            Me.PrintPreviewBarItem10.GroupIndex = 1
            Me.PrintPreviewBarItem10.Id = 17
            Me.PrintPreviewBarItem10.Name = "PrintPreviewBarItem10"
            Me.PrintPreviewBarItem10.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
            ToolTipTitleItem10.Text = "Print Preview"
            ToolTipItem10.LeftIndent = 6
            ToolTipItem10.Text = "Switches to the Page or Galley Model of Document Layout"
            SuperToolTip10.FixedTooltipWidth = True
            SuperToolTip10.Items.Add(ToolTipTitleItem10)
            SuperToolTip10.Items.Add(ToolTipItem10)
            SuperToolTip10.MaxWidth = 210
            Me.PrintPreviewBarItem10.SuperTip = SuperToolTip10
            '
            'PrintPreviewBarItem11
            '
            Me.PrintPreviewBarItem11.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            Me.PrintPreviewBarItem11.Caption = "Page Layout"
            Me.PrintPreviewBarItem11.Command = DevExpress.XtraPrinting.PrintingSystemCommand.HandTool
            Me.PrintPreviewBarItem11.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem11.Enabled = False
            Me.PrintPreviewBarItem11.Glyph = My.Resources.xEBR130010.icon_handtool_16x16
            Me.PrintPreviewBarItem11.GroupIndex = 1
            Me.PrintPreviewBarItem11.Id = 18
            Me.PrintPreviewBarItem11.Name = "PrintPreviewBarItem11"
            Me.PrintPreviewBarItem11.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
            ToolTipTitleItem11.Text = "Page Layout"
            ToolTipItem11.LeftIndent = 6
            ToolTipItem11.Text = "Switches to the Page Layout Model"
            SuperToolTip11.FixedTooltipWidth = True
            SuperToolTip11.Items.Add(ToolTipTitleItem11)
            SuperToolTip11.Items.Add(ToolTipItem11)
            SuperToolTip11.MaxWidth = 210
            Me.PrintPreviewBarItem11.SuperTip = SuperToolTip11
            '
            'PrintPreviewBarItem12
            '
            Me.PrintPreviewBarItem12.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            Me.PrintPreviewBarItem12.Caption = "Galley Layout"
            Me.PrintPreviewBarItem12.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Magnifier
            Me.PrintPreviewBarItem12.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem12.Enabled = False
            Me.PrintPreviewBarItem12.Glyph = My.Resources.xEBR130010.icon_magnifier_16x16
            Me.PrintPreviewBarItem12.GroupIndex = 1
            Me.PrintPreviewBarItem12.Id = 19
            Me.PrintPreviewBarItem12.Name = "PrintPreviewBarItem12"
            Me.PrintPreviewBarItem12.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
            ToolTipTitleItem12.Text = "Galley Layout"
            ToolTipItem12.LeftIndent = 6
            ToolTipItem12.Text = "Switches to the Galley Layout Model"
            SuperToolTip12.FixedTooltipWidth = True
            SuperToolTip12.Items.Add(ToolTipTitleItem12)
            SuperToolTip12.Items.Add(ToolTipItem12)
            SuperToolTip12.MaxWidth = 210
            Me.PrintPreviewBarItem12.SuperTip = SuperToolTip12
            '
            'PrintPreviewBarItem13
            '
            Me.PrintPreviewBarItem13.Caption = "Zoom In"
            Me.PrintPreviewBarItem13.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ZoomIn
            Me.PrintPreviewBarItem13.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem13.Enabled = False
            Me.PrintPreviewBarItem13.Glyph = My.Resources.xEBR130010.icon_zoomout_16x16
            Me.PrintPreviewBarItem13.Id = 20
            Me.PrintPreviewBarItem13.LargeGlyph = My.Resources.xEBR130010.icon_zoomout_32x32
            Me.PrintPreviewBarItem13.Name = "PrintPreviewBarItem13"
            ToolTipTitleItem13.Text = "Zoom In"
            ToolTipItem13.LeftIndent = 6
            ToolTipItem13.Text = "Increases the Document's Pages"
            SuperToolTip13.FixedTooltipWidth = True
            SuperToolTip13.Items.Add(ToolTipTitleItem13)
            SuperToolTip13.Items.Add(ToolTipItem13)
            SuperToolTip13.MaxWidth = 210
            Me.PrintPreviewBarItem13.SuperTip = SuperToolTip13
            '
            'PrintPreviewBarItem14
            '
            Me.PrintPreviewBarItem14.Caption = "Zoom Out"
            Me.PrintPreviewBarItem14.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ZoomOut
            Me.PrintPreviewBarItem14.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem14.Enabled = False
            Me.PrintPreviewBarItem14.Glyph = My.Resources.xEBR130010.icon_zoomin_16x16
            Me.PrintPreviewBarItem14.Id = 21
            Me.PrintPreviewBarItem14.LargeGlyph = My.Resources.xEBR130010.icon_zoomin_32x32
            Me.PrintPreviewBarItem14.Name = "PrintPreviewBarItem14"
            ToolTipTitleItem14.Text = "Zoom Out"
            ToolTipItem14.LeftIndent = 6
            ToolTipItem14.Text = "Decreases the Document's Pages"
            SuperToolTip14.FixedTooltipWidth = True
            SuperToolTip14.Items.Add(ToolTipTitleItem14)
            SuperToolTip14.Items.Add(ToolTipItem14)
            SuperToolTip14.MaxWidth = 210
            Me.PrintPreviewBarItem14.SuperTip = SuperToolTip14
            '
            'PrintPreviewBarItem15
            '
            Me.PrintPreviewBarItem15.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem15.Caption = "Zoom"
            Me.PrintPreviewBarItem15.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Zoom
            Me.PrintPreviewBarItem15.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem15.Enabled = False
            Me.PrintPreviewBarItem15.Glyph = My.Resources.xEBR130010.icon_zoom_16x16
            Me.PrintPreviewBarItem15.Id = 22
            Me.PrintPreviewBarItem15.LargeGlyph = My.Resources.xEBR130010.icon_zoom_32x32
            Me.PrintPreviewBarItem15.Name = "PrintPreviewBarItem15"
            ToolTipTitleItem15.Text = "Zoom"
            ToolTipItem15.LeftIndent = 6
            ToolTipItem15.Text = "Shows the Zoom Form"
            SuperToolTip15.FixedTooltipWidth = True
            SuperToolTip15.Items.Add(ToolTipTitleItem15)
            SuperToolTip15.Items.Add(ToolTipItem15)
            SuperToolTip15.MaxWidth = 210
            Me.PrintPreviewBarItem15.SuperTip = SuperToolTip15
            '
            'PrintPreviewBarItem16
            '
            Me.PrintPreviewBarItem16.Caption = "First Page View"
            Me.PrintPreviewBarItem16.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowFirstPage
            Me.PrintPreviewBarItem16.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem16.Enabled = False
            Me.PrintPreviewBarItem16.Glyph = My.Resources.xEBR130010.icon_first_16x16
            Me.PrintPreviewBarItem16.Id = 23
            Me.PrintPreviewBarItem16.LargeGlyph = My.Resources.xEBR130010.icon_first_32x32
            Me.PrintPreviewBarItem16.Name = "PrintPreviewBarItem16"
            ToolTipTitleItem16.Text = "First Page View"
            ToolTipItem16.LeftIndent = 6
            ToolTipItem16.Text = "Arranges the Pages as an Entire Page in the View"
            SuperToolTip16.FixedTooltipWidth = True
            SuperToolTip16.Items.Add(ToolTipTitleItem16)
            SuperToolTip16.Items.Add(ToolTipItem16)
            SuperToolTip16.MaxWidth = 210
            Me.PrintPreviewBarItem16.SuperTip = SuperToolTip16
            '
            'PrintPreviewBarItem17
            '
            Me.PrintPreviewBarItem17.Caption = "Two Pages View"
            Me.PrintPreviewBarItem17.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowPrevPage
            Me.PrintPreviewBarItem17.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem17.Enabled = False
            Me.PrintPreviewBarItem17.Glyph = My.Resources.xEBR130010.icon_previous_16x16
            Me.PrintPreviewBarItem17.Id = 24
            Me.PrintPreviewBarItem17.LargeGlyph = My.Resources.xEBR130010.icon_previous_32x32
            Me.PrintPreviewBarItem17.Name = "PrintPreviewBarItem17"
            ToolTipTitleItem17.Text = "Two Pages View"
            ToolTipItem17.LeftIndent = 6
            ToolTipItem17.Text = "Arranges Two Pages in the View"
            SuperToolTip17.FixedTooltipWidth = True
            SuperToolTip17.Items.Add(ToolTipTitleItem17)
            SuperToolTip17.Items.Add(ToolTipItem17)
            SuperToolTip17.MaxWidth = 210
            Me.PrintPreviewBarItem17.SuperTip = SuperToolTip17
            '
            'PrintPreviewBarItem18
            '
            Me.PrintPreviewBarItem18.Caption = "Facing Pages View"
            Me.PrintPreviewBarItem18.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowNextPage
            Me.PrintPreviewBarItem18.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem18.Enabled = False
            Me.PrintPreviewBarItem18.Glyph = My.Resources.xEBR130010.icon_next_16x16
            Me.PrintPreviewBarItem18.Id = 25
            Me.PrintPreviewBarItem18.LargeGlyph = My.Resources.xEBR130010.icon_next_32x32
            Me.PrintPreviewBarItem18.Name = "PrintPreviewBarItem18"
            ToolTipTitleItem18.Text = "Facing Pages View"
            ToolTipItem18.LeftIndent = 6
            ToolTipItem18.Text = "Arranges the Pages in the View as Facing Pages"
            SuperToolTip18.FixedTooltipWidth = True
            SuperToolTip18.Items.Add(ToolTipTitleItem18)
            SuperToolTip18.Items.Add(ToolTipItem18)
            SuperToolTip18.MaxWidth = 210
            Me.PrintPreviewBarItem18.SuperTip = SuperToolTip18
            '
            'PrintPreviewBarItem19
            '
            Me.PrintPreviewBarItem19.Caption = "Page View"
            Me.PrintPreviewBarItem19.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ShowLastPage
            Me.PrintPreviewBarItem19.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem19.Enabled = False
            Me.PrintPreviewBarItem19.Glyph = My.Resources.xEBR130010.icon_last_16x16
            Me.PrintPreviewBarItem19.Id = 26
            Me.PrintPreviewBarItem19.LargeGlyph = My.Resources.xEBR130010.icon_last_32x32
            Me.PrintPreviewBarItem19.Name = "PrintPreviewBarItem19"
            ToolTipTitleItem19.Text = "Page View"
            ToolTipItem19.LeftIndent = 6
            ToolTipItem19.Text = "Shows Different Page View Options"
            SuperToolTip19.FixedTooltipWidth = True
            SuperToolTip19.Items.Add(ToolTipTitleItem19)
            SuperToolTip19.Items.Add(ToolTipItem19)
            SuperToolTip19.MaxWidth = 210
            Me.PrintPreviewBarItem19.SuperTip = SuperToolTip19
            '
            'PrintPreviewBarItem20
            '
            Me.PrintPreviewBarItem20.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem20.Caption = "Watermark"
            Me.PrintPreviewBarItem20.Command = DevExpress.XtraPrinting.PrintingSystemCommand.MultiplePages
            Me.PrintPreviewBarItem20.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem20.Enabled = False
            Me.PrintPreviewBarItem20.Glyph = My.Resources.xEBR130010.icon_multiplepages_16x16
            Me.PrintPreviewBarItem20.Id = 27
            Me.PrintPreviewBarItem20.LargeGlyph = My.Resources.xEBR130010.icon_multiplepages_32x32
            Me.PrintPreviewBarItem20.Name = "PrintPreviewBarItem20"
            ToolTipTitleItem20.Text = "Watermark"
            ToolTipItem20.LeftIndent = 6
            ToolTipItem20.Text = "Shows the Watermark Form"
            SuperToolTip20.FixedTooltipWidth = True
            SuperToolTip20.Items.Add(ToolTipTitleItem20)
            SuperToolTip20.Items.Add(ToolTipItem20)
            SuperToolTip20.MaxWidth = 210
            Me.PrintPreviewBarItem20.SuperTip = SuperToolTip20
            '
            'PrintPreviewBarItem21
            '
            Me.PrintPreviewBarItem21.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem21.Caption = "Background"
            Me.PrintPreviewBarItem21.Command = DevExpress.XtraPrinting.PrintingSystemCommand.FillBackground
            Me.PrintPreviewBarItem21.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem21.Enabled = False
            Me.PrintPreviewBarItem21.Glyph = My.Resources.xEBR130010.BackgroundImage_16x16
            Me.PrintPreviewBarItem21.Id = 28
            Me.PrintPreviewBarItem21.LargeGlyph = My.Resources.xEBR130010.BackgroundImage_32x32
            Me.PrintPreviewBarItem21.Name = "PrintPreviewBarItem21"
            ToolTipTitleItem21.Text = "Background"
            ToolTipItem21.LeftIndent = 6
            ToolTipItem21.Text = "Shows the Background Form"
            SuperToolTip21.FixedTooltipWidth = True
            SuperToolTip21.Items.Add(ToolTipTitleItem21)
            SuperToolTip21.Items.Add(ToolTipItem21)
            SuperToolTip21.MaxWidth = 210
            Me.PrintPreviewBarItem21.SuperTip = SuperToolTip21
            '
            'PrintPreviewBarItem22
            '
            Me.PrintPreviewBarItem22.Caption = "Close Print Preview"
            Me.PrintPreviewBarItem22.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ClosePreview
            Me.PrintPreviewBarItem22.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem22.Enabled = False
            Me.PrintPreviewBarItem22.Glyph = My.Resources.xEBR130010.icon_watermark_16x16
            Me.PrintPreviewBarItem22.Id = 29
            Me.PrintPreviewBarItem22.LargeGlyph = My.Resources.xEBR130010.icon_watermark_32x32
            Me.PrintPreviewBarItem22.Name = "PrintPreviewBarItem22"
            ToolTipTitleItem22.Text = "Close Print Preview"
            ToolTipItem22.LeftIndent = 6
            ToolTipItem22.Text = "Closes the Print Preview Window and Returns to the Normal Document View"
            SuperToolTip22.FixedTooltipWidth = True
            SuperToolTip22.Items.Add(ToolTipTitleItem22)
            SuperToolTip22.Items.Add(ToolTipItem22)
            SuperToolTip22.MaxWidth = 210
            Me.PrintPreviewBarItem22.SuperTip = SuperToolTip22
            '
            'PrintPreviewBarItem23
            '
            Me.PrintPreviewBarItem23.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem23.Caption = "Showing Columns"
            Me.PrintPreviewBarItem23.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportFile
            Me.PrintPreviewBarItem23.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem23.Enabled = False
            Me.PrintPreviewBarItem23.Glyph = CType(resources.GetObject("PrintPreviewBarItem23.Glyph"), System.Drawing.Image)
            Me.PrintPreviewBarItem23.Id = 30
            Me.PrintPreviewBarItem23.LargeGlyph = CType(resources.GetObject("PrintPreviewBarItem23.LargeGlyph"), System.Drawing.Image)
            Me.PrintPreviewBarItem23.Name = "PrintPreviewBarItem23"
            ToolTipTitleItem23.Text = "Showing Columns"
            ToolTipItem23.LeftIndent = 6
            ToolTipItem23.Text = "Shows the Columns Form"
            SuperToolTip23.FixedTooltipWidth = True
            SuperToolTip23.Items.Add(ToolTipTitleItem23)
            SuperToolTip23.Items.Add(ToolTipItem23)
            SuperToolTip23.MaxWidth = 210
            Me.PrintPreviewBarItem23.SuperTip = SuperToolTip23
            '
            'PrintPreviewBarItem24
            '
            Me.PrintPreviewBarItem24.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem24.Caption = "Document Map"
            Me.PrintPreviewBarItem24.Command = DevExpress.XtraPrinting.PrintingSystemCommand.DocumentMap
            Me.PrintPreviewBarItem24.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem24.Enabled = False
            Me.PrintPreviewBarItem24.Glyph = CType(resources.GetObject("PrintPreviewBarItem24.Glyph"), System.Drawing.Image)
            Me.PrintPreviewBarItem24.Id = 31
            Me.PrintPreviewBarItem24.LargeGlyph = CType(resources.GetObject("PrintPreviewBarItem24.LargeGlyph"), System.Drawing.Image)
            Me.PrintPreviewBarItem24.Name = "PrintPreviewBarItem24"
            ToolTipTitleItem24.Text = "Document Map"
            ToolTipItem24.LeftIndent = 6
            ToolTipItem24.Text = "Shows the Document Map Form"
            SuperToolTip24.FixedTooltipWidth = True
            SuperToolTip24.Items.Add(ToolTipTitleItem24)
            SuperToolTip24.Items.Add(ToolTipItem24)
            SuperToolTip24.MaxWidth = 210
            Me.PrintPreviewBarItem24.SuperTip = SuperToolTip24
            '
            'PrintPreviewBarItem25
            '
            Me.PrintPreviewBarItem25.Caption = "Find Text"
            Me.PrintPreviewBarItem25.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Find
            Me.PrintPreviewBarItem25.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem25.Glyph = My.Resources.xEBR130010.icon_close_16x16
            Me.PrintPreviewBarItem25.Id = 32
            Me.PrintPreviewBarItem25.LargeGlyph = My.Resources.xEBR130010.icon_close_32x32
            Me.PrintPreviewBarItem25.Name = "PrintPreviewBarItem25"
            ToolTipTitleItem25.Text = "Find Text"
            ToolTipItem25.LeftIndent = 6
            ToolTipItem25.Text = "Starts the Search For the Specified Text"
            SuperToolTip25.FixedTooltipWidth = True
            SuperToolTip25.Items.Add(ToolTipTitleItem25)
            SuperToolTip25.Items.Add(ToolTipItem25)
            SuperToolTip25.MaxWidth = 210
            Me.PrintPreviewBarItem25.SuperTip = SuperToolTip25
            '
            'PrintPreviewBarItem26
            '
            Me.PrintPreviewBarItem26.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem26.Caption = "Hand Tool"
            Me.PrintPreviewBarItem26.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageOrientation
            Me.PrintPreviewBarItem26.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem26.Enabled = False
            Me.PrintPreviewBarItem26.Glyph = My.Resources.xEBR130010.icon_orientation_16x16
            Me.PrintPreviewBarItem26.Id = 33
            Me.PrintPreviewBarItem26.LargeGlyph = My.Resources.xEBR130010.icon_orientation_32x32
            Me.PrintPreviewBarItem26.Name = "PrintPreviewBarItem26"
            ToolTipTitleItem26.Text = "Hand Tool"
            ToolTipItem26.LeftIndent = 6
            ToolTipItem26.Text = "Switches to the Hand Tool"
            SuperToolTip26.FixedTooltipWidth = True
            SuperToolTip26.Items.Add(ToolTipTitleItem26)
            SuperToolTip26.Items.Add(ToolTipItem26)
            SuperToolTip26.MaxWidth = 210
            Me.PrintPreviewBarItem26.SuperTip = SuperToolTip26
            '
            'PrintPreviewBarItem27
            '
            Me.PrintPreviewBarItem27.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem27.Caption = "Cursor Arrow"
            Me.PrintPreviewBarItem27.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PaperSize
            Me.PrintPreviewBarItem27.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem27.Enabled = False
            Me.PrintPreviewBarItem27.Glyph = My.Resources.xEBR130010.icon_papersize_16x16
            Me.PrintPreviewBarItem27.Id = 34
            Me.PrintPreviewBarItem27.LargeGlyph = My.Resources.xEBR130010.icon_papersize_32x32
            Me.PrintPreviewBarItem27.Name = "PrintPreviewBarItem27"
            ToolTipTitleItem27.Text = "Cursor Arrow"
            ToolTipItem27.LeftIndent = 6
            ToolTipItem27.Text = "Switches to the Select Tool"
            SuperToolTip27.FixedTooltipWidth = True
            SuperToolTip27.Items.Add(ToolTipTitleItem27)
            SuperToolTip27.Items.Add(ToolTipItem27)
            SuperToolTip27.MaxWidth = 210
            Me.PrintPreviewBarItem27.SuperTip = SuperToolTip27
            '
            'PrintPreviewBarItem28
            '
            Me.PrintPreviewBarItem28.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            Me.PrintPreviewBarItem28.Caption = "Export To PDF"
            Me.PrintPreviewBarItem28.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageMargins
            Me.PrintPreviewBarItem28.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem28.Enabled = False
            Me.PrintPreviewBarItem28.Glyph = My.Resources.xEBR130010.icon_margins_16x16
            Me.PrintPreviewBarItem28.Id = 35
            Me.PrintPreviewBarItem28.LargeGlyph = My.Resources.xEBR130010.icon_margins_32x32
            Me.PrintPreviewBarItem28.Name = "PrintPreviewBarItem28"
            ToolTipTitleItem28.Text = "Export To PDF"
            ToolTipItem28.LeftIndent = 6
            ToolTipItem28.Text = "Shows the Export Form, to generate a file in .PDF Format "
            SuperToolTip28.FixedTooltipWidth = True
            SuperToolTip28.Items.Add(ToolTipTitleItem28)
            SuperToolTip28.Items.Add(ToolTipItem28)
            SuperToolTip28.MaxWidth = 210
            Me.PrintPreviewBarItem28.SuperTip = SuperToolTip28
            '
            'PrintPreviewBarItem29
            '
            Me.PrintPreviewBarItem29.Caption = "Export To RTF"
            Me.PrintPreviewBarItem29.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendPdf
            Me.PrintPreviewBarItem29.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem29.Description = "Export to rich text file"
            Me.PrintPreviewBarItem29.Enabled = False
            Me.PrintPreviewBarItem29.Glyph = My.Resources.xEBR130010.icon_sendpdf_16x16
            Me.PrintPreviewBarItem29.Id = 36
            Me.PrintPreviewBarItem29.LargeGlyph = My.Resources.xEBR130010.icon_sendpdf_32x32
            Me.PrintPreviewBarItem29.Name = "PrintPreviewBarItem29"
            ToolTipTitleItem29.Text = "Export To RTF"
            ToolTipItem29.LeftIndent = 6
            ToolTipItem29.Text = "Shows the Export Form, to generate a file in .RTF Format "
            SuperToolTip29.FixedTooltipWidth = True
            SuperToolTip29.Items.Add(ToolTipTitleItem29)
            SuperToolTip29.Items.Add(ToolTipItem29)
            SuperToolTip29.MaxWidth = 210
            Me.PrintPreviewBarItem29.SuperTip = SuperToolTip29
            '
            'PrintPreviewBarItem30
            '
            Me.PrintPreviewBarItem30.Caption = "Export To Excel"
            Me.PrintPreviewBarItem30.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendTxt
            Me.PrintPreviewBarItem30.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem30.Description = "Export to table"
            Me.PrintPreviewBarItem30.Enabled = False
            Me.PrintPreviewBarItem30.Glyph = My.Resources.xEBR130010.icon_sendtxt_16x16
            Me.PrintPreviewBarItem30.Id = 37
            Me.PrintPreviewBarItem30.LargeGlyph = My.Resources.xEBR130010.icon_sendtxt_32x32
            Me.PrintPreviewBarItem30.Name = "PrintPreviewBarItem30"
            ToolTipTitleItem30.Text = "Export To Excel"
            ToolTipItem30.LeftIndent = 6
            ToolTipItem30.Text = "Shows the Export Form, to generate a file in .XLS Format "
            SuperToolTip30.FixedTooltipWidth = True
            SuperToolTip30.Items.Add(ToolTipTitleItem30)
            SuperToolTip30.Items.Add(ToolTipItem30)
            SuperToolTip30.MaxWidth = 210
            Me.PrintPreviewBarItem30.SuperTip = SuperToolTip30
            '
            'PrintPreviewBarItem31
            '
            Me.PrintPreviewBarItem31.Caption = "Export To Html"
            Me.PrintPreviewBarItem31.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendCsv
            Me.PrintPreviewBarItem31.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem31.Description = "Export to html file"
            Me.PrintPreviewBarItem31.Enabled = False
            Me.PrintPreviewBarItem31.Glyph = My.Resources.xEBR130010.icon_sendcsv_16x16
            Me.PrintPreviewBarItem31.Id = 38
            Me.PrintPreviewBarItem31.LargeGlyph = My.Resources.xEBR130010.icon_sendcsv_32x32
            Me.PrintPreviewBarItem31.Name = "PrintPreviewBarItem31"
            ToolTipTitleItem31.Text = "Export To Html"
            ToolTipItem31.LeftIndent = 6
            ToolTipItem31.Text = "Shows the Export Form, to generate a file in .HTM Format "
            SuperToolTip31.FixedTooltipWidth = True
            SuperToolTip31.Items.Add(ToolTipTitleItem31)
            SuperToolTip31.Items.Add(ToolTipItem31)
            SuperToolTip31.MaxWidth = 210
            Me.PrintPreviewBarItem31.SuperTip = SuperToolTip31
            '
            'PrintPreviewBarItem32
            '
            Me.PrintPreviewBarItem32.Caption = "Export To Text"
            Me.PrintPreviewBarItem32.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendMht
            Me.PrintPreviewBarItem32.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem32.Description = "Export to text file"
            Me.PrintPreviewBarItem32.Enabled = False
            Me.PrintPreviewBarItem32.Glyph = My.Resources.xEBR130010.icon_sendmht_16x16
            Me.PrintPreviewBarItem32.Id = 39
            Me.PrintPreviewBarItem32.LargeGlyph = My.Resources.xEBR130010.icon_sendmht_32x32
            Me.PrintPreviewBarItem32.Name = "PrintPreviewBarItem32"
            ToolTipTitleItem32.Text = "Export To Text"
            ToolTipItem32.LeftIndent = 6
            ToolTipItem32.Text = "Shows the Export Form, to generate a file in .TXT Format "
            SuperToolTip32.FixedTooltipWidth = True
            SuperToolTip32.Items.Add(ToolTipTitleItem32)
            SuperToolTip32.Items.Add(ToolTipItem32)
            SuperToolTip32.MaxWidth = 210
            Me.PrintPreviewBarItem32.SuperTip = SuperToolTip32
            '
            'PrintPreviewBarItem33
            '
            Me.PrintPreviewBarItem33.Caption = "Export To Image"
            Me.PrintPreviewBarItem33.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendXls
            Me.PrintPreviewBarItem33.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem33.Description = "Export to image"
            Me.PrintPreviewBarItem33.Enabled = False
            Me.PrintPreviewBarItem33.Glyph = My.Resources.xEBR130010.icon_sendxls_16x16
            Me.PrintPreviewBarItem33.Id = 40
            Me.PrintPreviewBarItem33.LargeGlyph = My.Resources.xEBR130010.icon_sendxls_32x32
            Me.PrintPreviewBarItem33.Name = "PrintPreviewBarItem33"
            ToolTipTitleItem33.Text = "Export To Image"
            ToolTipItem33.LeftIndent = 6
            ToolTipItem33.Text = "Shows the Export Form, to generate a file in .JPG Format "
            SuperToolTip33.FixedTooltipWidth = True
            SuperToolTip33.Items.Add(ToolTipTitleItem33)
            SuperToolTip33.Items.Add(ToolTipItem33)
            SuperToolTip33.MaxWidth = 210
            Me.PrintPreviewBarItem33.SuperTip = SuperToolTip33
            '
            'PrintPreviewBarItem34
            '
            Me.PrintPreviewBarItem34.Caption = "Send via Email"
            Me.PrintPreviewBarItem34.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendXlsx
            Me.PrintPreviewBarItem34.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem34.Description = "Send via E-mail"
            Me.PrintPreviewBarItem34.Enabled = False
            Me.PrintPreviewBarItem34.Glyph = My.Resources.xEBR130010.icon_sendxlsx_16x16
            Me.PrintPreviewBarItem34.Id = 41
            Me.PrintPreviewBarItem34.LargeGlyph = My.Resources.xEBR130010.icon_sendxlsx_32x32
            Me.PrintPreviewBarItem34.Name = "PrintPreviewBarItem34"
            ToolTipTitleItem34.Text = "Send via Email"
            ToolTipItem34.LeftIndent = 6
            ToolTipItem34.Text = "Shows the Export Form to Send by Email"
            SuperToolTip34.FixedTooltipWidth = True
            SuperToolTip34.Items.Add(ToolTipTitleItem34)
            SuperToolTip34.Items.Add(ToolTipItem34)
            SuperToolTip34.MaxWidth = 210
            Me.PrintPreviewBarItem34.SuperTip = SuperToolTip34
            '
            'PrintPreviewBarItem35
            '
            Me.PrintPreviewBarItem35.Caption = "Mail Merge"
            Me.PrintPreviewBarItem35.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendRtf
            Me.PrintPreviewBarItem35.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem35.Description = "Send as Mail Merge"
            Me.PrintPreviewBarItem35.Enabled = False
            Me.PrintPreviewBarItem35.Glyph = My.Resources.xEBR130010.icon_sendrtf_16x16
            Me.PrintPreviewBarItem35.Id = 42
            Me.PrintPreviewBarItem35.LargeGlyph = My.Resources.xEBR130010.icon_sendrtf_32x32
            Me.PrintPreviewBarItem35.Name = "PrintPreviewBarItem35"
            ToolTipTitleItem35.Text = "Mail Merge"
            ToolTipItem35.LeftIndent = 6
            ToolTipItem35.Text = "Shows the Export Form, to Send by E-mail using Mail Merge Technology"
            SuperToolTip35.FixedTooltipWidth = True
            SuperToolTip35.Items.Add(ToolTipTitleItem35)
            SuperToolTip35.Items.Add(ToolTipItem35)
            SuperToolTip35.MaxWidth = 210
            Me.PrintPreviewBarItem35.SuperTip = SuperToolTip35
            '
            'PrintPreviewBarItem36
            '
            Me.PrintPreviewBarItem36.Caption = "Multiple Pages"
            Me.PrintPreviewBarItem36.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendGraphic
            Me.PrintPreviewBarItem36.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem36.Description = "Change Pages Scale or Document Size"
            Me.PrintPreviewBarItem36.Enabled = False
            Me.PrintPreviewBarItem36.Glyph = My.Resources.xEBR130010.icon_sendgraphic_16x16
            Me.PrintPreviewBarItem36.Id = 43
            Me.PrintPreviewBarItem36.LargeGlyph = My.Resources.xEBR130010.icon_sendgraphic_32x32
            Me.PrintPreviewBarItem36.Name = "PrintPreviewBarItem36"
            ToolTipTitleItem36.Text = "Multiple Pages"
            ToolTipItem36.LeftIndent = 6
            ToolTipItem36.Text = "Shows Options for Displaying Multiple Pages per Sheet"
            SuperToolTip36.FixedTooltipWidth = True
            SuperToolTip36.Items.Add(ToolTipTitleItem36)
            SuperToolTip36.Items.Add(ToolTipItem36)
            SuperToolTip36.MaxWidth = 210
            Me.PrintPreviewBarItem36.SuperTip = SuperToolTip36
            '
            'PrintPreviewBarItem37
            '
            Me.PrintPreviewBarItem37.Caption = "Export To RTF"
            Me.PrintPreviewBarItem37.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportPdf
            Me.PrintPreviewBarItem37.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem37.Description = "Export to rich text file"
            Me.PrintPreviewBarItem37.Enabled = False
            Me.PrintPreviewBarItem37.Glyph = My.Resources.xEBR130010.icon_exportpdf_16x16
            Me.PrintPreviewBarItem37.Id = 44
            Me.PrintPreviewBarItem37.LargeGlyph = My.Resources.xEBR130010.icon_exportpdf_32x32
            Me.PrintPreviewBarItem37.Name = "PrintPreviewBarItem37"
            ToolTipTitleItem37.Text = "100%"
            ToolTipItem37.LeftIndent = 6
            ToolTipItem37.Text = "Zooms the Sheet with a 100% Multiplier"
            SuperToolTip37.FixedTooltipWidth = True
            SuperToolTip37.Items.Add(ToolTipTitleItem37)
            SuperToolTip37.Items.Add(ToolTipItem37)
            SuperToolTip37.MaxWidth = 210
            Me.PrintPreviewBarItem37.SuperTip = SuperToolTip37
            '
            'PrintPreviewBarItem38
            '
            Me.PrintPreviewBarItem38.Caption = "Page Width"
            Me.PrintPreviewBarItem38.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportHtm
            Me.PrintPreviewBarItem38.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem38.Description = "Change Scale to Page Width"
            Me.PrintPreviewBarItem38.Enabled = False
            Me.PrintPreviewBarItem38.Glyph = My.Resources.xEBR130010.icon_exporthtml_16x16
            Me.PrintPreviewBarItem38.Id = 45
            Me.PrintPreviewBarItem38.LargeGlyph = My.Resources.xEBR130010.icon_exporthtml_32x32
            Me.PrintPreviewBarItem38.Name = "PrintPreviewBarItem38"
            ToolTipTitleItem38.Text = "Page Width"
            ToolTipItem38.LeftIndent = 6
            ToolTipItem38.Text = "Zooms the Sheet so that the Side Margins are Fitted to the Sheet"
            SuperToolTip38.FixedTooltipWidth = True
            SuperToolTip38.Items.Add(ToolTipTitleItem38)
            SuperToolTip38.Items.Add(ToolTipItem38)
            SuperToolTip38.MaxWidth = 210
            Me.PrintPreviewBarItem38.SuperTip = SuperToolTip38
            '
            'PrintPreviewBarItem39
            '
            Me.PrintPreviewBarItem39.Caption = "Export To Excel"
            Me.PrintPreviewBarItem39.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportTxt
            Me.PrintPreviewBarItem39.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem39.Description = "Export to table"
            Me.PrintPreviewBarItem39.Enabled = False
            Me.PrintPreviewBarItem39.Glyph = My.Resources.xEBR130010.icon_exporttxt_16x16
            Me.PrintPreviewBarItem39.Id = 46
            Me.PrintPreviewBarItem39.LargeGlyph = My.Resources.xEBR130010.icon_exporttxt_32x32
            Me.PrintPreviewBarItem39.Name = "PrintPreviewBarItem39"
            ToolTipTitleItem39.Text = "Zoom Out"
            ToolTipItem39.LeftIndent = 6
            ToolTipItem39.Text = "Navigates to One Level of Zoom Less"
            SuperToolTip39.FixedTooltipWidth = True
            SuperToolTip39.Items.Add(ToolTipTitleItem39)
            SuperToolTip39.Items.Add(ToolTipItem39)
            SuperToolTip39.MaxWidth = 210
            Me.PrintPreviewBarItem39.SuperTip = SuperToolTip39
            '
            'PrintPreviewBarItem40
            '
            Me.PrintPreviewBarItem40.Caption = "Export To Html"
            Me.PrintPreviewBarItem40.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportCsv
            Me.PrintPreviewBarItem40.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem40.Description = "Export to html file"
            Me.PrintPreviewBarItem40.Enabled = False
            Me.PrintPreviewBarItem40.Glyph = My.Resources.xEBR130010.icon_exportcsv_16x16
            Me.PrintPreviewBarItem40.Id = 47
            Me.PrintPreviewBarItem40.LargeGlyph = My.Resources.xEBR130010.icon_exportcsv_32x32
            Me.PrintPreviewBarItem40.Name = "PrintPreviewBarItem40"
            ToolTipTitleItem40.Text = "Zoom"
            ToolTipItem40.LeftIndent = 6
            ToolTipItem40.Text = "Shows the Zoom Form"
            SuperToolTip40.FixedTooltipWidth = True
            SuperToolTip40.Items.Add(ToolTipTitleItem40)
            SuperToolTip40.Items.Add(ToolTipItem40)
            SuperToolTip40.MaxWidth = 210
            Me.PrintPreviewBarItem40.SuperTip = SuperToolTip40
            '
            'PrintPreviewBarItem41
            '
            Me.PrintPreviewBarItem41.Caption = "Export To Text"
            Me.PrintPreviewBarItem41.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportMht
            Me.PrintPreviewBarItem41.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem41.Description = "Export to text file"
            Me.PrintPreviewBarItem41.Enabled = False
            Me.PrintPreviewBarItem41.Glyph = My.Resources.xEBR130010.icon_exportmht_16x16
            Me.PrintPreviewBarItem41.Id = 48
            Me.PrintPreviewBarItem41.LargeGlyph = My.Resources.xEBR130010.icon_exportmht_32x32
            Me.PrintPreviewBarItem41.Name = "PrintPreviewBarItem41"
            ToolTipTitleItem41.Text = "Zoom In"
            ToolTipItem41.LeftIndent = 6
            ToolTipItem41.Text = "Navigates to One Level of Zoom More"
            SuperToolTip41.FixedTooltipWidth = True
            SuperToolTip41.Items.Add(ToolTipTitleItem41)
            SuperToolTip41.Items.Add(ToolTipItem41)
            SuperToolTip41.MaxWidth = 210
            Me.PrintPreviewBarItem41.SuperTip = SuperToolTip41
            '
            'PrintPreviewBarItem42
            '
            Me.PrintPreviewBarItem42.Caption = "Export To Image"
            Me.PrintPreviewBarItem42.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportXls
            Me.PrintPreviewBarItem42.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem42.Description = "Export to image"
            Me.PrintPreviewBarItem42.Enabled = False
            Me.PrintPreviewBarItem42.Glyph = My.Resources.xEBR130010.icon_exportxls_16x16
            Me.PrintPreviewBarItem42.Id = 49
            Me.PrintPreviewBarItem42.LargeGlyph = My.Resources.xEBR130010.icon_exportxls_32x32
            Me.PrintPreviewBarItem42.Name = "PrintPreviewBarItem42"
            ToolTipTitleItem42.Text = "Zoom"
            ToolTipItem42.LeftIndent = 6
            ToolTipItem42.Text = "Shows the Zoom Form"
            SuperToolTip42.FixedTooltipWidth = True
            SuperToolTip42.Items.Add(ToolTipTitleItem42)
            SuperToolTip42.Items.Add(ToolTipItem42)
            SuperToolTip42.MaxWidth = 210
            Me.PrintPreviewBarItem42.SuperTip = SuperToolTip42
            '
            'PrintPreviewBarItem43
            '
            Me.PrintPreviewBarItem43.Caption = "Send via Email"
            Me.PrintPreviewBarItem43.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportXlsx
            Me.PrintPreviewBarItem43.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem43.Description = "Send via E-mail"
            Me.PrintPreviewBarItem43.Enabled = False
            Me.PrintPreviewBarItem43.Glyph = My.Resources.xEBR130010.icon_exportxlsx_16x16
            Me.PrintPreviewBarItem43.Id = 50
            Me.PrintPreviewBarItem43.LargeGlyph = My.Resources.xEBR130010.icon_exportxlsx_32x32
            Me.PrintPreviewBarItem43.Name = "PrintPreviewBarItem43"
            ToolTipTitleItem43.Text = "Zoom In"
            ToolTipItem43.LeftIndent = 6
            ToolTipItem43.Text = "Navigates to One Level of Zoom More"
            SuperToolTip43.FixedTooltipWidth = True
            SuperToolTip43.Items.Add(ToolTipTitleItem43)
            SuperToolTip43.Items.Add(ToolTipItem43)
            SuperToolTip43.MaxWidth = 210
            Me.PrintPreviewBarItem43.SuperTip = SuperToolTip43
            '
            'PrintPreviewBarItem44
            '
            Me.PrintPreviewBarItem44.Caption = "Mail Merge"
            Me.PrintPreviewBarItem44.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportRtf
            Me.PrintPreviewBarItem44.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem44.Description = "Send as Mail Merge"
            Me.PrintPreviewBarItem44.Enabled = False
            Me.PrintPreviewBarItem44.Glyph = My.Resources.xEBR130010.icon_exportrtf_16x16
            Me.PrintPreviewBarItem44.Id = 51
            Me.PrintPreviewBarItem44.LargeGlyph = My.Resources.xEBR130010.icon_exportrtf_32x32
            Me.PrintPreviewBarItem44.Name = "PrintPreviewBarItem44"
            ToolTipTitleItem44.Text = "Zoom Out"
            ToolTipItem44.LeftIndent = 6
            ToolTipItem44.Text = "Navigates to One Level of Zoom Less"
            SuperToolTip44.FixedTooltipWidth = True
            SuperToolTip44.Items.Add(ToolTipTitleItem44)
            SuperToolTip44.Items.Add(ToolTipItem44)
            SuperToolTip44.MaxWidth = 210
            Me.PrintPreviewBarItem44.SuperTip = SuperToolTip44
            '
            'PrintPreviewBarItem45
            '
            Me.PrintPreviewBarItem45.Caption = "Multiple Pages"
            Me.PrintPreviewBarItem45.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportGraphic
            Me.PrintPreviewBarItem45.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem45.Description = "Change Pages Scale or Document Size"
            Me.PrintPreviewBarItem45.Enabled = False
            Me.PrintPreviewBarItem45.Glyph = My.Resources.xEBR130010.icon_exportgraphic_16x16
            Me.PrintPreviewBarItem45.Id = 52
            Me.PrintPreviewBarItem45.LargeGlyph = My.Resources.xEBR130010.icon_exportgraphic_32x32
            Me.PrintPreviewBarItem45.Name = "PrintPreviewBarItem45"
            ToolTipTitleItem45.Text = "Zoom Out"
            ToolTipItem45.LeftIndent = 6
            ToolTipItem45.Text = "Navigates to One Level of Zoom Less"
            SuperToolTip45.FixedTooltipWidth = True
            SuperToolTip45.Items.Add(ToolTipTitleItem45)
            SuperToolTip45.Items.Add(ToolTipItem45)
            SuperToolTip45.MaxWidth = 210
            Me.PrintPreviewBarItem45.SuperTip = SuperToolTip45
            '
            'PrintPreviewBarItem46
            '
            Me.PrintPreviewBarItem46.Caption = "All Pages Per Sheet"
            Me.PrintPreviewBarItem46.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Open
            Me.PrintPreviewBarItem46.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem46.Glyph = My.Resources.xEBR130010.icon_open_16x16
            Me.PrintPreviewBarItem46.Id = 53
            Me.PrintPreviewBarItem46.LargeGlyph = My.Resources.xEBR130010.icon_open_32x32
            Me.PrintPreviewBarItem46.Name = "PrintPreviewBarItem46"
            ToolTipTitleItem46.Text = "All Pages Per Sheet"
            ToolTipItem46.LeftIndent = 6
            ToolTipItem46.Text = "Shows All Pages for One Sheet of Paper"
            SuperToolTip46.FixedTooltipWidth = True
            SuperToolTip46.Items.Add(ToolTipTitleItem46)
            SuperToolTip46.Items.Add(ToolTipItem46)
            SuperToolTip46.MaxWidth = 210
            Me.PrintPreviewBarItem46.SuperTip = SuperToolTip46
            '
            'PrintPreviewBarItem47
            '
            Me.PrintPreviewBarItem47.Caption = "Cross-Document Tools..."
            Me.PrintPreviewBarItem47.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Save
            Me.PrintPreviewBarItem47.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem47.Enabled = False
            Me.PrintPreviewBarItem47.Glyph = My.Resources.xEBR130010.icon_save_16x16
            Me.PrintPreviewBarItem47.Id = 54
            Me.PrintPreviewBarItem47.LargeGlyph = My.Resources.xEBR130010.icon_save_32x32
            Me.PrintPreviewBarItem47.Name = "PrintPreviewBarItem47"
            ToolTipTitleItem47.Text = "Cross-Document Tools ..."
            ToolTipItem47.LeftIndent = 6
            ToolTipItem47.Text = "Shows the Toolbox of Cross-Document Tools"
            SuperToolTip47.FixedTooltipWidth = True
            SuperToolTip47.Items.Add(ToolTipTitleItem47)
            SuperToolTip47.Items.Add(ToolTipItem47)
            SuperToolTip47.MaxWidth = 210
            Me.PrintPreviewBarItem47.SuperTip = SuperToolTip47
            '
            'PrintPreviewStaticItem1
            '
            Me.PrintPreviewStaticItem1.Caption = "Zoom:"
            Me.PrintPreviewStaticItem1.Id = 55
            Me.PrintPreviewStaticItem1.LeftIndent = 1
            Me.PrintPreviewStaticItem1.Name = "PrintPreviewStaticItem1"
            Me.PrintPreviewStaticItem1.RightIndent = 1
            Me.PrintPreviewStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
            Me.PrintPreviewStaticItem1.Type = "ZoomPercent"
            '
            'BarStaticItem1
            '
            Me.BarStaticItem1.Id = 56
            Me.BarStaticItem1.Name = "BarStaticItem1"
            Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
            Me.BarStaticItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            '
            'RepositoryItemProgressBar2
            '
            Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar1"
            Me.RepositoryItemProgressBar2.UseParentBackground = True
            '
            'ProgressBarEditItem1
            '
            Me.ProgressBarEditItem1.ContextSpecifier = Me.PrintRibbonController1
            Me.ProgressBarEditItem1.Edit = Me.RepositoryItemProgressBar2
            Me.ProgressBarEditItem1.EditHeight = 12
            Me.ProgressBarEditItem1.Id = 57
            Me.ProgressBarEditItem1.Name = "ProgressBarEditItem1"
            Me.ProgressBarEditItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
            Me.ProgressBarEditItem1.Width = 150
            '
            'PrintPreviewBarItem51
            '
            Me.PrintPreviewBarItem51.Caption = "Stop"
            Me.PrintPreviewBarItem51.Command = DevExpress.XtraPrinting.PrintingSystemCommand.StopPageBuilding
            Me.PrintPreviewBarItem51.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewBarItem51.Enabled = False
            Me.PrintPreviewBarItem51.Hint = "Stop"
            Me.PrintPreviewBarItem51.Id = 58
            Me.PrintPreviewBarItem51.Name = "PrintPreviewBarItem51"
            Me.PrintPreviewBarItem51.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
            '
            'BarButtonItem9
            '
            Me.BarButtonItem9.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
            Me.BarButtonItem9.Enabled = False
            Me.BarButtonItem9.Id = 59
            Me.BarButtonItem9.Name = "BarButtonItem9"
            Me.BarButtonItem9.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            '
            'PrintPreviewStaticItem2
            '
            Me.PrintPreviewStaticItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
            Me.PrintPreviewStaticItem2.AutoSize = DevExpress.XtraBars.BarStaticItemSize.None
            Me.PrintPreviewStaticItem2.Caption = "0%"
            Me.PrintPreviewStaticItem2.Id = 60
            Me.PrintPreviewStaticItem2.Name = "PrintPreviewStaticItem2"
            Me.PrintPreviewStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
            Me.PrintPreviewStaticItem2.Type = "ZoomFactor"
            Me.PrintPreviewStaticItem2.Width = 42
            '
            'RepositoryItemZoomTrackBar1
            '
            Me.RepositoryItemZoomTrackBar1.Alignment = DevExpress.Utils.VertAlignment.Center
            Me.RepositoryItemZoomTrackBar1.AllowFocused = False
            Me.RepositoryItemZoomTrackBar1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.RepositoryItemZoomTrackBar1.Maximum = 180
            Me.RepositoryItemZoomTrackBar1.Middle = 5
            Me.RepositoryItemZoomTrackBar1.Name = "RepositoryItemZoomTrackBar1"
            Me.RepositoryItemZoomTrackBar1.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
            Me.RepositoryItemZoomTrackBar1.UseParentBackground = True
            '
            'ZoomTrackBarEditItem2
            '
            Me.ZoomTrackBarEditItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
            Me.ZoomTrackBarEditItem2.ContextSpecifier = Me.PrintRibbonController1
            Me.ZoomTrackBarEditItem2.Edit = Me.RepositoryItemZoomTrackBar1
            Me.ZoomTrackBarEditItem2.EditValue = 90
            Me.ZoomTrackBarEditItem2.Enabled = False
            Me.ZoomTrackBarEditItem2.Id = 61
            Me.ZoomTrackBarEditItem2.Name = "ZoomTrackBarEditItem2"
            Me.ZoomTrackBarEditItem2.Range = New Integer() {10, 500}
            Me.ZoomTrackBarEditItem2.Width = 140
            '
            'PrintPreviewRibbonPage1
            '
            Me.PrintPreviewRibbonPage1.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrintPreviewRibbonFileGroup1, Me.PrintPreviewRibbonPageGroup7, Me.PrintPreviewRibbonPageGroup1, Me.PrintPreviewRibbonPageGroup2, Me.PrintPreviewRibbonPageGroup3, Me.PrintPreviewRibbonPageGroup4, Me.PrintPreviewRibbonPageGroup5})
            Me.PrintPreviewRibbonPage1.Name = "PrintPreviewRibbonPage1"
            Me.PrintPreviewRibbonPage1.Text = "Print Preview"
            '
            'PrintPreviewRibbonFileGroup1
            '
            Me.PrintPreviewRibbonFileGroup1.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonFileGroup1.Glyph = My.Resources.xEBR130010.icon_document_16x16
            Me.PrintPreviewRibbonFileGroup1.ItemLinks.Add(Me.PrintPreviewBarItem46)
            Me.PrintPreviewRibbonFileGroup1.ItemLinks.Add(Me.PrintPreviewBarItem47)
            Me.PrintPreviewRibbonFileGroup1.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Document
            Me.PrintPreviewRibbonFileGroup1.Name = "PrintPreviewRibbonFileGroup1"
            Me.PrintPreviewRibbonFileGroup1.ShowCaptionButton = False
            Me.PrintPreviewRibbonFileGroup1.Text = "Document"
            '
            'PrintPreviewRibbonPageGroup7
            '
            Me.PrintPreviewRibbonPageGroup7.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup7.Glyph = My.Resources.xEBR130010.icon_quickprint_16x16
            Me.PrintPreviewRibbonPageGroup7.ItemLinks.Add(Me.PrintPreviewBarItem5)
            Me.PrintPreviewRibbonPageGroup7.ItemLinks.Add(Me.PrintPreviewBarItem6)
            Me.PrintPreviewRibbonPageGroup7.ItemLinks.Add(Me.PrintPreviewBarItem4)
            Me.PrintPreviewRibbonPageGroup7.ItemLinks.Add(Me.PrintPreviewBarItem2)
            Me.PrintPreviewRibbonPageGroup7.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Print
            Me.PrintPreviewRibbonPageGroup7.Name = "PrintPreviewRibbonPageGroup7"
            Me.PrintPreviewRibbonPageGroup7.ShowCaptionButton = False
            Me.PrintPreviewRibbonPageGroup7.Text = "Print"
            '
            'PrintPreviewRibbonPageGroup1
            '
            Me.PrintPreviewRibbonPageGroup1.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup1.Glyph = My.Resources.xEBR130010.icon_margins_16x16
            Me.PrintPreviewRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarItem8)
            Me.PrintPreviewRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarItem9)
            Me.PrintPreviewRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarItem28)
            Me.PrintPreviewRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarItem26)
            Me.PrintPreviewRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarItem27)
            Me.PrintPreviewRibbonPageGroup1.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.PageSetup
            Me.PrintPreviewRibbonPageGroup1.Name = "PrintPreviewRibbonPageGroup1"
            SuperToolTip48.FixedTooltipWidth = True
            ToolTipTitleItem48.Text = "Page Setup"
            ToolTipItem48.Appearance.Image = My.Resources.xEBR130010.icon_pagesetup_tooltip
            ToolTipItem48.Appearance.Options.UseImage = True
            ToolTipItem48.Image = My.Resources.xEBR130010.icon_pagesetup_tooltip
            ToolTipItem48.LeftIndent = 6
            ToolTipItem48.Text = "Shows the Last Page of the Ebook"
            SuperToolTip48.Items.Add(ToolTipTitleItem48)
            SuperToolTip48.Items.Add(ToolTipItem48)
            SuperToolTip48.MaxWidth = 318
            Me.PrintPreviewRibbonPageGroup1.SuperTip = SuperToolTip48
            Me.PrintPreviewRibbonPageGroup1.Text = "Page Setup"
            '
            'PrintPreviewRibbonPageGroup2
            '
            Me.PrintPreviewRibbonPageGroup2.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup2.Glyph = My.Resources.xEBR130010.icon_find_16x16
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem3)
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem1)
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem16, True)
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem17)
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem18)
            Me.PrintPreviewRibbonPageGroup2.ItemLinks.Add(Me.PrintPreviewBarItem19)
            Me.PrintPreviewRibbonPageGroup2.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Navigation
            Me.PrintPreviewRibbonPageGroup2.Name = "PrintPreviewRibbonPageGroup2"
            Me.PrintPreviewRibbonPageGroup2.ShowCaptionButton = False
            Me.PrintPreviewRibbonPageGroup2.Text = "Zoom"
            '
            'PrintPreviewRibbonPageGroup3
            '
            Me.PrintPreviewRibbonPageGroup3.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup3.Glyph = My.Resources.xEBR130010.icon_zoom_16x16
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem10)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem11)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem12)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem20)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem13)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem15)
            Me.PrintPreviewRibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewBarItem14)
            Me.PrintPreviewRibbonPageGroup3.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Zoom
            Me.PrintPreviewRibbonPageGroup3.Name = "PrintPreviewRibbonPageGroup3"
            Me.PrintPreviewRibbonPageGroup3.ShowCaptionButton = False
            Me.PrintPreviewRibbonPageGroup3.Text = "Zoom"
            '
            'PrintPreviewRibbonPageGroup4
            '
            Me.PrintPreviewRibbonPageGroup4.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup4.Glyph = My.Resources.xEBR130010.icon_watermark_16x16
            Me.PrintPreviewRibbonPageGroup4.ItemLinks.Add(Me.PrintPreviewBarItem21)
            Me.PrintPreviewRibbonPageGroup4.ItemLinks.Add(Me.PrintPreviewBarItem22)
            Me.PrintPreviewRibbonPageGroup4.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Background
            Me.PrintPreviewRibbonPageGroup4.Name = "PrintPreviewRibbonPageGroup4"
            Me.PrintPreviewRibbonPageGroup4.ShowCaptionButton = False
            Me.PrintPreviewRibbonPageGroup4.Text = "Find"
            '
            'PrintPreviewRibbonPageGroup5
            '
            Me.PrintPreviewRibbonPageGroup5.ContextSpecifier = Me.PrintRibbonController1
            Me.PrintPreviewRibbonPageGroup5.Glyph = My.Resources.xEBR130010.icon_export_16x16
            Me.PrintPreviewRibbonPageGroup5.ItemLinks.Add(Me.PrintPreviewBarItem23)
            Me.PrintPreviewRibbonPageGroup5.ItemLinks.Add(Me.PrintPreviewBarItem24)
            Me.PrintPreviewRibbonPageGroup5.ItemLinks.Add(Me.PrintPreviewBarItem25, True)
            Me.PrintPreviewRibbonPageGroup5.Kind = DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroupKind.Export
            Me.PrintPreviewRibbonPageGroup5.Name = "PrintPreviewRibbonPageGroup5"
            Me.PrintPreviewRibbonPageGroup5.ShowCaptionButton = False
            Me.PrintPreviewRibbonPageGroup5.Text = "Export"
            '
            'XtraEBR130010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.Name = "XtraEBR130010"
            Me.Text = "Bill of Materials (Supply Catalogue)"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PrintRibbonController1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
#End Region

    Friend WithEvents PrintRibbonController1 As DevExpress.XtraPrinting.Preview.PrintRibbonController
    Friend WithEvents PrintControl1 As DevExpress.XtraPrinting.Control.PrintControl
    Friend WithEvents PrintPreviewBarItem1 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem3 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem4 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem5 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem6 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem7 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem8 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem9 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem10 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem11 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem12 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem13 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem14 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem15 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem16 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem17 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem18 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem19 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem20 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem21 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem22 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem23 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem24 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem25 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem26 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem27 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem28 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem29 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem30 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem31 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem32 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem33 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem34 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem35 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem36 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem37 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem38 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem39 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem40 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem41 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem42 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem43 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem44 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem45 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem46 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PrintPreviewBarItem47 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RepositoryItemProgressBar2 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents ProgressBarEditItem1 As DevExpress.XtraPrinting.Preview.ProgressBarEditItem
    Friend WithEvents PrintPreviewBarItem51 As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewStaticItem2 As DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
    Friend WithEvents ZoomTrackBarEditItem2 As DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
    Friend WithEvents PrintPreviewRibbonPage1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPage
    Friend WithEvents PrintPreviewRibbonFileGroup1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup7 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup2 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup3 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup4 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup5 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    End Class
End Namespace
