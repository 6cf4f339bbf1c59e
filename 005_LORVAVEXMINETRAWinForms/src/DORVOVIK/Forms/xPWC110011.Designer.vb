Namespace DORVOVIK.Forms
Partial Class xPWC110011
    Inherits eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC110011))
        Me.pnlImportedInteraces = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLast = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNext = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrev = New DevExpress.XtraEditors.SimpleButton()
        Me.tbPHSheet = New System.Windows.Forms.TabControl()
        Me.TbPHSheet01 = New System.Windows.Forms.TabPage()
        Me.chPHPhysEC = New System.Windows.Forms.CheckBox()
        Me.chPHWaterEC = New System.Windows.Forms.CheckBox()
        Me.chPHC1m = New System.Windows.Forms.CheckBox()
        Me.chPHC10m = New System.Windows.Forms.CheckBox()
        Me.chPHC16m = New System.Windows.Forms.CheckBox()
        Me.chPHC24m = New System.Windows.Forms.CheckBox()
        Me.chPHC30m = New System.Windows.Forms.CheckBox()
        Me.chPHC36m = New System.Windows.Forms.CheckBox()
        Me.chPHC40m = New System.Windows.Forms.CheckBox()
        Me.chPHC50m = New System.Windows.Forms.CheckBox()
        Me.chPHC60m = New System.Windows.Forms.CheckBox()
        Me.chPHC100m = New System.Windows.Forms.CheckBox()
        Me.chPHC120m = New System.Windows.Forms.CheckBox()
        Me.chPHC180m = New System.Windows.Forms.CheckBox()
        Me.chPHC200m = New System.Windows.Forms.CheckBox()
        Me.chPHFar60B = New System.Windows.Forms.CheckBox()
        Me.chPHFar90B = New System.Windows.Forms.CheckBox()
        Me.chPHFar120B = New System.Windows.Forms.CheckBox()
        Me.chPHAdT0 = New System.Windows.Forms.CheckBox()
        Me.chPHC36a = New System.Windows.Forms.CheckBox()
        Me.tbPHSheet02 = New System.Windows.Forms.TabPage()
        Me.chPHVal10 = New System.Windows.Forms.CheckBox()
        Me.chPHVal16 = New System.Windows.Forms.CheckBox()
        Me.chPHVal20 = New System.Windows.Forms.CheckBox()
        Me.chPHVal24 = New System.Windows.Forms.CheckBox()
        Me.chPHVal30 = New System.Windows.Forms.CheckBox()
        Me.chPHVal32 = New System.Windows.Forms.CheckBox()
        Me.chPHVal40 = New System.Windows.Forms.CheckBox()
        Me.chPHVal44 = New System.Windows.Forms.CheckBox()
        Me.chPHVal50 = New System.Windows.Forms.CheckBox()
        Me.chPHVal54 = New System.Windows.Forms.CheckBox()
        Me.chPHVal60 = New System.Windows.Forms.CheckBox()
        Me.chPHVal64 = New System.Windows.Forms.CheckBox()
        Me.chPHVal70 = New System.Windows.Forms.CheckBox()
        Me.chPHVal75 = New System.Windows.Forms.CheckBox()
        Me.chPHVal80 = New System.Windows.Forms.CheckBox()
        Me.chPHVal84 = New System.Windows.Forms.CheckBox()
        Me.chPHVal90 = New System.Windows.Forms.CheckBox()
        Me.chPHVal94 = New System.Windows.Forms.CheckBox()
        Me.chPHVal100 = New System.Windows.Forms.CheckBox()
        Me.chPHVal104 = New System.Windows.Forms.CheckBox()
        Me.TbPHSheet03 = New System.Windows.Forms.TabPage()
        Me.chPHVal001 = New System.Windows.Forms.CheckBox()
        Me.chPHVal002 = New System.Windows.Forms.CheckBox()
        Me.chPHVal003 = New System.Windows.Forms.CheckBox()
        Me.chPHVal004 = New System.Windows.Forms.CheckBox()
        Me.chPHVal005 = New System.Windows.Forms.CheckBox()
        Me.chPHVal006 = New System.Windows.Forms.CheckBox()
        Me.chPHVal007 = New System.Windows.Forms.CheckBox()
        Me.chPHVal008 = New System.Windows.Forms.CheckBox()
        Me.chPHVal009 = New System.Windows.Forms.CheckBox()
        Me.chPHVal010 = New System.Windows.Forms.CheckBox()
        Me.chPHVal011 = New System.Windows.Forms.CheckBox()
        Me.chPHVal012 = New System.Windows.Forms.CheckBox()
        Me.chPHVal013 = New System.Windows.Forms.CheckBox()
        Me.chPHVal014 = New System.Windows.Forms.CheckBox()
        Me.chPHVal015 = New System.Windows.Forms.CheckBox()
        Me.chPHVal016 = New System.Windows.Forms.CheckBox()
        Me.chPHVal017 = New System.Windows.Forms.CheckBox()
        Me.chPHVal018 = New System.Windows.Forms.CheckBox()
        Me.chPHVal019 = New System.Windows.Forms.CheckBox()
        Me.chPHVal020 = New System.Windows.Forms.CheckBox()
        Me.TbPHSheet04 = New System.Windows.Forms.TabPage()
        Me.chPHVal025 = New System.Windows.Forms.CheckBox()
        Me.chPHVal026 = New System.Windows.Forms.CheckBox()
        Me.chPHVal027 = New System.Windows.Forms.CheckBox()
        Me.chPHVal028 = New System.Windows.Forms.CheckBox()
        Me.chPHVal029 = New System.Windows.Forms.CheckBox()
        Me.chPHVal030 = New System.Windows.Forms.CheckBox()
        Me.chPHVal031 = New System.Windows.Forms.CheckBox()
        Me.chPHVal032 = New System.Windows.Forms.CheckBox()
        Me.chPHVal033 = New System.Windows.Forms.CheckBox()
        Me.chPHVal034 = New System.Windows.Forms.CheckBox()
        Me.chPHVal035 = New System.Windows.Forms.CheckBox()
        Me.chPHVal036 = New System.Windows.Forms.CheckBox()
        Me.chPHVal037 = New System.Windows.Forms.CheckBox()
        Me.chPHVal038 = New System.Windows.Forms.CheckBox()
        Me.chPHVal039 = New System.Windows.Forms.CheckBox()
        Me.chPHVal040 = New System.Windows.Forms.CheckBox()
        Me.chPHVal041 = New System.Windows.Forms.CheckBox()
        Me.chPHVal042 = New System.Windows.Forms.CheckBox()
        Me.chPHVal043 = New System.Windows.Forms.CheckBox()
        Me.chPHVal044 = New System.Windows.Forms.CheckBox()
        Me.TbSheet05 = New System.Windows.Forms.TabPage()
        Me.chPHVal047 = New System.Windows.Forms.CheckBox()
        Me.chPHVal048 = New System.Windows.Forms.CheckBox()
        Me.chPHVal049 = New System.Windows.Forms.CheckBox()
        Me.chPHVal050 = New System.Windows.Forms.CheckBox()
        Me.chPHVal051 = New System.Windows.Forms.CheckBox()
        Me.chPHVal052 = New System.Windows.Forms.CheckBox()
        Me.chPHVal053 = New System.Windows.Forms.CheckBox()
        Me.chPHVal054 = New System.Windows.Forms.CheckBox()
        Me.chPHVal055 = New System.Windows.Forms.CheckBox()
        Me.chPHVal056 = New System.Windows.Forms.CheckBox()
        Me.chPHVal057 = New System.Windows.Forms.CheckBox()
        Me.chPHVal058 = New System.Windows.Forms.CheckBox()
        Me.chPHVal059 = New System.Windows.Forms.CheckBox()
        Me.chPHVal060 = New System.Windows.Forms.CheckBox()
        Me.chPHVal061 = New System.Windows.Forms.CheckBox()
        Me.chPHVal062 = New System.Windows.Forms.CheckBox()
        Me.chPHVal063 = New System.Windows.Forms.CheckBox()
        Me.chPHVal064 = New System.Windows.Forms.CheckBox()
        Me.chPHVal065 = New System.Windows.Forms.CheckBox()
        Me.chPHVal066 = New System.Windows.Forms.CheckBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImportedInteraces.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbPHSheet.SuspendLayout()
        Me.TbPHSheet01.SuspendLayout()
        Me.tbPHSheet02.SuspendLayout()
        Me.TbPHSheet03.SuspendLayout()
        Me.TbPHSheet04.SuspendLayout()
        Me.TbSheet05.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(588, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlImportedInteraces)
        Me.ClientPanel.Size = New System.Drawing.Size(588, 323)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "New_but_namelabel_16px_v2.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Log_teamtandard_ico_16px.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "edit_desktop_v2.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Users_1_ico_16px.png")
        '
        'pnlImportedInteraces
        '
        Me.pnlImportedInteraces.Controls.Add(Me.GroupBox1)
        Me.pnlImportedInteraces.Controls.Add(Me.tbPHSheet)
        Me.pnlImportedInteraces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImportedInteraces.Location = New System.Drawing.Point(0, 0)
        Me.pnlImportedInteraces.Name = "pnlImportedInteraces"
        Me.pnlImportedInteraces.Size = New System.Drawing.Size(588, 323)
        Me.pnlImportedInteraces.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnLast)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnPrev)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 275)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 48)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(480, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancelar"
        '
        'btnLast
        '
        Me.btnLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLast.Location = New System.Drawing.Point(376, 16)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(96, 24)
        Me.btnLast.TabIndex = 2
        Me.btnLast.Text = "Ultimo"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(272, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(96, 24)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Sig. Libro"
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.Location = New System.Drawing.Point(168, 16)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(96, 24)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.Text = "Prw.Libro"
        '
        'tbPHSheet
        '
        Me.tbPHSheet.Controls.Add(Me.TbPHSheet01)
        Me.tbPHSheet.Controls.Add(Me.tbPHSheet02)
        Me.tbPHSheet.Controls.Add(Me.TbPHSheet03)
        Me.tbPHSheet.Controls.Add(Me.TbPHSheet04)
        Me.tbPHSheet.Controls.Add(Me.TbSheet05)
        Me.tbPHSheet.Location = New System.Drawing.Point(8, 8)
        Me.tbPHSheet.Name = "tbPHSheet"
        Me.tbPHSheet.SelectedIndex = 0
        Me.tbPHSheet.Size = New System.Drawing.Size(568, 272)
        Me.tbPHSheet.TabIndex = 0
        '
        'TbPHSheet01
        '
        Me.TbPHSheet01.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TbPHSheet01.Controls.Add(Me.chPHPhysEC)
        Me.TbPHSheet01.Controls.Add(Me.chPHWaterEC)
        Me.TbPHSheet01.Controls.Add(Me.chPHC1m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC10m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC16m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC24m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC30m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC36m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC40m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC50m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC60m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC100m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC120m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC180m)
        Me.TbPHSheet01.Controls.Add(Me.chPHC200m)
        Me.TbPHSheet01.Controls.Add(Me.chPHFar60B)
        Me.TbPHSheet01.Controls.Add(Me.chPHFar90B)
        Me.TbPHSheet01.Controls.Add(Me.chPHFar120B)
        Me.TbPHSheet01.Controls.Add(Me.chPHAdT0)
        Me.TbPHSheet01.Controls.Add(Me.chPHC36a)
        Me.TbPHSheet01.Location = New System.Drawing.Point(4, 22)
        Me.TbPHSheet01.Name = "TbPHSheet01"
        Me.TbPHSheet01.Size = New System.Drawing.Size(560, 246)
        Me.TbPHSheet01.TabIndex = 0
        Me.TbPHSheet01.Text = "Ph01-Ph06"
        '
        'chPHPhysEC
        '
        Me.chPHPhysEC.Enabled = False
        Me.chPHPhysEC.Location = New System.Drawing.Point(16, 8)
        Me.chPHPhysEC.Name = "chPHPhysEC"
        Me.chPHPhysEC.Size = New System.Drawing.Size(256, 16)
        Me.chPHPhysEC.TabIndex = 0
        Me.chPHPhysEC.Text = "CheckBox1"
        '
        'chPHWaterEC
        '
        Me.chPHWaterEC.Enabled = False
        Me.chPHWaterEC.Location = New System.Drawing.Point(16, 32)
        Me.chPHWaterEC.Name = "chPHWaterEC"
        Me.chPHWaterEC.Size = New System.Drawing.Size(256, 16)
        Me.chPHWaterEC.TabIndex = 1
        Me.chPHWaterEC.Text = "CheckBox1"
        '
        'chPHC1m
        '
        Me.chPHC1m.Enabled = False
        Me.chPHC1m.Location = New System.Drawing.Point(16, 56)
        Me.chPHC1m.Name = "chPHC1m"
        Me.chPHC1m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC1m.TabIndex = 2
        Me.chPHC1m.Text = "CheckBox1"
        '
        'chPHC10m
        '
        Me.chPHC10m.Enabled = False
        Me.chPHC10m.Location = New System.Drawing.Point(16, 80)
        Me.chPHC10m.Name = "chPHC10m"
        Me.chPHC10m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC10m.TabIndex = 3
        Me.chPHC10m.Text = "CheckBox1"
        '
        'chPHC16m
        '
        Me.chPHC16m.Enabled = False
        Me.chPHC16m.Location = New System.Drawing.Point(16, 104)
        Me.chPHC16m.Name = "chPHC16m"
        Me.chPHC16m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC16m.TabIndex = 4
        Me.chPHC16m.Text = "CheckBox1"
        '
        'chPHC24m
        '
        Me.chPHC24m.Enabled = False
        Me.chPHC24m.Location = New System.Drawing.Point(16, 128)
        Me.chPHC24m.Name = "chPHC24m"
        Me.chPHC24m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC24m.TabIndex = 5
        Me.chPHC24m.Text = "CheckBox1"
        '
        'chPHC30m
        '
        Me.chPHC30m.Enabled = False
        Me.chPHC30m.Location = New System.Drawing.Point(16, 152)
        Me.chPHC30m.Name = "chPHC30m"
        Me.chPHC30m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC30m.TabIndex = 8
        Me.chPHC30m.Text = "CheckBox1"
        '
        'chPHC36m
        '
        Me.chPHC36m.Enabled = False
        Me.chPHC36m.Location = New System.Drawing.Point(16, 176)
        Me.chPHC36m.Name = "chPHC36m"
        Me.chPHC36m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC36m.TabIndex = 7
        Me.chPHC36m.Text = "CheckBox1"
        '
        'chPHC40m
        '
        Me.chPHC40m.Enabled = False
        Me.chPHC40m.Location = New System.Drawing.Point(16, 200)
        Me.chPHC40m.Name = "chPHC40m"
        Me.chPHC40m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC40m.TabIndex = 6
        Me.chPHC40m.Text = "CheckBox1"
        '
        'chPHC50m
        '
        Me.chPHC50m.Enabled = False
        Me.chPHC50m.Location = New System.Drawing.Point(16, 224)
        Me.chPHC50m.Name = "chPHC50m"
        Me.chPHC50m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC50m.TabIndex = 11
        Me.chPHC50m.Text = "CheckBox1"
        '
        'chPHC60m
        '
        Me.chPHC60m.Enabled = False
        Me.chPHC60m.Location = New System.Drawing.Point(288, 8)
        Me.chPHC60m.Name = "chPHC60m"
        Me.chPHC60m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC60m.TabIndex = 12
        Me.chPHC60m.Text = "CheckBox1"
        '
        'chPHC100m
        '
        Me.chPHC100m.Enabled = False
        Me.chPHC100m.Location = New System.Drawing.Point(288, 32)
        Me.chPHC100m.Name = "chPHC100m"
        Me.chPHC100m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC100m.TabIndex = 13
        Me.chPHC100m.Text = "CheckBox1"
        '
        'chPHC120m
        '
        Me.chPHC120m.Enabled = False
        Me.chPHC120m.Location = New System.Drawing.Point(288, 56)
        Me.chPHC120m.Name = "chPHC120m"
        Me.chPHC120m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC120m.TabIndex = 14
        Me.chPHC120m.Text = "CheckBox1"
        '
        'chPHC180m
        '
        Me.chPHC180m.Enabled = False
        Me.chPHC180m.Location = New System.Drawing.Point(288, 80)
        Me.chPHC180m.Name = "chPHC180m"
        Me.chPHC180m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC180m.TabIndex = 15
        Me.chPHC180m.Text = "CheckBox1"
        '
        'chPHC200m
        '
        Me.chPHC200m.Enabled = False
        Me.chPHC200m.Location = New System.Drawing.Point(288, 104)
        Me.chPHC200m.Name = "chPHC200m"
        Me.chPHC200m.Size = New System.Drawing.Size(256, 16)
        Me.chPHC200m.TabIndex = 16
        Me.chPHC200m.Text = "CheckBox1"
        '
        'chPHFar60B
        '
        Me.chPHFar60B.Enabled = False
        Me.chPHFar60B.Location = New System.Drawing.Point(288, 128)
        Me.chPHFar60B.Name = "chPHFar60B"
        Me.chPHFar60B.Size = New System.Drawing.Size(256, 16)
        Me.chPHFar60B.TabIndex = 17
        Me.chPHFar60B.Text = "CheckBox1"
        '
        'chPHFar90B
        '
        Me.chPHFar90B.Enabled = False
        Me.chPHFar90B.Location = New System.Drawing.Point(288, 152)
        Me.chPHFar90B.Name = "chPHFar90B"
        Me.chPHFar90B.Size = New System.Drawing.Size(256, 16)
        Me.chPHFar90B.TabIndex = 18
        Me.chPHFar90B.Text = "CheckBox1"
        '
        'chPHFar120B
        '
        Me.chPHFar120B.Enabled = False
        Me.chPHFar120B.Location = New System.Drawing.Point(288, 176)
        Me.chPHFar120B.Name = "chPHFar120B"
        Me.chPHFar120B.Size = New System.Drawing.Size(256, 16)
        Me.chPHFar120B.TabIndex = 19
        Me.chPHFar120B.Text = "CheckBox1"
        '
        'chPHAdT0
        '
        Me.chPHAdT0.Enabled = False
        Me.chPHAdT0.Location = New System.Drawing.Point(288, 200)
        Me.chPHAdT0.Name = "chPHAdT0"
        Me.chPHAdT0.Size = New System.Drawing.Size(256, 16)
        Me.chPHAdT0.TabIndex = 20
        Me.chPHAdT0.Text = "CheckBox1"
        '
        'chPHC36a
        '
        Me.chPHC36a.Enabled = False
        Me.chPHC36a.Location = New System.Drawing.Point(288, 224)
        Me.chPHC36a.Name = "chPHC36a"
        Me.chPHC36a.Size = New System.Drawing.Size(256, 16)
        Me.chPHC36a.TabIndex = 21
        Me.chPHC36a.Text = "CheckBox1"
        '
        'tbPHSheet02
        '
        Me.tbPHSheet02.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.tbPHSheet02.Controls.Add(Me.chPHVal10)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal16)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal20)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal24)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal30)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal32)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal40)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal44)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal50)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal54)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal60)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal64)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal70)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal75)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal80)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal84)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal90)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal94)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal100)
        Me.tbPHSheet02.Controls.Add(Me.chPHVal104)
        Me.tbPHSheet02.Location = New System.Drawing.Point(4, 22)
        Me.tbPHSheet02.Name = "tbPHSheet02"
        Me.tbPHSheet02.Size = New System.Drawing.Size(560, 246)
        Me.tbPHSheet02.TabIndex = 1
        Me.tbPHSheet02.Text = "Ph06-Ph13"
        '
        'chPHVal10
        '
        Me.chPHVal10.Enabled = False
        Me.chPHVal10.Location = New System.Drawing.Point(16, 8)
        Me.chPHVal10.Name = "chPHVal10"
        Me.chPHVal10.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal10.TabIndex = 22
        Me.chPHVal10.Text = "CheckBox1"
        '
        'chPHVal16
        '
        Me.chPHVal16.Enabled = False
        Me.chPHVal16.Location = New System.Drawing.Point(16, 32)
        Me.chPHVal16.Name = "chPHVal16"
        Me.chPHVal16.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal16.TabIndex = 23
        Me.chPHVal16.Text = "CheckBox1"
        '
        'chPHVal20
        '
        Me.chPHVal20.Enabled = False
        Me.chPHVal20.Location = New System.Drawing.Point(16, 56)
        Me.chPHVal20.Name = "chPHVal20"
        Me.chPHVal20.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal20.TabIndex = 24
        Me.chPHVal20.Text = "CheckBox1"
        '
        'chPHVal24
        '
        Me.chPHVal24.Enabled = False
        Me.chPHVal24.Location = New System.Drawing.Point(16, 80)
        Me.chPHVal24.Name = "chPHVal24"
        Me.chPHVal24.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal24.TabIndex = 25
        Me.chPHVal24.Text = "CheckBox1"
        '
        'chPHVal30
        '
        Me.chPHVal30.Enabled = False
        Me.chPHVal30.Location = New System.Drawing.Point(16, 104)
        Me.chPHVal30.Name = "chPHVal30"
        Me.chPHVal30.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal30.TabIndex = 26
        Me.chPHVal30.Text = "CheckBox1"
        '
        'chPHVal32
        '
        Me.chPHVal32.Enabled = False
        Me.chPHVal32.Location = New System.Drawing.Point(16, 128)
        Me.chPHVal32.Name = "chPHVal32"
        Me.chPHVal32.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal32.TabIndex = 27
        Me.chPHVal32.Text = "CheckBox1"
        '
        'chPHVal40
        '
        Me.chPHVal40.Enabled = False
        Me.chPHVal40.Location = New System.Drawing.Point(16, 152)
        Me.chPHVal40.Name = "chPHVal40"
        Me.chPHVal40.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal40.TabIndex = 28
        Me.chPHVal40.Text = "CheckBox1"
        '
        'chPHVal44
        '
        Me.chPHVal44.Enabled = False
        Me.chPHVal44.Location = New System.Drawing.Point(16, 176)
        Me.chPHVal44.Name = "chPHVal44"
        Me.chPHVal44.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal44.TabIndex = 29
        Me.chPHVal44.Text = "CheckBox1"
        '
        'chPHVal50
        '
        Me.chPHVal50.Enabled = False
        Me.chPHVal50.Location = New System.Drawing.Point(16, 200)
        Me.chPHVal50.Name = "chPHVal50"
        Me.chPHVal50.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal50.TabIndex = 30
        Me.chPHVal50.Text = "CheckBox1"
        '
        'chPHVal54
        '
        Me.chPHVal54.Enabled = False
        Me.chPHVal54.Location = New System.Drawing.Point(16, 224)
        Me.chPHVal54.Name = "chPHVal54"
        Me.chPHVal54.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal54.TabIndex = 31
        Me.chPHVal54.Text = "CheckBox1"
        '
        'chPHVal60
        '
        Me.chPHVal60.Enabled = False
        Me.chPHVal60.Location = New System.Drawing.Point(312, 8)
        Me.chPHVal60.Name = "chPHVal60"
        Me.chPHVal60.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal60.TabIndex = 32
        Me.chPHVal60.Text = "CheckBox1"
        '
        'chPHVal64
        '
        Me.chPHVal64.Enabled = False
        Me.chPHVal64.Location = New System.Drawing.Point(312, 32)
        Me.chPHVal64.Name = "chPHVal64"
        Me.chPHVal64.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal64.TabIndex = 33
        Me.chPHVal64.Text = "CheckBox1"
        '
        'chPHVal70
        '
        Me.chPHVal70.Enabled = False
        Me.chPHVal70.Location = New System.Drawing.Point(312, 56)
        Me.chPHVal70.Name = "chPHVal70"
        Me.chPHVal70.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal70.TabIndex = 34
        Me.chPHVal70.Text = "CheckBox1"
        '
        'chPHVal75
        '
        Me.chPHVal75.Enabled = False
        Me.chPHVal75.Location = New System.Drawing.Point(312, 80)
        Me.chPHVal75.Name = "chPHVal75"
        Me.chPHVal75.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal75.TabIndex = 35
        Me.chPHVal75.Text = "CheckBox1"
        '
        'chPHVal80
        '
        Me.chPHVal80.Enabled = False
        Me.chPHVal80.Location = New System.Drawing.Point(312, 104)
        Me.chPHVal80.Name = "chPHVal80"
        Me.chPHVal80.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal80.TabIndex = 36
        Me.chPHVal80.Text = "CheckBox1"
        '
        'chPHVal84
        '
        Me.chPHVal84.Enabled = False
        Me.chPHVal84.Location = New System.Drawing.Point(312, 128)
        Me.chPHVal84.Name = "chPHVal84"
        Me.chPHVal84.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal84.TabIndex = 37
        Me.chPHVal84.Text = "CheckBox1"
        '
        'chPHVal90
        '
        Me.chPHVal90.Enabled = False
        Me.chPHVal90.Location = New System.Drawing.Point(312, 152)
        Me.chPHVal90.Name = "chPHVal90"
        Me.chPHVal90.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal90.TabIndex = 38
        Me.chPHVal90.Text = "CheckBox1"
        '
        'chPHVal94
        '
        Me.chPHVal94.Enabled = False
        Me.chPHVal94.Location = New System.Drawing.Point(312, 176)
        Me.chPHVal94.Name = "chPHVal94"
        Me.chPHVal94.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal94.TabIndex = 39
        Me.chPHVal94.Text = "CheckBox1"
        '
        'chPHVal100
        '
        Me.chPHVal100.Enabled = False
        Me.chPHVal100.Location = New System.Drawing.Point(312, 200)
        Me.chPHVal100.Name = "chPHVal100"
        Me.chPHVal100.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal100.TabIndex = 40
        Me.chPHVal100.Text = "CheckBox1"
        '
        'chPHVal104
        '
        Me.chPHVal104.Enabled = False
        Me.chPHVal104.Location = New System.Drawing.Point(312, 224)
        Me.chPHVal104.Name = "chPHVal104"
        Me.chPHVal104.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal104.TabIndex = 41
        Me.chPHVal104.Text = "CheckBox1"
        '
        'TbPHSheet03
        '
        Me.TbPHSheet03.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TbPHSheet03.Controls.Add(Me.chPHVal001)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal002)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal003)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal004)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal005)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal006)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal007)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal008)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal009)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal010)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal011)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal012)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal013)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal014)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal015)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal016)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal017)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal018)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal019)
        Me.TbPHSheet03.Controls.Add(Me.chPHVal020)
        Me.TbPHSheet03.Location = New System.Drawing.Point(4, 22)
        Me.TbPHSheet03.Name = "TbPHSheet03"
        Me.TbPHSheet03.Size = New System.Drawing.Size(560, 246)
        Me.TbPHSheet03.TabIndex = 2
        Me.TbPHSheet03.Text = "Ph14-Ph16"
        '
        'chPHVal001
        '
        Me.chPHVal001.Enabled = False
        Me.chPHVal001.Location = New System.Drawing.Point(16, 8)
        Me.chPHVal001.Name = "chPHVal001"
        Me.chPHVal001.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal001.TabIndex = 22
        Me.chPHVal001.Text = "CheckBox1"
        '
        'chPHVal002
        '
        Me.chPHVal002.Enabled = False
        Me.chPHVal002.Location = New System.Drawing.Point(16, 32)
        Me.chPHVal002.Name = "chPHVal002"
        Me.chPHVal002.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal002.TabIndex = 23
        Me.chPHVal002.Text = "CheckBox1"
        '
        'chPHVal003
        '
        Me.chPHVal003.Enabled = False
        Me.chPHVal003.Location = New System.Drawing.Point(16, 56)
        Me.chPHVal003.Name = "chPHVal003"
        Me.chPHVal003.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal003.TabIndex = 24
        Me.chPHVal003.Text = "CheckBox1"
        '
        'chPHVal004
        '
        Me.chPHVal004.Enabled = False
        Me.chPHVal004.Location = New System.Drawing.Point(16, 80)
        Me.chPHVal004.Name = "chPHVal004"
        Me.chPHVal004.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal004.TabIndex = 25
        Me.chPHVal004.Text = "CheckBox1"
        '
        'chPHVal005
        '
        Me.chPHVal005.Enabled = False
        Me.chPHVal005.Location = New System.Drawing.Point(16, 104)
        Me.chPHVal005.Name = "chPHVal005"
        Me.chPHVal005.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal005.TabIndex = 26
        Me.chPHVal005.Text = "CheckBox1"
        '
        'chPHVal006
        '
        Me.chPHVal006.Enabled = False
        Me.chPHVal006.Location = New System.Drawing.Point(16, 128)
        Me.chPHVal006.Name = "chPHVal006"
        Me.chPHVal006.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal006.TabIndex = 27
        Me.chPHVal006.Text = "CheckBox1"
        '
        'chPHVal007
        '
        Me.chPHVal007.Enabled = False
        Me.chPHVal007.Location = New System.Drawing.Point(16, 152)
        Me.chPHVal007.Name = "chPHVal007"
        Me.chPHVal007.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal007.TabIndex = 28
        Me.chPHVal007.Text = "CheckBox1"
        '
        'chPHVal008
        '
        Me.chPHVal008.Enabled = False
        Me.chPHVal008.Location = New System.Drawing.Point(16, 176)
        Me.chPHVal008.Name = "chPHVal008"
        Me.chPHVal008.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal008.TabIndex = 29
        Me.chPHVal008.Text = "CheckBox1"
        '
        'chPHVal009
        '
        Me.chPHVal009.Enabled = False
        Me.chPHVal009.Location = New System.Drawing.Point(16, 200)
        Me.chPHVal009.Name = "chPHVal009"
        Me.chPHVal009.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal009.TabIndex = 30
        Me.chPHVal009.Text = "CheckBox1"
        '
        'chPHVal010
        '
        Me.chPHVal010.Enabled = False
        Me.chPHVal010.Location = New System.Drawing.Point(16, 224)
        Me.chPHVal010.Name = "chPHVal010"
        Me.chPHVal010.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal010.TabIndex = 31
        Me.chPHVal010.Text = "CheckBox1"
        '
        'chPHVal011
        '
        Me.chPHVal011.Enabled = False
        Me.chPHVal011.Location = New System.Drawing.Point(312, 8)
        Me.chPHVal011.Name = "chPHVal011"
        Me.chPHVal011.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal011.TabIndex = 32
        Me.chPHVal011.Text = "CheckBox1"
        '
        'chPHVal012
        '
        Me.chPHVal012.Enabled = False
        Me.chPHVal012.Location = New System.Drawing.Point(312, 32)
        Me.chPHVal012.Name = "chPHVal012"
        Me.chPHVal012.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal012.TabIndex = 33
        Me.chPHVal012.Text = "CheckBox1"
        '
        'chPHVal013
        '
        Me.chPHVal013.Enabled = False
        Me.chPHVal013.Location = New System.Drawing.Point(312, 56)
        Me.chPHVal013.Name = "chPHVal013"
        Me.chPHVal013.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal013.TabIndex = 34
        Me.chPHVal013.Text = "CheckBox1"
        '
        'chPHVal014
        '
        Me.chPHVal014.Enabled = False
        Me.chPHVal014.Location = New System.Drawing.Point(312, 80)
        Me.chPHVal014.Name = "chPHVal014"
        Me.chPHVal014.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal014.TabIndex = 35
        Me.chPHVal014.Text = "CheckBox1"
        '
        'chPHVal015
        '
        Me.chPHVal015.Enabled = False
        Me.chPHVal015.Location = New System.Drawing.Point(312, 104)
        Me.chPHVal015.Name = "chPHVal015"
        Me.chPHVal015.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal015.TabIndex = 36
        Me.chPHVal015.Text = "CheckBox1"
        '
        'chPHVal016
        '
        Me.chPHVal016.Enabled = False
        Me.chPHVal016.Location = New System.Drawing.Point(312, 128)
        Me.chPHVal016.Name = "chPHVal016"
        Me.chPHVal016.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal016.TabIndex = 37
        Me.chPHVal016.Text = "CheckBox1"
        '
        'chPHVal017
        '
        Me.chPHVal017.Enabled = False
        Me.chPHVal017.Location = New System.Drawing.Point(312, 152)
        Me.chPHVal017.Name = "chPHVal017"
        Me.chPHVal017.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal017.TabIndex = 38
        Me.chPHVal017.Text = "CheckBox1"
        '
        'chPHVal018
        '
        Me.chPHVal018.Enabled = False
        Me.chPHVal018.Location = New System.Drawing.Point(312, 176)
        Me.chPHVal018.Name = "chPHVal018"
        Me.chPHVal018.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal018.TabIndex = 39
        Me.chPHVal018.Text = "CheckBox1"
        '
        'chPHVal019
        '
        Me.chPHVal019.Enabled = False
        Me.chPHVal019.Location = New System.Drawing.Point(312, 200)
        Me.chPHVal019.Name = "chPHVal019"
        Me.chPHVal019.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal019.TabIndex = 40
        Me.chPHVal019.Text = "CheckBox1"
        '
        'chPHVal020
        '
        Me.chPHVal020.Enabled = False
        Me.chPHVal020.Location = New System.Drawing.Point(312, 224)
        Me.chPHVal020.Name = "chPHVal020"
        Me.chPHVal020.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal020.TabIndex = 41
        Me.chPHVal020.Text = "CheckBox1"
        '
        'TbPHSheet04
        '
        Me.TbPHSheet04.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TbPHSheet04.Controls.Add(Me.chPHVal025)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal026)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal027)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal028)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal029)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal030)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal031)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal032)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal033)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal034)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal035)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal036)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal037)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal038)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal039)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal040)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal041)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal042)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal043)
        Me.TbPHSheet04.Controls.Add(Me.chPHVal044)
        Me.TbPHSheet04.Location = New System.Drawing.Point(4, 22)
        Me.TbPHSheet04.Name = "TbPHSheet04"
        Me.TbPHSheet04.Size = New System.Drawing.Size(560, 246)
        Me.TbPHSheet04.TabIndex = 3
        Me.TbPHSheet04.Text = "Ph17-Ph25"
        '
        'chPHVal025
        '
        Me.chPHVal025.Enabled = False
        Me.chPHVal025.Location = New System.Drawing.Point(16, 8)
        Me.chPHVal025.Name = "chPHVal025"
        Me.chPHVal025.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal025.TabIndex = 33
        Me.chPHVal025.Text = "CheckBox1"
        '
        'chPHVal026
        '
        Me.chPHVal026.Enabled = False
        Me.chPHVal026.Location = New System.Drawing.Point(16, 32)
        Me.chPHVal026.Name = "chPHVal026"
        Me.chPHVal026.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal026.TabIndex = 34
        Me.chPHVal026.Text = "CheckBox1"
        '
        'chPHVal027
        '
        Me.chPHVal027.Enabled = False
        Me.chPHVal027.Location = New System.Drawing.Point(16, 56)
        Me.chPHVal027.Name = "chPHVal027"
        Me.chPHVal027.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal027.TabIndex = 35
        Me.chPHVal027.Text = "CheckBox1"
        '
        'chPHVal028
        '
        Me.chPHVal028.Enabled = False
        Me.chPHVal028.Location = New System.Drawing.Point(16, 80)
        Me.chPHVal028.Name = "chPHVal028"
        Me.chPHVal028.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal028.TabIndex = 36
        Me.chPHVal028.Text = "CheckBox1"
        '
        'chPHVal029
        '
        Me.chPHVal029.Enabled = False
        Me.chPHVal029.Location = New System.Drawing.Point(16, 104)
        Me.chPHVal029.Name = "chPHVal029"
        Me.chPHVal029.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal029.TabIndex = 37
        Me.chPHVal029.Text = "CheckBox1"
        '
        'chPHVal030
        '
        Me.chPHVal030.Enabled = False
        Me.chPHVal030.Location = New System.Drawing.Point(16, 128)
        Me.chPHVal030.Name = "chPHVal030"
        Me.chPHVal030.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal030.TabIndex = 38
        Me.chPHVal030.Text = "CheckBox1"
        '
        'chPHVal031
        '
        Me.chPHVal031.Enabled = False
        Me.chPHVal031.Location = New System.Drawing.Point(16, 152)
        Me.chPHVal031.Name = "chPHVal031"
        Me.chPHVal031.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal031.TabIndex = 39
        Me.chPHVal031.Text = "CheckBox1"
        '
        'chPHVal032
        '
        Me.chPHVal032.Enabled = False
        Me.chPHVal032.Location = New System.Drawing.Point(16, 176)
        Me.chPHVal032.Name = "chPHVal032"
        Me.chPHVal032.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal032.TabIndex = 40
        Me.chPHVal032.Text = "CheckBox1"
        '
        'chPHVal033
        '
        Me.chPHVal033.Enabled = False
        Me.chPHVal033.Location = New System.Drawing.Point(16, 200)
        Me.chPHVal033.Name = "chPHVal033"
        Me.chPHVal033.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal033.TabIndex = 41
        Me.chPHVal033.Text = "CheckBox1"
        '
        'chPHVal034
        '
        Me.chPHVal034.Enabled = False
        Me.chPHVal034.Location = New System.Drawing.Point(16, 224)
        Me.chPHVal034.Name = "chPHVal034"
        Me.chPHVal034.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal034.TabIndex = 42
        Me.chPHVal034.Text = "CheckBox1"
        '
        'chPHVal035
        '
        Me.chPHVal035.Enabled = False
        Me.chPHVal035.Location = New System.Drawing.Point(312, 8)
        Me.chPHVal035.Name = "chPHVal035"
        Me.chPHVal035.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal035.TabIndex = 43
        Me.chPHVal035.Text = "CheckBox1"
        '
        'chPHVal036
        '
        Me.chPHVal036.Enabled = False
        Me.chPHVal036.Location = New System.Drawing.Point(312, 32)
        Me.chPHVal036.Name = "chPHVal036"
        Me.chPHVal036.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal036.TabIndex = 44
        Me.chPHVal036.Text = "CheckBox1"
        '
        'chPHVal037
        '
        Me.chPHVal037.Enabled = False
        Me.chPHVal037.Location = New System.Drawing.Point(312, 56)
        Me.chPHVal037.Name = "chPHVal037"
        Me.chPHVal037.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal037.TabIndex = 45
        Me.chPHVal037.Text = "CheckBox1"
        '
        'chPHVal038
        '
        Me.chPHVal038.Enabled = False
        Me.chPHVal038.Location = New System.Drawing.Point(312, 80)
        Me.chPHVal038.Name = "chPHVal038"
        Me.chPHVal038.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal038.TabIndex = 46
        Me.chPHVal038.Text = "CheckBox1"
        '
        'chPHVal039
        '
        Me.chPHVal039.Enabled = False
        Me.chPHVal039.Location = New System.Drawing.Point(312, 104)
        Me.chPHVal039.Name = "chPHVal039"
        Me.chPHVal039.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal039.TabIndex = 47
        Me.chPHVal039.Text = "CheckBox1"
        '
        'chPHVal040
        '
        Me.chPHVal040.Enabled = False
        Me.chPHVal040.Location = New System.Drawing.Point(312, 128)
        Me.chPHVal040.Name = "chPHVal040"
        Me.chPHVal040.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal040.TabIndex = 48
        Me.chPHVal040.Text = "CheckBox1"
        '
        'chPHVal041
        '
        Me.chPHVal041.Enabled = False
        Me.chPHVal041.Location = New System.Drawing.Point(312, 152)
        Me.chPHVal041.Name = "chPHVal041"
        Me.chPHVal041.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal041.TabIndex = 49
        Me.chPHVal041.Text = "CheckBox1"
        '
        'chPHVal042
        '
        Me.chPHVal042.Enabled = False
        Me.chPHVal042.Location = New System.Drawing.Point(312, 176)
        Me.chPHVal042.Name = "chPHVal042"
        Me.chPHVal042.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal042.TabIndex = 50
        Me.chPHVal042.Text = "CheckBox1"
        '
        'chPHVal043
        '
        Me.chPHVal043.Enabled = False
        Me.chPHVal043.Location = New System.Drawing.Point(312, 200)
        Me.chPHVal043.Name = "chPHVal043"
        Me.chPHVal043.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal043.TabIndex = 51
        Me.chPHVal043.Text = "CheckBox1"
        '
        'chPHVal044
        '
        Me.chPHVal044.Enabled = False
        Me.chPHVal044.Location = New System.Drawing.Point(312, 224)
        Me.chPHVal044.Name = "chPHVal044"
        Me.chPHVal044.Size = New System.Drawing.Size(232, 16)
        Me.chPHVal044.TabIndex = 52
        Me.chPHVal044.Text = "CheckBox1"
        '
        'TbSheet05
        '
        Me.TbSheet05.Controls.Add(Me.chPHVal047)
        Me.TbSheet05.Controls.Add(Me.chPHVal048)
        Me.TbSheet05.Controls.Add(Me.chPHVal049)
        Me.TbSheet05.Controls.Add(Me.chPHVal050)
        Me.TbSheet05.Controls.Add(Me.chPHVal051)
        Me.TbSheet05.Controls.Add(Me.chPHVal052)
        Me.TbSheet05.Controls.Add(Me.chPHVal053)
        Me.TbSheet05.Controls.Add(Me.chPHVal054)
        Me.TbSheet05.Controls.Add(Me.chPHVal055)
        Me.TbSheet05.Controls.Add(Me.chPHVal056)
        Me.TbSheet05.Controls.Add(Me.chPHVal057)
        Me.TbSheet05.Controls.Add(Me.chPHVal058)
        Me.TbSheet05.Controls.Add(Me.chPHVal059)
        Me.TbSheet05.Controls.Add(Me.chPHVal060)
        Me.TbSheet05.Controls.Add(Me.chPHVal061)
        Me.TbSheet05.Controls.Add(Me.chPHVal062)
        Me.TbSheet05.Controls.Add(Me.chPHVal063)
        Me.TbSheet05.Controls.Add(Me.chPHVal064)
        Me.TbSheet05.Controls.Add(Me.chPHVal065)
        Me.TbSheet05.Controls.Add(Me.chPHVal066)
        Me.TbSheet05.Location = New System.Drawing.Point(4, 22)
        Me.TbSheet05.Name = "TbSheet05"
        Me.TbSheet05.Size = New System.Drawing.Size(560, 246)
        Me.TbSheet05.TabIndex = 4
        Me.TbSheet05.Text = "Ph26-Ph34"
        Me.TbSheet05.UseVisualStyleBackColor = True
        '
        'chPHVal047
        '
        Me.chPHVal047.Enabled = False
        Me.chPHVal047.Location = New System.Drawing.Point(16, 7)
        Me.chPHVal047.Name = "chPHVal047"
        Me.chPHVal047.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal047.TabIndex = 22
        Me.chPHVal047.Text = "CheckBox1"
        '
        'chPHVal048
        '
        Me.chPHVal048.Enabled = False
        Me.chPHVal048.Location = New System.Drawing.Point(16, 31)
        Me.chPHVal048.Name = "chPHVal048"
        Me.chPHVal048.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal048.TabIndex = 23
        Me.chPHVal048.Text = "CheckBox1"
        '
        'chPHVal049
        '
        Me.chPHVal049.Enabled = False
        Me.chPHVal049.Location = New System.Drawing.Point(16, 55)
        Me.chPHVal049.Name = "chPHVal049"
        Me.chPHVal049.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal049.TabIndex = 24
        Me.chPHVal049.Text = "CheckBox1"
        '
        'chPHVal050
        '
        Me.chPHVal050.Enabled = False
        Me.chPHVal050.Location = New System.Drawing.Point(16, 79)
        Me.chPHVal050.Name = "chPHVal050"
        Me.chPHVal050.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal050.TabIndex = 25
        Me.chPHVal050.Text = "CheckBox1"
        '
        'chPHVal051
        '
        Me.chPHVal051.Enabled = False
        Me.chPHVal051.Location = New System.Drawing.Point(16, 103)
        Me.chPHVal051.Name = "chPHVal051"
        Me.chPHVal051.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal051.TabIndex = 26
        Me.chPHVal051.Text = "CheckBox1"
        '
        'chPHVal052
        '
        Me.chPHVal052.Enabled = False
        Me.chPHVal052.Location = New System.Drawing.Point(16, 127)
        Me.chPHVal052.Name = "chPHVal052"
        Me.chPHVal052.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal052.TabIndex = 27
        Me.chPHVal052.Text = "CheckBox1"
        '
        'chPHVal053
        '
        Me.chPHVal053.Enabled = False
        Me.chPHVal053.Location = New System.Drawing.Point(16, 151)
        Me.chPHVal053.Name = "chPHVal053"
        Me.chPHVal053.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal053.TabIndex = 30
        Me.chPHVal053.Text = "CheckBox1"
        '
        'chPHVal054
        '
        Me.chPHVal054.Enabled = False
        Me.chPHVal054.Location = New System.Drawing.Point(16, 175)
        Me.chPHVal054.Name = "chPHVal054"
        Me.chPHVal054.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal054.TabIndex = 29
        Me.chPHVal054.Text = "CheckBox1"
        '
        'chPHVal055
        '
        Me.chPHVal055.Enabled = False
        Me.chPHVal055.Location = New System.Drawing.Point(16, 199)
        Me.chPHVal055.Name = "chPHVal055"
        Me.chPHVal055.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal055.TabIndex = 28
        Me.chPHVal055.Text = "CheckBox1"
        '
        'chPHVal056
        '
        Me.chPHVal056.Enabled = False
        Me.chPHVal056.Location = New System.Drawing.Point(16, 223)
        Me.chPHVal056.Name = "chPHVal056"
        Me.chPHVal056.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal056.TabIndex = 31
        Me.chPHVal056.Text = "CheckBox1"
        '
        'chPHVal057
        '
        Me.chPHVal057.Enabled = False
        Me.chPHVal057.Location = New System.Drawing.Point(288, 7)
        Me.chPHVal057.Name = "chPHVal057"
        Me.chPHVal057.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal057.TabIndex = 32
        Me.chPHVal057.Text = "CheckBox1"
        '
        'chPHVal058
        '
        Me.chPHVal058.Enabled = False
        Me.chPHVal058.Location = New System.Drawing.Point(288, 31)
        Me.chPHVal058.Name = "chPHVal058"
        Me.chPHVal058.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal058.TabIndex = 33
        Me.chPHVal058.Text = "CheckBox1"
        '
        'chPHVal059
        '
        Me.chPHVal059.Enabled = False
        Me.chPHVal059.Location = New System.Drawing.Point(288, 55)
        Me.chPHVal059.Name = "chPHVal059"
        Me.chPHVal059.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal059.TabIndex = 34
        Me.chPHVal059.Text = "CheckBox1"
        '
        'chPHVal060
        '
        Me.chPHVal060.Enabled = False
        Me.chPHVal060.Location = New System.Drawing.Point(288, 79)
        Me.chPHVal060.Name = "chPHVal060"
        Me.chPHVal060.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal060.TabIndex = 35
        Me.chPHVal060.Text = "CheckBox1"
        '
        'chPHVal061
        '
        Me.chPHVal061.Enabled = False
        Me.chPHVal061.Location = New System.Drawing.Point(288, 103)
        Me.chPHVal061.Name = "chPHVal061"
        Me.chPHVal061.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal061.TabIndex = 36
        Me.chPHVal061.Text = "CheckBox1"
        '
        'chPHVal062
        '
        Me.chPHVal062.Enabled = False
        Me.chPHVal062.Location = New System.Drawing.Point(288, 127)
        Me.chPHVal062.Name = "chPHVal062"
        Me.chPHVal062.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal062.TabIndex = 37
        Me.chPHVal062.Text = "CheckBox1"
        '
        'chPHVal063
        '
        Me.chPHVal063.Enabled = False
        Me.chPHVal063.Location = New System.Drawing.Point(288, 151)
        Me.chPHVal063.Name = "chPHVal063"
        Me.chPHVal063.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal063.TabIndex = 38
        Me.chPHVal063.Text = "CheckBox1"
        '
        'chPHVal064
        '
        Me.chPHVal064.Enabled = False
        Me.chPHVal064.Location = New System.Drawing.Point(288, 175)
        Me.chPHVal064.Name = "chPHVal064"
        Me.chPHVal064.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal064.TabIndex = 39
        Me.chPHVal064.Text = "CheckBox1"
        '
        'chPHVal065
        '
        Me.chPHVal065.Enabled = False
        Me.chPHVal065.Location = New System.Drawing.Point(288, 199)
        Me.chPHVal065.Name = "chPHVal065"
        Me.chPHVal065.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal065.TabIndex = 40
        Me.chPHVal065.Text = "CheckBox1"
        '
        'chPHVal066
        '
        Me.chPHVal066.Enabled = False
        Me.chPHVal066.Location = New System.Drawing.Point(288, 223)
        Me.chPHVal066.Name = "chPHVal066"
        Me.chPHVal066.Size = New System.Drawing.Size(256, 16)
        Me.chPHVal066.TabIndex = 41
        Me.chPHVal066.Text = "CheckBox1"
        '
        'xPWC110011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(588, 405)
        Me.IconOptions.Icon = CType(resources.GetObject("xPWC110011.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xPWC110011"
        Me.Text = "Ficha Técnica Phillips "
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImportedInteraces.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tbPHSheet.ResumeLayout(False)
        Me.TbPHSheet01.ResumeLayout(False)
        Me.tbPHSheet02.ResumeLayout(False)
        Me.TbPHSheet03.ResumeLayout(False)
        Me.TbPHSheet04.ResumeLayout(False)
        Me.TbSheet05.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlImportedInteraces As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLast As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tbPHSheet As System.Windows.Forms.TabControl
    Friend WithEvents TbPHSheet01 As System.Windows.Forms.TabPage
    Friend WithEvents chPHPhysEC As System.Windows.Forms.CheckBox
    Friend WithEvents chPHWaterEC As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC1m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC10m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC16m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC24m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC30m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC36m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC40m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC50m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC60m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC100m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC120m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC180m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC200m As System.Windows.Forms.CheckBox
    Friend WithEvents chPHFar60B As System.Windows.Forms.CheckBox
    Friend WithEvents chPHFar90B As System.Windows.Forms.CheckBox
    Friend WithEvents chPHFar120B As System.Windows.Forms.CheckBox
    Friend WithEvents chPHAdT0 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHC36a As System.Windows.Forms.CheckBox
    Friend WithEvents tbPHSheet02 As System.Windows.Forms.TabPage
    Friend WithEvents chPHVal10 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal16 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal20 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal24 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal30 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal32 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal40 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal44 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal50 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal54 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal60 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal64 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal70 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal75 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal80 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal84 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal90 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal94 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal100 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal104 As System.Windows.Forms.CheckBox
    Friend WithEvents TbPHSheet03 As System.Windows.Forms.TabPage
    Friend WithEvents chPHVal001 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal002 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal003 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal004 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal005 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal006 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal007 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal008 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal009 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal010 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal011 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal012 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal013 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal014 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal015 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal016 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal017 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal018 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal019 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal020 As System.Windows.Forms.CheckBox
    Friend WithEvents TbPHSheet04 As System.Windows.Forms.TabPage
    Friend WithEvents chPHVal025 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal026 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal027 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal028 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal029 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal030 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal031 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal032 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal033 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal034 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal035 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal036 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal037 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal038 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal039 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal040 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal041 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal042 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal043 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal044 As System.Windows.Forms.CheckBox
    Friend WithEvents TbSheet05 As System.Windows.Forms.TabPage
    Friend WithEvents chPHVal047 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal048 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal049 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal050 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal051 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal052 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal053 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal054 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal055 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal056 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal057 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal058 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal059 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal060 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal061 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal062 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal063 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal064 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal065 As System.Windows.Forms.CheckBox
    Friend WithEvents chPHVal066 As System.Windows.Forms.CheckBox
End Class
End Namespace
