Namespace eBook.Forms
Partial Class xEBC310012
    Inherits eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC310012))
        Me.ImageListT = New System.Windows.Forms.ImageList(Me.components)
        Me.contextButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextButtonMenu = New System.Windows.Forms.ContextMenu()
        Me.MenuItemContextButton = New System.Windows.Forms.MenuItem()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.gbInstrument = New System.Windows.Forms.GroupBox()
        Me.btnChangeDescriptionT = New System.Windows.Forms.Button()
        Me.btnAddClassificationT = New System.Windows.Forms.Button()
        Me.lblCountSheets = New System.Windows.Forms.Label()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdItems = New System.Windows.Forms.DataGrid()
        Me.btnChangeClassificationT = New System.Windows.Forms.Button()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.gbSubCategoryInstrument = New System.Windows.Forms.GroupBox()
        Me.grdSubCategoryInstrument = New System.Windows.Forms.DataGrid()
        Me.dgsSubCategoryInstrument = New System.Windows.Forms.DataGridTableStyle()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tvSubCategoryInstrument = New System.Windows.Forms.TreeView()
        Me.btnAddSubCategoryInstrument = New System.Windows.Forms.Button()
        Me.btnChangeSubCategoryInstrument = New System.Windows.Forms.Button()
        Me.gbLevelInstrument = New System.Windows.Forms.GroupBox()
        Me.lblInstrumentT = New System.Windows.Forms.Label()
        Me.PanelT = New System.Windows.Forms.Panel()
        Me.lblTDocument = New System.Windows.Forms.Label()
        Me.lbTables = New System.Windows.Forms.ListBox()
        Me.dgsT = New System.Windows.Forms.DataGridTableStyle()
        Me.grdT = New System.Windows.Forms.DataGrid()
        Me.dgsTSub2 = New System.Windows.Forms.DataGridTableStyle()
        Me.dgTSub2 = New System.Windows.Forms.DataGrid()
        Me.lvFiguresT = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnChangeTableInstrumentR = New System.Windows.Forms.Button()
        Me.btnTitleT = New System.Windows.Forms.Label()
        Me.btnCancelT = New System.Windows.Forms.Button()
        Me.btnAddT = New System.Windows.Forms.Button()
        Me.gbTable = New System.Windows.Forms.GroupBox()
        Me.grdItemsT = New System.Windows.Forms.DataGrid()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.tvTables = New System.Windows.Forms.TreeView()
        Me.btnChangeT = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.pgcItemsT = New System.Windows.Forms.TreeView()
        Me.btnChangeInstrumentR = New System.Windows.Forms.Button()
        Me.btnAddInstrumentR = New System.Windows.Forms.Button()
        Me.lvUserDefinedR = New System.Windows.Forms.GroupBox()
        Me.lblTTableName = New System.Windows.Forms.Label()
        Me.PanelBottomTB = New System.Windows.Forms.Panel()
        Me.lblTstatus = New System.Windows.Forms.Label()
        Me.lstErrors = New System.Windows.Forms.ListBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.gbInstrument.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSubCategoryInstrument.SuspendLayout()
        CType(Me.grdSubCategoryInstrument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.PanelT.SuspendLayout()
        CType(Me.grdT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTSub2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lvFiguresT.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbTable.SuspendLayout()
        CType(Me.grdItemsT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.lvUserDefinedR.SuspendLayout()
        Me.PanelBottomTB.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.lvFiguresT)
        Me.ClientPanel.Controls.Add(Me.pnlMenu)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "EBC31_4.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "eBook_Copia.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "EBC31_Ok.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "archivo.ico")
        '
        'ImageListT
        '
        Me.ImageListT.ImageStream = CType(resources.GetObject("ImageListT.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListT.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListT.Images.SetKeyName(0, "")
        Me.ImageListT.Images.SetKeyName(1, "")
        '
        'contextButtonImageList
        '
        Me.contextButtonImageList.ImageStream = CType(resources.GetObject("contextButtonImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.contextButtonImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.contextButtonImageList.Images.SetKeyName(0, "")
        Me.contextButtonImageList.Images.SetKeyName(1, "")
        '
        'ContextButtonMenu
        '
        Me.ContextButtonMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemContextButton})
        '
        'MenuItemContextButton
        '
        Me.MenuItemContextButton.Index = 0
        Me.MenuItemContextButton.Text = "Hola"
        '
        'pnlMenu
        '
        Me.pnlMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMenu.Controls.Add(Me.gbInstrument)
        Me.pnlMenu.Controls.Add(Me.GroupBox1)
        Me.pnlMenu.Controls.Add(Me.lblInstrumentT)
        Me.pnlMenu.Controls.Add(Me.PanelT)
        Me.pnlMenu.Controls.Add(Me.lbTables)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 3)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(782, 496)
        Me.pnlMenu.TabIndex = 59
        '
        'gbInstrument
        '
        Me.gbInstrument.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbInstrument.Controls.Add(Me.btnChangeDescriptionT)
        Me.gbInstrument.Controls.Add(Me.btnAddClassificationT)
        Me.gbInstrument.Controls.Add(Me.lblCountSheets)
        Me.gbInstrument.Controls.Add(Me.btnAccept)
        Me.gbInstrument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbInstrument.Location = New System.Drawing.Point(0, 440)
        Me.gbInstrument.Name = "gbInstrument"
        Me.gbInstrument.Size = New System.Drawing.Size(776, 56)
        Me.gbInstrument.TabIndex = 43
        Me.gbInstrument.TabStop = False
        '
        'btnChangeDescriptionT
        '
        Me.btnChangeDescriptionT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeDescriptionT.Image = CType(resources.GetObject("btnChangeDescriptionT.Image"), System.Drawing.Image)
        Me.btnChangeDescriptionT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChangeDescriptionT.Location = New System.Drawing.Point(520, 16)
        Me.btnChangeDescriptionT.Name = "btnChangeDescriptionT"
        Me.btnChangeDescriptionT.Size = New System.Drawing.Size(112, 32)
        Me.btnChangeDescriptionT.TabIndex = 12
        Me.btnChangeDescriptionT.Text = "Edit"
        Me.btnChangeDescriptionT.Visible = False
        '
        'btnAddClassificationT
        '
        Me.btnAddClassificationT.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAddClassificationT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClassificationT.Image = CType(resources.GetObject("btnAddClassificationT.Image"), System.Drawing.Image)
        Me.btnAddClassificationT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddClassificationT.Location = New System.Drawing.Point(640, 16)
        Me.btnAddClassificationT.Name = "btnAddClassificationT"
        Me.btnAddClassificationT.Size = New System.Drawing.Size(112, 32)
        Me.btnAddClassificationT.TabIndex = 10
        Me.btnAddClassificationT.Text = "Add"
        Me.btnAddClassificationT.Visible = False
        '
        'lblCountSheets
        '
        Me.lblCountSheets.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCountSheets.BackColor = System.Drawing.Color.Transparent
        Me.lblCountSheets.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountSheets.ForeColor = System.Drawing.Color.Navy
        Me.lblCountSheets.Location = New System.Drawing.Point(56, 24)
        Me.lblCountSheets.Name = "lblCountSheets"
        Me.lblCountSheets.Size = New System.Drawing.Size(368, 24)
        Me.lblCountSheets.TabIndex = 11
        Me.lblCountSheets.Text = "Document xEBC31-0012000 - Life Cycle Costs Estimation Sheets"
        Me.lblCountSheets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCountSheets.Visible = False
        '
        'btnAccept
        '
        Me.btnAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAccept.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAccept.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccept.Image = CType(resources.GetObject("btnAccept.Image"), System.Drawing.Image)
        Me.btnAccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccept.Location = New System.Drawing.Point(536, 16)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(112, 32)
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "Accept"
        Me.btnAccept.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.btnChangeClassificationT)
        Me.GroupBox1.Controls.Add(Me.btnAddItem)
        Me.GroupBox1.Controls.Add(Me.gbSubCategoryInstrument)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.btnAddSubCategoryInstrument)
        Me.GroupBox1.Controls.Add(Me.btnChangeSubCategoryInstrument)
        Me.GroupBox1.Controls.Add(Me.gbLevelInstrument)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(782, 376)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdItems)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 238)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(776, 135)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Items"
        '
        'grdItems
        '
        Me.grdItems.BackColor = System.Drawing.Color.White
        Me.grdItems.BackgroundColor = System.Drawing.Color.White
        Me.grdItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdItems.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdItems.CaptionText = "Valores"
        Me.grdItems.CaptionVisible = False
        Me.grdItems.DataMember = ""
        Me.grdItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItems.FlatMode = True
        Me.grdItems.GridLineColor = System.Drawing.Color.Navy
        Me.grdItems.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdItems.HeaderBackColor = System.Drawing.Color.Navy
        Me.grdItems.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdItems.HeaderForeColor = System.Drawing.Color.White
        Me.grdItems.Location = New System.Drawing.Point(3, 16)
        Me.grdItems.Name = "grdItems"
        Me.grdItems.ReadOnly = True
        Me.grdItems.RowHeaderWidth = 25
        Me.grdItems.Size = New System.Drawing.Size(770, 116)
        Me.grdItems.TabIndex = 66
        '
        'btnChangeClassificationT
        '
        Me.btnChangeClassificationT.Image = CType(resources.GetObject("btnChangeClassificationT.Image"), System.Drawing.Image)
        Me.btnChangeClassificationT.Location = New System.Drawing.Point(240, 200)
        Me.btnChangeClassificationT.Name = "btnChangeClassificationT"
        Me.btnChangeClassificationT.Size = New System.Drawing.Size(24, 24)
        Me.btnChangeClassificationT.TabIndex = 69
        '
        'btnAddItem
        '
        Me.btnAddItem.Image = CType(resources.GetObject("btnAddItem.Image"), System.Drawing.Image)
        Me.btnAddItem.Location = New System.Drawing.Point(240, 168)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(24, 24)
        Me.btnAddItem.TabIndex = 68
        '
        'gbSubCategoryInstrument
        '
        Me.gbSubCategoryInstrument.Controls.Add(Me.grdSubCategoryInstrument)
        Me.gbSubCategoryInstrument.Location = New System.Drawing.Point(280, 136)
        Me.gbSubCategoryInstrument.Name = "gbSubCategoryInstrument"
        Me.gbSubCategoryInstrument.Size = New System.Drawing.Size(480, 96)
        Me.gbSubCategoryInstrument.TabIndex = 67
        Me.gbSubCategoryInstrument.TabStop = False
        Me.gbSubCategoryInstrument.Text = "SubCategory"
        '
        'grdSubCategoryInstrument
        '
        Me.grdSubCategoryInstrument.AllowDrop = True
        Me.grdSubCategoryInstrument.AllowNavigation = False
        Me.grdSubCategoryInstrument.AllowSorting = False
        Me.grdSubCategoryInstrument.BackgroundColor = System.Drawing.Color.White
        Me.grdSubCategoryInstrument.CaptionVisible = False
        Me.grdSubCategoryInstrument.DataMember = ""
        Me.grdSubCategoryInstrument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSubCategoryInstrument.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSubCategoryInstrument.Location = New System.Drawing.Point(3, 16)
        Me.grdSubCategoryInstrument.Name = "grdSubCategoryInstrument"
        Me.grdSubCategoryInstrument.RowHeadersVisible = False
        Me.grdSubCategoryInstrument.Size = New System.Drawing.Size(474, 77)
        Me.grdSubCategoryInstrument.TabIndex = 0
        Me.grdSubCategoryInstrument.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgsSubCategoryInstrument})
        '
        'dgsSubCategoryInstrument
        '
        Me.dgsSubCategoryInstrument.DataGrid = Me.grdSubCategoryInstrument
        Me.dgsSubCategoryInstrument.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.tvSubCategoryInstrument)
        Me.GroupBox7.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(224, 224)
        Me.GroupBox7.TabIndex = 58
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Categories"
        '
        'tvSubCategoryInstrument
        '
        Me.tvSubCategoryInstrument.AllowDrop = True
        Me.tvSubCategoryInstrument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvSubCategoryInstrument.FullRowSelect = True
        Me.tvSubCategoryInstrument.HotTracking = True
        Me.tvSubCategoryInstrument.Location = New System.Drawing.Point(3, 17)
        Me.tvSubCategoryInstrument.Name = "tvSubCategoryInstrument"
        Me.tvSubCategoryInstrument.Size = New System.Drawing.Size(218, 204)
        Me.tvSubCategoryInstrument.TabIndex = 57
        '
        'btnAddSubCategoryInstrument
        '
        Me.btnAddSubCategoryInstrument.Image = CType(resources.GetObject("btnAddSubCategoryInstrument.Image"), System.Drawing.Image)
        Me.btnAddSubCategoryInstrument.Location = New System.Drawing.Point(232, 88)
        Me.btnAddSubCategoryInstrument.Name = "btnAddSubCategoryInstrument"
        Me.btnAddSubCategoryInstrument.Size = New System.Drawing.Size(40, 32)
        Me.btnAddSubCategoryInstrument.TabIndex = 64
        '
        'btnChangeSubCategoryInstrument
        '
        Me.btnChangeSubCategoryInstrument.Image = CType(resources.GetObject("btnChangeSubCategoryInstrument.Image"), System.Drawing.Image)
        Me.btnChangeSubCategoryInstrument.Location = New System.Drawing.Point(232, 48)
        Me.btnChangeSubCategoryInstrument.Name = "btnChangeSubCategoryInstrument"
        Me.btnChangeSubCategoryInstrument.Size = New System.Drawing.Size(40, 32)
        Me.btnChangeSubCategoryInstrument.TabIndex = 62
        '
        'gbLevelInstrument
        '
        Me.gbLevelInstrument.Location = New System.Drawing.Point(0, 0)
        Me.gbLevelInstrument.Name = "gbLevelInstrument"
        Me.gbLevelInstrument.Size = New System.Drawing.Size(200, 100)
        Me.gbLevelInstrument.TabIndex = 71
        Me.gbLevelInstrument.TabStop = False
        '
        'lblInstrumentT
        '
        Me.lblInstrumentT.AutoSize = True
        Me.lblInstrumentT.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstrumentT.Location = New System.Drawing.Point(16, 40)
        Me.lblInstrumentT.Name = "lblInstrumentT"
        Me.lblInstrumentT.Size = New System.Drawing.Size(508, 18)
        Me.lblInstrumentT.TabIndex = 46
        Me.lblInstrumentT.Text = "Document xEBC31-0012000 - Life Cycle Costs Estimation Sheets"
        '
        'PanelT
        '
        Me.PanelT.BackgroundImage = CType(resources.GetObject("PanelT.BackgroundImage"), System.Drawing.Image)
        Me.PanelT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelT.Controls.Add(Me.lblTDocument)
        Me.PanelT.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelT.Location = New System.Drawing.Point(0, 0)
        Me.PanelT.Name = "PanelT"
        Me.PanelT.Size = New System.Drawing.Size(782, 32)
        Me.PanelT.TabIndex = 0
        '
        'lblTDocument
        '
        Me.lblTDocument.BackColor = System.Drawing.Color.Transparent
        Me.lblTDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTDocument.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDocument.ForeColor = System.Drawing.Color.White
        Me.lblTDocument.Location = New System.Drawing.Point(0, 0)
        Me.lblTDocument.Name = "lblTDocument"
        Me.lblTDocument.Size = New System.Drawing.Size(780, 30)
        Me.lblTDocument.TabIndex = 0
        Me.lblTDocument.Text = "Tables"
        Me.lblTDocument.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbTables
        '
        Me.lbTables.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTables.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.lbTables.Location = New System.Drawing.Point(8, 456)
        Me.lbTables.Name = "lbTables"
        Me.lbTables.Size = New System.Drawing.Size(56, 17)
        Me.lbTables.TabIndex = 56
        Me.lbTables.Visible = False
        '
        'dgsT
        '
        Me.dgsT.DataGrid = Me.grdT
        Me.dgsT.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'grdT
        '
        Me.grdT.AllowDrop = True
        Me.grdT.AllowNavigation = False
        Me.grdT.AllowSorting = False
        Me.grdT.BackgroundColor = System.Drawing.Color.White
        Me.grdT.CaptionVisible = False
        Me.grdT.DataMember = ""
        Me.grdT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdT.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdT.Location = New System.Drawing.Point(3, 17)
        Me.grdT.Name = "grdT"
        Me.grdT.RowHeadersVisible = False
        Me.grdT.Size = New System.Drawing.Size(474, 100)
        Me.grdT.TabIndex = 0
        Me.grdT.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgsT})
        '
        'dgsTSub2
        '
        Me.dgsTSub2.DataGrid = Me.dgTSub2
        Me.dgsTSub2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'dgTSub2
        '
        Me.dgTSub2.AllowDrop = True
        Me.dgTSub2.AllowNavigation = False
        Me.dgTSub2.AllowSorting = False
        Me.dgTSub2.BackgroundColor = System.Drawing.Color.White
        Me.dgTSub2.CaptionVisible = False
        Me.dgTSub2.DataMember = ""
        Me.dgTSub2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTSub2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTSub2.Location = New System.Drawing.Point(3, 16)
        Me.dgTSub2.Name = "dgTSub2"
        Me.dgTSub2.ReadOnly = True
        Me.dgTSub2.RowHeadersVisible = False
        Me.dgTSub2.Size = New System.Drawing.Size(386, 167)
        Me.dgTSub2.TabIndex = 0
        Me.dgTSub2.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgsTSub2})
        '
        'lvFiguresT
        '
        Me.lvFiguresT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFiguresT.Controls.Add(Me.GroupBox5)
        Me.lvFiguresT.Controls.Add(Me.gbTable)
        Me.lvFiguresT.Controls.Add(Me.lblTTableName)
        Me.lvFiguresT.Controls.Add(Me.PanelBottomTB)
        Me.lvFiguresT.Controls.Add(Me.lstErrors)
        Me.lvFiguresT.Location = New System.Drawing.Point(0, 2)
        Me.lvFiguresT.Name = "lvFiguresT"
        Me.lvFiguresT.Size = New System.Drawing.Size(782, 497)
        Me.lvFiguresT.TabIndex = 58
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.btnChangeTableInstrumentR)
        Me.GroupBox5.Controls.Add(Me.btnTitleT)
        Me.GroupBox5.Controls.Add(Me.btnCancelT)
        Me.GroupBox5.Controls.Add(Me.btnAddT)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(3, 441)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(773, 56)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        '
        'btnChangeTableInstrumentR
        '
        Me.btnChangeTableInstrumentR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeTableInstrumentR.Image = CType(resources.GetObject("btnChangeTableInstrumentR.Image"), System.Drawing.Image)
        Me.btnChangeTableInstrumentR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChangeTableInstrumentR.Location = New System.Drawing.Point(520, 16)
        Me.btnChangeTableInstrumentR.Name = "btnChangeTableInstrumentR"
        Me.btnChangeTableInstrumentR.Size = New System.Drawing.Size(112, 32)
        Me.btnChangeTableInstrumentR.TabIndex = 10
        Me.btnChangeTableInstrumentR.Text = "Change"
        Me.btnChangeTableInstrumentR.Visible = False
        '
        'btnTitleT
        '
        Me.btnTitleT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTitleT.BackColor = System.Drawing.Color.Transparent
        Me.btnTitleT.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTitleT.ForeColor = System.Drawing.Color.Navy
        Me.btnTitleT.Location = New System.Drawing.Point(53, 24)
        Me.btnTitleT.Name = "btnTitleT"
        Me.btnTitleT.Size = New System.Drawing.Size(368, 24)
        Me.btnTitleT.TabIndex = 11
        Me.btnTitleT.Text = "Document xEBC31-0012000 - Life Cycle Costs Estimation Sheets"
        Me.btnTitleT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTitleT.Visible = False
        '
        'btnCancelT
        '
        Me.btnCancelT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelT.Image = CType(resources.GetObject("btnCancelT.Image"), System.Drawing.Image)
        Me.btnCancelT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelT.Location = New System.Drawing.Point(645, 16)
        Me.btnCancelT.Name = "btnCancelT"
        Me.btnCancelT.Size = New System.Drawing.Size(112, 32)
        Me.btnCancelT.TabIndex = 4
        Me.btnCancelT.Text = "Accept"
        '
        'btnAddT
        '
        Me.btnAddT.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAddT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddT.Image = CType(resources.GetObject("btnAddT.Image"), System.Drawing.Image)
        Me.btnAddT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddT.Location = New System.Drawing.Point(640, 16)
        Me.btnAddT.Name = "btnAddT"
        Me.btnAddT.Size = New System.Drawing.Size(112, 32)
        Me.btnAddT.TabIndex = 12
        Me.btnAddT.Text = "Add"
        Me.btnAddT.Visible = False
        '
        'gbTable
        '
        Me.gbTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTable.Controls.Add(Me.grdItemsT)
        Me.gbTable.Controls.Add(Me.GroupBox6)
        Me.gbTable.Controls.Add(Me.btnChangeT)
        Me.gbTable.Controls.Add(Me.GroupBox10)
        Me.gbTable.Controls.Add(Me.btnChangeInstrumentR)
        Me.gbTable.Controls.Add(Me.btnAddInstrumentR)
        Me.gbTable.Controls.Add(Me.lvUserDefinedR)
        Me.gbTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTable.Location = New System.Drawing.Point(0, 64)
        Me.gbTable.Name = "gbTable"
        Me.gbTable.Size = New System.Drawing.Size(782, 377)
        Me.gbTable.TabIndex = 66
        Me.gbTable.TabStop = False
        '
        'grdItemsT
        '
        Me.grdItemsT.BackColor = System.Drawing.Color.White
        Me.grdItemsT.BackgroundColor = System.Drawing.Color.White
        Me.grdItemsT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdItemsT.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdItemsT.CaptionText = "Valores"
        Me.grdItemsT.DataMember = ""
        Me.grdItemsT.FlatMode = True
        Me.grdItemsT.GridLineColor = System.Drawing.Color.Navy
        Me.grdItemsT.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdItemsT.HeaderBackColor = System.Drawing.Color.Navy
        Me.grdItemsT.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdItemsT.HeaderForeColor = System.Drawing.Color.White
        Me.grdItemsT.Location = New System.Drawing.Point(24, 251)
        Me.grdItemsT.Name = "grdItemsT"
        Me.grdItemsT.ReadOnly = True
        Me.grdItemsT.RowHeaderWidth = 25
        Me.grdItemsT.Size = New System.Drawing.Size(720, 117)
        Me.grdItemsT.TabIndex = 66
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.tvTables)
        Me.GroupBox6.Location = New System.Drawing.Point(24, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(216, 240)
        Me.GroupBox6.TabIndex = 58
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Categories"
        '
        'tvTables
        '
        Me.tvTables.AllowDrop = True
        Me.tvTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTables.FullRowSelect = True
        Me.tvTables.HotTracking = True
        Me.tvTables.Location = New System.Drawing.Point(3, 17)
        Me.tvTables.Name = "tvTables"
        Me.tvTables.Size = New System.Drawing.Size(210, 220)
        Me.tvTables.TabIndex = 57
        '
        'btnChangeT
        '
        Me.btnChangeT.Image = CType(resources.GetObject("btnChangeT.Image"), System.Drawing.Image)
        Me.btnChangeT.Location = New System.Drawing.Point(280, 120)
        Me.btnChangeT.Name = "btnChangeT"
        Me.btnChangeT.Size = New System.Drawing.Size(40, 32)
        Me.btnChangeT.TabIndex = 64
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.pgcItemsT)
        Me.GroupBox10.Location = New System.Drawing.Point(353, 200)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(392, 48)
        Me.GroupBox10.TabIndex = 63
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Define"
        Me.GroupBox10.Visible = False
        '
        'pgcItemsT
        '
        Me.pgcItemsT.AllowDrop = True
        Me.pgcItemsT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgcItemsT.FullRowSelect = True
        Me.pgcItemsT.HotTracking = True
        Me.pgcItemsT.Location = New System.Drawing.Point(3, 17)
        Me.pgcItemsT.Name = "pgcItemsT"
        Me.pgcItemsT.Size = New System.Drawing.Size(386, 28)
        Me.pgcItemsT.TabIndex = 57
        '
        'btnChangeInstrumentR
        '
        Me.btnChangeInstrumentR.ImageIndex = 0
        Me.btnChangeInstrumentR.ImageList = Me.ImageListT
        Me.btnChangeInstrumentR.Location = New System.Drawing.Point(280, 216)
        Me.btnChangeInstrumentR.Name = "btnChangeInstrumentR"
        Me.btnChangeInstrumentR.Size = New System.Drawing.Size(40, 32)
        Me.btnChangeInstrumentR.TabIndex = 65
        Me.btnChangeInstrumentR.Visible = False
        '
        'btnAddInstrumentR
        '
        Me.btnAddInstrumentR.Image = CType(resources.GetObject("btnAddInstrumentR.Image"), System.Drawing.Image)
        Me.btnAddInstrumentR.Location = New System.Drawing.Point(280, 80)
        Me.btnAddInstrumentR.Name = "btnAddInstrumentR"
        Me.btnAddInstrumentR.Size = New System.Drawing.Size(40, 32)
        Me.btnAddInstrumentR.TabIndex = 62
        '
        'lvUserDefinedR
        '
        Me.lvUserDefinedR.Controls.Add(Me.dgTSub2)
        Me.lvUserDefinedR.Location = New System.Drawing.Point(352, 8)
        Me.lvUserDefinedR.Name = "lvUserDefinedR"
        Me.lvUserDefinedR.Size = New System.Drawing.Size(392, 186)
        Me.lvUserDefinedR.TabIndex = 61
        Me.lvUserDefinedR.TabStop = False
        Me.lvUserDefinedR.Text = "Select Instrument"
        '
        'lblTTableName
        '
        Me.lblTTableName.AutoSize = True
        Me.lblTTableName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTableName.Location = New System.Drawing.Point(16, 40)
        Me.lblTTableName.Name = "lblTTableName"
        Me.lblTTableName.Size = New System.Drawing.Size(467, 18)
        Me.lblTTableName.TabIndex = 46
        Me.lblTTableName.Text = "Document xEBC31-0012000 - Life Cycle Costs Estimation Sheets"
        '
        'PanelBottomTB
        '
        Me.PanelBottomTB.BackgroundImage = CType(resources.GetObject("PanelBottomTB.BackgroundImage"), System.Drawing.Image)
        Me.PanelBottomTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBottomTB.Controls.Add(Me.lblTstatus)
        Me.PanelBottomTB.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBottomTB.Location = New System.Drawing.Point(0, 0)
        Me.PanelBottomTB.Name = "PanelBottomTB"
        Me.PanelBottomTB.Size = New System.Drawing.Size(782, 32)
        Me.PanelBottomTB.TabIndex = 0
        '
        'lblTstatus
        '
        Me.lblTstatus.BackColor = System.Drawing.Color.Transparent
        Me.lblTstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTstatus.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTstatus.ForeColor = System.Drawing.Color.White
        Me.lblTstatus.Location = New System.Drawing.Point(0, 0)
        Me.lblTstatus.Name = "lblTstatus"
        Me.lblTstatus.Size = New System.Drawing.Size(780, 30)
        Me.lblTstatus.TabIndex = 0
        Me.lblTstatus.Text = "Tables"
        Me.lblTstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstErrors
        '
        Me.lstErrors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstErrors.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.lstErrors.Location = New System.Drawing.Point(8, 457)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(56, 17)
        Me.lstErrors.TabIndex = 56
        Me.lstErrors.Visible = False
        '
        'xEBC310012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC310012"
        Me.Text = "Life Cycle Cost"
        Me.UrlDocumentation = "templates/eBookApplication/eBookManagement/files/Documentation/Dcmt_20013nn.xml"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.gbInstrument.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSubCategoryInstrument.ResumeLayout(False)
        CType(Me.grdSubCategoryInstrument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.PanelT.ResumeLayout(False)
        CType(Me.grdT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTSub2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lvFiguresT.ResumeLayout(False)
        Me.lvFiguresT.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.gbTable.ResumeLayout(False)
        CType(Me.grdItemsT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.lvUserDefinedR.ResumeLayout(False)
        Me.PanelBottomTB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageListT As System.Windows.Forms.ImageList
    Friend WithEvents contextButtonImageList As System.Windows.Forms.ImageList
    Friend WithEvents ContextButtonMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemContextButton As System.Windows.Forms.MenuItem
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents gbInstrument As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangeDescriptionT As System.Windows.Forms.Button
    Friend WithEvents btnAddClassificationT As System.Windows.Forms.Button
    Friend WithEvents lblCountSheets As System.Windows.Forms.Label
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdItems As System.Windows.Forms.DataGrid
    Friend WithEvents btnChangeClassificationT As System.Windows.Forms.Button
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents gbSubCategoryInstrument As System.Windows.Forms.GroupBox
    Friend WithEvents grdSubCategoryInstrument As System.Windows.Forms.DataGrid
    Friend WithEvents dgsSubCategoryInstrument As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents tvSubCategoryInstrument As System.Windows.Forms.TreeView
    Friend WithEvents btnAddSubCategoryInstrument As System.Windows.Forms.Button
    Friend WithEvents btnChangeSubCategoryInstrument As System.Windows.Forms.Button
    Friend WithEvents gbLevelInstrument As System.Windows.Forms.GroupBox
    Friend WithEvents lblInstrumentT As System.Windows.Forms.Label
    Friend WithEvents PanelT As System.Windows.Forms.Panel
    Friend WithEvents lblTDocument As System.Windows.Forms.Label
    Friend WithEvents lbTables As System.Windows.Forms.ListBox
    Friend WithEvents dgsT As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents grdT As System.Windows.Forms.DataGrid
    Friend WithEvents dgsTSub2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dgTSub2 As System.Windows.Forms.DataGrid
    Friend WithEvents lvFiguresT As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangeTableInstrumentR As System.Windows.Forms.Button
    Friend WithEvents btnTitleT As System.Windows.Forms.Label
    Friend WithEvents btnCancelT As System.Windows.Forms.Button
    Friend WithEvents btnAddT As System.Windows.Forms.Button
    Friend WithEvents gbTable As System.Windows.Forms.GroupBox
    Friend WithEvents grdItemsT As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents tvTables As System.Windows.Forms.TreeView
    Friend WithEvents btnChangeT As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents pgcItemsT As System.Windows.Forms.TreeView
    Friend WithEvents btnChangeInstrumentR As System.Windows.Forms.Button
    Friend WithEvents btnAddInstrumentR As System.Windows.Forms.Button
    Friend WithEvents lvUserDefinedR As System.Windows.Forms.GroupBox
    Friend WithEvents lblTTableName As System.Windows.Forms.Label
    Friend WithEvents PanelBottomTB As System.Windows.Forms.Panel
    Friend WithEvents lblTstatus As System.Windows.Forms.Label
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
End Class
End Namespace
