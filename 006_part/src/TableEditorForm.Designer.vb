Partial Class TableEditorForm
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.CONTAINER_INFORMES IsNot Nothing Then
            Me.CONTAINER_INFORMES.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private CONTAINER_INFORMES As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableEditorForm))
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.GridGroup = New System.Windows.Forms.GroupBox()
        Me.OverlayLabel = New System.Windows.Forms.Label()
        Me.DataGrid = New OrderedDataGrid()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.AllowZerosCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProgressLabel = New System.Windows.Forms.Label()
        Me.LoadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.LevelListBox = New System.Windows.Forms.ListBox()
        Me.AreaListBox = New System.Windows.Forms.ListBox()
        Me.MainRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.SaveGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NavigationGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.OpenReportItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReloadButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImages = New DevExpress.Utils.ImageCollection()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.GridGroup.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveButtonItem, Me.OpenReportItem, Me.ReloadButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImages
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MainRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(784, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainPanel)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(784, 394)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Add.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "_Delete.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "_Save.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Record.png")
        '
        'MainPanel
        '
        Me.MainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainPanel.Controls.Add(Me.HeaderLabel)
        Me.MainPanel.Controls.Add(Me.GridGroup)
        Me.MainPanel.Controls.Add(Me.FooterLabel)
        Me.MainPanel.Controls.Add(Me.OptionsGroup)
        Me.MainPanel.Controls.Add(Me.AreaListBox)
        Me.MainPanel.Location = New System.Drawing.Point(8, 6)
        Me.MainPanel.Name = "T_Panel"
        Me.MainPanel.Size = New System.Drawing.Size(768, 385)
        Me.MainPanel.TabIndex = 60
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLabel.Name = "T_Titulo"
        Me.HeaderLabel.Size = New System.Drawing.Size(765, 24)
        Me.HeaderLabel.TabIndex = 67
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridGroup
        '
        Me.GridGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridGroup.Controls.Add(Me.OverlayLabel)
        Me.GridGroup.Controls.Add(Me.DataGrid)
        Me.GridGroup.Location = New System.Drawing.Point(0, 21)
        Me.GridGroup.Name = "gb_Mensaje"
        Me.GridGroup.Size = New System.Drawing.Size(768, 330)
        Me.GridGroup.TabIndex = 66
        Me.GridGroup.TabStop = False
        '
        'OverlayLabel
        '
        Me.OverlayLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverlayLabel.BackColor = System.Drawing.Color.White
        Me.OverlayLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverlayLabel.ForeColor = System.Drawing.Color.Navy
        Me.OverlayLabel.Location = New System.Drawing.Point(24, 178)
        Me.OverlayLabel.Name = "lbl_Mensaje"
        Me.OverlayLabel.Size = New System.Drawing.Size(720, 34)
        Me.OverlayLabel.TabIndex = 11
        Me.OverlayLabel.Text = StringResources.GetString(-439586173)
        Me.OverlayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OverlayLabel.Visible = False
        '
        'DataGrid
        '
        Me.DataGrid.AllowSorting = False
        Me.DataGrid.AlternatingBackColor = System.Drawing.Color.PapayaWhip
        Me.DataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid.CaptionVisible = False
        Me.DataGrid.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid.Location = New System.Drawing.Point(8, 16)
        Me.DataGrid.Name = "gridPrincipal"
        Me.DataGrid.RowHeaderWidth = 25
        Me.DataGrid.Size = New System.Drawing.Size(752, 306)
        Me.DataGrid.TabIndex = 1
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.Location = New System.Drawing.Point(16, 40)
        Me.FooterLabel.Name = "lbl_AreaComp"
        Me.FooterLabel.Size = New System.Drawing.Size(0, 18)
        Me.FooterLabel.TabIndex = 46
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsGroup.Controls.Add(Me.AllowZerosCheckBox)
        Me.OptionsGroup.Controls.Add(Me.ProgressLabel)
        Me.OptionsGroup.Controls.Add(Me.LoadProgressBar)
        Me.OptionsGroup.Controls.Add(Me.LevelListBox)
        Me.OptionsGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptionsGroup.Location = New System.Drawing.Point(0, 349)
        Me.OptionsGroup.Name = "gb_ExcelZero"
        Me.OptionsGroup.Size = New System.Drawing.Size(768, 36)
        Me.OptionsGroup.TabIndex = 43
        Me.OptionsGroup.TabStop = False
        '
        'AllowZerosCheckBox
        '
        Me.AllowZerosCheckBox.Checked = True
        Me.AllowZerosCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllowZerosCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllowZerosCheckBox.Location = New System.Drawing.Point(3, 8)
        Me.AllowZerosCheckBox.Name = "prilaza_AllowZeros"
        Me.AllowZerosCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.AllowZerosCheckBox.TabIndex = 74
        Me.AllowZerosCheckBox.Text = StringResources.GetString(-439573709)
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressLabel.ForeColor = System.Drawing.Color.Navy
        Me.ProgressLabel.Location = New System.Drawing.Point(244, 16)
        Me.ProgressLabel.Name = "lbl_Porcent"
        Me.ProgressLabel.Size = New System.Drawing.Size(240, 16)
        Me.ProgressLabel.TabIndex = 73
        Me.ProgressLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProgressLabel.Visible = False
        '
        'LoadProgressBar
        '
        Me.LoadProgressBar.Location = New System.Drawing.Point(240, 16)
        Me.LoadProgressBar.Name = "ExcelPorcent"
        Me.LoadProgressBar.Size = New System.Drawing.Size(248, 16)
        Me.LoadProgressBar.TabIndex = 70
        Me.LoadProgressBar.Visible = False
        '
        'LevelListBox
        '
        Me.LevelListBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14"})
        Me.LevelListBox.Location = New System.Drawing.Point(6, 11)
        Me.LevelListBox.Name = "lb_Niveles"
        Me.LevelListBox.Size = New System.Drawing.Size(56, 17)
        Me.LevelListBox.TabIndex = 68
        Me.LevelListBox.Visible = False
        '
        'AreaListBox
        '
        Me.AreaListBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14"})
        Me.AreaListBox.Location = New System.Drawing.Point(8, 440)
        Me.AreaListBox.Name = "lb_Cuentas"
        Me.AreaListBox.Size = New System.Drawing.Size(56, 17)
        Me.AreaListBox.TabIndex = 56
        Me.AreaListBox.Visible = False
        '
        'MainRibbonPage
        '
        Me.MainRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SaveGroup, Me.NavigationGroup})
        Me.MainRibbonPage.Name = "rpTableros"
        Me.MainRibbonPage.Text = "Menú Principal"
        '
        'SaveGroup
        '
        Me.SaveGroup.ItemLinks.Add(Me.SaveButtonItem)
        Me.SaveGroup.Name = "rpgTableros"
        Me.SaveGroup.Text = "Archivo Excel"
        '
        'SaveButtonItem
        '
        Me.SaveButtonItem.Caption = "Importar desde Excel"
        Me.SaveButtonItem.Id = 8
        Me.SaveButtonItem.LargeImageIndex = 0
        Me.SaveButtonItem.Name = "bbtnItem2"
        '
        'NavigationGroup
        '
        Me.NavigationGroup.ItemLinks.Add(Me.OpenReportItem)
        Me.NavigationGroup.ItemLinks.Add(Me.ReloadButtonItem)
        Me.NavigationGroup.Name = "rgbPageGroup3"
        Me.NavigationGroup.Text = "Menú Principal"
        '
        'OpenReportItem
        '
        Me.OpenReportItem.Caption = "Actualizar"
        Me.OpenReportItem.Id = 9
        Me.OpenReportItem.LargeImageIndex = 1
        Me.OpenReportItem.Name = "bbtnItem4"
        ToolTipTitleItem6.Text = "Actualizar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite Guardar los cambios realizados"
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = StringResources.GetString(-439574456)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem7)
        Me.OpenReportItem.SuperTip = SuperToolTip1
        Me.OpenReportItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ReloadButtonItem
        '
        Me.ReloadButtonItem.Caption = "Imprimir"
        Me.ReloadButtonItem.Id = 10
        Me.ReloadButtonItem.LargeImageIndex = 2
        Me.ReloadButtonItem.Name = "bbtnItem5"
        ToolTipTitleItem9.Text = "Imprimir Comprobantes..."
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Permite Imprimir los Comprboantes del Libro"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = StringResources.GetString(-439574456)
        SuperToolTip2.Items.Add(ToolTipTitleItem9)
        SuperToolTip2.Items.Add(ToolTipItem8)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip2.Items.Add(ToolTipTitleItem10)
        Me.ReloadButtonItem.SuperTip = SuperToolTip2
        Me.ReloadButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LargeImages
        '
        Me.LargeImages.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImages.ImageStream = CType(resources.GetObject("ImageCollectionLarge.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImages.Images.SetKeyName(0, "Import.ico")
        Me.LargeImages.Images.SetKeyName(1, "Actualizar 01.ico")
        Me.LargeImages.Images.SetKeyName(2, "Imprimir 03.ico")
        '
        'TableEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(784, 556)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TableEditorForm"
        Me.Text = "Cargar Información"
        Me.UrlDocumentation = "frm_tab_Tableros_subirExcel_"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.GridGroup.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents GridGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OverlayLabel As System.Windows.Forms.Label
    Friend WithEvents DataGrid As OrderedDataGrid
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AllowZerosCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents LoadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LevelListBox As System.Windows.Forms.ListBox
    Friend WithEvents AreaListBox As System.Windows.Forms.ListBox
    Friend WithEvents SaveButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SaveGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImages As DevExpress.Utils.ImageCollection
    Friend WithEvents NavigationGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OpenReportItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReloadButtonItem As DevExpress.XtraBars.BarButtonItem

End Class
