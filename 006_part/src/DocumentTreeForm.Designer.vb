Partial Public NotInheritable Class DocumentTreeForm
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "  DISEÑADOR  "

    Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ButtonPanel As System.Windows.Forms.GroupBox
    Friend WithEvents LetterButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LetterButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectionLabel As System.Windows.Forms.Label
    Friend WithEvents LetterButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WaitIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StatusIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedNodeBox As System.Windows.Forms.TextBox
    Friend WithEvents NodeTree As System.Windows.Forms.TreeView
    Friend WithEvents RecordGrid As System.Windows.Forms.DataGrid
    Friend WithEvents CheckAllItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UncheckAllItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConfirmItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolbarImages As DevExpress.Utils.ImageCollection
    Friend WithEvents NodeCountLabel As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

#End Region

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentTreeForm))
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.CheckAllItem = New DevExpress.XtraBars.BarButtonItem
        Me.UncheckAllItem = New DevExpress.XtraBars.BarButtonItem
        Me.ConfirmItem = New DevExpress.XtraBars.BarButtonItem
        Me.ButtonPanel = New System.Windows.Forms.GroupBox
        Me.LetterButton9 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton8 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton7 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton6 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton5 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.LetterButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.SelectionLabel = New System.Windows.Forms.Label
        Me.LetterButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.WaitIcon = New System.Windows.Forms.PictureBox
        Me.StatusIcon = New System.Windows.Forms.PictureBox
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.FilterTextBox = New System.Windows.Forms.TextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.SelectedNodeBox = New System.Windows.Forms.TextBox
        Me.NodeTree = New System.Windows.Forms.TreeView
        Me.RecordGrid = New System.Windows.Forms.DataGrid
        Me.ToolbarImages = New DevExpress.Utils.ImageCollection(Me.components)
        Me.NodeCountLabel = New System.Windows.Forms.Label
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        CType(Me.WaitIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolbarImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CheckAllItem, Me.UncheckAllItem, Me.ConfirmItem})
        Me.RibbonControl.LargeImages = Me.ToolbarImages
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(778, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.NodeCountLabel)
        Me.ClientPanel.Controls.Add(Me.ButtonPanel)
        Me.ClientPanel.Controls.Add(Me.WaitIcon)
        Me.ClientPanel.Controls.Add(Me.StatusIcon)
        Me.ClientPanel.Controls.Add(Me.ProgressLabel)
        Me.ClientPanel.Controls.Add(Me.FilterTextBox)
        Me.ClientPanel.Controls.Add(Me.TitleLabel)
        Me.ClientPanel.Controls.Add(Me.SelectedNodeBox)
        Me.ClientPanel.Controls.Add(Me.NodeTree)
        Me.ClientPanel.Controls.Add(Me.RecordGrid)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(778, 390)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'RibbonPage
        '
        Me.RibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup})
        Me.RibbonPage.Name = "Buscar_Docs_RibbonPage"
        Me.RibbonPage.Text = "Buscar_Docs_RibbonPage"
        '
        'RibbonPageGroup
        '
        Me.RibbonPageGroup.ItemLinks.Add(Me.CheckAllItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.UncheckAllItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.ConfirmItem)
        Me.RibbonPageGroup.Name = "Relacionar_RibbonPageGroup"
        Me.RibbonPageGroup.Text = "&OPERACIONES"
        '
        'CheckAllItem
        '
        Me.CheckAllItem.Caption = "                &Buscar                "
        Me.CheckAllItem.Id = 8
        Me.CheckAllItem.LargeImageIndex = 1
        Me.CheckAllItem.Name = "BarBtn_Buscar"
        '
        'UncheckAllItem
        '
        Me.UncheckAllItem.Caption = "   &Asignar Doc.    "
        Me.UncheckAllItem.Id = 9
        Me.UncheckAllItem.LargeImageIndex = 2
        Me.UncheckAllItem.Name = "BarBtn_Rerif"
        '
        'ConfirmItem
        '
        Me.ConfirmItem.Caption = "&Recurrencia"
        Me.ConfirmItem.Id = 10
        Me.ConfirmItem.LargeImageIndex = 0
        Me.ConfirmItem.Name = "BarBtn_Recur"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.LetterButton9)
        Me.ButtonPanel.Controls.Add(Me.LetterButton8)
        Me.ButtonPanel.Controls.Add(Me.LetterButton7)
        Me.ButtonPanel.Controls.Add(Me.LetterButton6)
        Me.ButtonPanel.Controls.Add(Me.LetterButton5)
        Me.ButtonPanel.Controls.Add(Me.LetterButton4)
        Me.ButtonPanel.Controls.Add(Me.LetterButton3)
        Me.ButtonPanel.Controls.Add(Me.LetterButton2)
        Me.ButtonPanel.Controls.Add(Me.SelectionLabel)
        Me.ButtonPanel.Controls.Add(Me.LetterButton1)
        Me.ButtonPanel.Location = New System.Drawing.Point(6, 317)
        Me.ButtonPanel.Name = "IniParams_GroupBox"
        Me.ButtonPanel.Size = New System.Drawing.Size(760, 36)
        Me.ButtonPanel.TabIndex = 80
        Me.ButtonPanel.TabStop = False
        '
        'LetterButton9
        '
        Me.LetterButton9.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton9.Appearance.Options.UseFont = True
        Me.LetterButton9.Location = New System.Drawing.Point(511, 9)
        Me.LetterButton9.Name = "Xbtn_IniLog"
        Me.LetterButton9.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton9.TabIndex = 77
        Me.LetterButton9.Text = "INILOG"
        '
        'LetterButton8
        '
        Me.LetterButton8.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton8.Appearance.Options.UseFont = True
        Me.LetterButton8.Location = New System.Drawing.Point(467, 9)
        Me.LetterButton8.Name = "XbtnPreview"
        Me.LetterButton8.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton8.TabIndex = 76
        Me.LetterButton8.Text = "XPREV"
        '
        'LetterButton7
        '
        Me.LetterButton7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton7.Appearance.Options.UseFont = True
        Me.LetterButton7.Location = New System.Drawing.Point(423, 9)
        Me.LetterButton7.Name = "XbtnOpen"
        Me.LetterButton7.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton7.TabIndex = 75
        Me.LetterButton7.Text = "XOPEN"
        '
        'LetterButton6
        '
        Me.LetterButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton6.Appearance.Options.UseFont = True
        Me.LetterButton6.Location = New System.Drawing.Point(379, 9)
        Me.LetterButton6.Name = "Xbtn_SaveLog"
        Me.LetterButton6.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton6.TabIndex = 74
        Me.LetterButton6.Text = "SLOG"
        '
        'LetterButton5
        '
        Me.LetterButton5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton5.Appearance.Options.UseFont = True
        Me.LetterButton5.Location = New System.Drawing.Point(335, 9)
        Me.LetterButton5.Name = "Xbtn_SaveXls"
        Me.LetterButton5.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton5.TabIndex = 73
        Me.LetterButton5.Text = "XSAVE"
        '
        'LetterButton4
        '
        Me.LetterButton4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton4.Appearance.Options.UseFont = True
        Me.LetterButton4.Location = New System.Drawing.Point(291, 9)
        Me.LetterButton4.Name = "Xbtn_ExportXls"
        Me.LetterButton4.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton4.TabIndex = 72
        Me.LetterButton4.Text = "XEXP"
        '
        'LetterButton3
        '
        Me.LetterButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton3.Appearance.Options.UseFont = True
        Me.LetterButton3.Location = New System.Drawing.Point(247, 9)
        Me.LetterButton3.Name = "Xbtn_Next"
        Me.LetterButton3.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton3.TabIndex = 71
        Me.LetterButton3.Text = "NEXT"
        '
        'LetterButton2
        '
        Me.LetterButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton2.Appearance.Options.UseFont = True
        Me.LetterButton2.Location = New System.Drawing.Point(203, 9)
        Me.LetterButton2.Name = "Xbtn_previous"
        Me.LetterButton2.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton2.TabIndex = 70
        Me.LetterButton2.Text = "PREV"
        '
        'SelectionLabel
        '
        Me.SelectionLabel.Location = New System.Drawing.Point(54, 8)
        Me.SelectionLabel.Name = "FilterByLabeTitle"
        Me.SelectionLabel.Size = New System.Drawing.Size(100, 23)
        Me.SelectionLabel.TabIndex = 69
        Me.SelectionLabel.Text = "Navegar por"
        Me.SelectionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LetterButton1
        '
        Me.LetterButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LetterButton1.Appearance.Options.UseFont = True
        Me.LetterButton1.Location = New System.Drawing.Point(159, 9)
        Me.LetterButton1.Name = "Xbtn_OK"
        Me.LetterButton1.Size = New System.Drawing.Size(40, 23)
        Me.LetterButton1.TabIndex = 68
        Me.LetterButton1.Text = "OK"
        '
        'WaitIcon
        '
        Me.WaitIcon.BackColor = System.Drawing.Color.White
        Me.WaitIcon.Image = CType(resources.GetObject("MF_PictureBox.Image"), System.Drawing.Image)
        Me.WaitIcon.Location = New System.Drawing.Point(356, 192)
        Me.WaitIcon.Name = "MF_PictureBox"
        Me.WaitIcon.Size = New System.Drawing.Size(31, 32)
        Me.WaitIcon.TabIndex = 86
        Me.WaitIcon.TabStop = False
        Me.WaitIcon.Visible = False
        '
        'StatusIcon
        '
        Me.StatusIcon.Image = CType(resources.GetObject("MA_PictureBox.Image"), System.Drawing.Image)
        Me.StatusIcon.Location = New System.Drawing.Point(508, 3)
        Me.StatusIcon.Name = "MA_PictureBox"
        Me.StatusIcon.Size = New System.Drawing.Size(24, 24)
        Me.StatusIcon.TabIndex = 85
        Me.StatusIcon.TabStop = False
        Me.StatusIcon.Visible = False
        '
        'ProgressLabel
        '
        Me.ProgressLabel.BackColor = System.Drawing.Color.White
        Me.ProgressLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressLabel.ForeColor = System.Drawing.Color.Navy
        Me.ProgressLabel.Location = New System.Drawing.Point(16, 136)
        Me.ProgressLabel.Name = "LblLogHead"
        Me.ProgressLabel.Size = New System.Drawing.Size(720, 40)
        Me.ProgressLabel.TabIndex = 84
        Me.ProgressLabel.Text = "Buscando Documentos"
        Me.ProgressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgressLabel.Visible = False
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Location = New System.Drawing.Point(540, 3)
        Me.FilterTextBox.Name = "TxtLogHead"
        Me.FilterTextBox.Size = New System.Drawing.Size(216, 21)
        Me.FilterTextBox.TabIndex = 81
        Me.FilterTextBox.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(4, 3)
        Me.TitleLabel.Name = "FilterByLabeTitle"
        Me.TitleLabel.Size = New System.Drawing.Size(322, 16)
        Me.TitleLabel.TabIndex = 82
        Me.TitleLabel.Text = "Estructura del Producto"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelectedNodeBox
        '
        Me.SelectedNodeBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectedNodeBox.Location = New System.Drawing.Point(4, 303)
        Me.SelectedNodeBox.Name = "LblStatus"
        Me.SelectedNodeBox.Size = New System.Drawing.Size(760, 21)
        Me.SelectedNodeBox.TabIndex = 79
        '
        'NodeTree
        '
        Me.NodeTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NodeTree.CheckBoxes = True
        Me.NodeTree.FullRowSelect = True
        Me.NodeTree.Indent = 50
        Me.NodeTree.Location = New System.Drawing.Point(4, 33)
        Me.NodeTree.Name = "XTreeView_Result"
        Me.NodeTree.ShowLines = False
        Me.NodeTree.Size = New System.Drawing.Size(762, 264)
        Me.NodeTree.TabIndex = 78
        '
        'RecordGrid
        '
        Me.RecordGrid.BackgroundColor = System.Drawing.Color.White
        Me.RecordGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecordGrid.CaptionFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordGrid.CaptionText = "Documentos Referidos a la Pieza"
        Me.RecordGrid.DataMember = ""
        Me.RecordGrid.FlatMode = True
        Me.RecordGrid.ForeColor = System.Drawing.Color.Navy
        Me.RecordGrid.GridLineColor = System.Drawing.Color.Navy
        Me.RecordGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.RecordGrid.HeaderBackColor = System.Drawing.Color.Navy
        Me.RecordGrid.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordGrid.HeaderForeColor = System.Drawing.Color.White
        Me.RecordGrid.Location = New System.Drawing.Point(7, 33)
        Me.RecordGrid.Name = "XDGrid_Notes"
        Me.RecordGrid.PreferredColumnWidth = 275
        Me.RecordGrid.ReadOnly = True
        Me.RecordGrid.Size = New System.Drawing.Size(754, 251)
        Me.RecordGrid.TabIndex = 83
        '
        'ToolbarImages
        '
        Me.ToolbarImages.ImageSize = New System.Drawing.Size(32, 32)
        Me.ToolbarImages.ImageStream = CType(resources.GetObject("MainToolBarImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ToolbarImages.Images.SetKeyName(0, "recurrencia.png")
        Me.ToolbarImages.Images.SetKeyName(1, "apply.png")
        Me.ToolbarImages.Images.SetKeyName(2, "exit.png")
        '
        'NodeCountLabel
        '
        Me.NodeCountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NodeCountLabel.ForeColor = System.Drawing.Color.Navy
        Me.NodeCountLabel.Location = New System.Drawing.Point(16, 369)
        Me.NodeCountLabel.Name = "lblTituloRecurrencia"
        Me.NodeCountLabel.Size = New System.Drawing.Size(240, 16)
        Me.NodeCountLabel.TabIndex = 87
        Me.NodeCountLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NodeCountLabel.Visible = False
        '
        'DocumentTreeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(778, 552)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DocumentTreeForm"
        Me.Text = " Página 2: Revisión y Envío de Documentos"
        Me.UrlDocumentation = "XXXXXXXXXXXXXXXX"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        CType(Me.WaitIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolbarImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
