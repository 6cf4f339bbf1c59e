Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBC750010
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC750010))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim toolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim toolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim toolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim toolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim toolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim toolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim toolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim toolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim toolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim toolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim toolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim toolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim toolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim toolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim toolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim toolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim toolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim toolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim toolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
            Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.btnInsertButton = New DevExpress.XtraBars.BarButtonItem()
            Me.btnEditButton = New DevExpress.XtraBars.BarButtonItem()
            Me.btnDeleteButton = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.btnExport = New DevExpress.XtraBars.BarButtonItem()
            Me.btnRefresh = New DevExpress.XtraBars.BarButtonItem()
            Me.btnPreview = New DevExpress.XtraBars.BarButtonItem()
            Me.ImagesItemsBoxForm = New DevExpress.Utils.ImageCollection(Me.components)
            Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
            Me.ProcessButtonsView = New DevExpress.XtraGrid.Views.Grid.GridView()
            CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).BeginInit
            CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).BeginInit
            Me.ClientPanel.SuspendLayout
            CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).BeginInit
            CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).BeginInit
            CType(Me.ImagesItemsBoxForm,System.ComponentModel.ISupportInitialize).BeginInit
            CType(Me.GridControl1,System.ComponentModel.ISupportInitialize).BeginInit
            CType(Me.ProcessButtonsView,System.ComponentModel.ISupportInitialize).BeginInit
            Me.SuspendLayout
            '
            'RibbonControl
            '
            Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"),System.Drawing.Image)
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnInsertButton, Me.btnEditButton, Me.btnDeleteButton, Me.btnExport, Me.btnRefresh, Me.btnPreview})
            Me.RibbonControl.LargeImages = Me.ImagesItemsBoxForm
            Me.RibbonControl.MaxItemId = 14
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
            Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
            Me.RibbonControl.SearchEditItem.EditWidth = 150
            Me.RibbonControl.SearchEditItem.Id = -5000
            Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
            Me.RibbonControl.Size = New System.Drawing.Size(776, 141)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = false
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.GridControl1)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
            Me.ClientPanel.Size = New System.Drawing.Size(776, 426)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "New.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Refresh.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "delete.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "preview.png")
            '
            'RibbonPage1
            '
            Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
            Me.RibbonPage1.Name = "RibbonPage1"
            Me.RibbonPage1.Text = "Operativas"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.btnInsertButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.btnEditButton)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.btnDeleteButton)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "Operativas"
            '
            'btnInsertButton
            '
            Me.btnInsertButton.Caption = "Insertar Nuevo"
            Me.btnInsertButton.Id = 7
            Me.btnInsertButton.ImageOptions.LargeImageIndex = 14
            Me.btnInsertButton.Name = "btnInsertButton"
            toolTipTitleItem1.Text = "Insertar Nuevo  (Ctrl + N)"
            toolTipItem1.LeftIndent = 6
            toolTipItem1.Text = "Inserta un nuevo Botón."
            toolTipTitleItem2.LeftIndent = 6
            toolTipTitleItem2.Text = "F1 para más ayuda"
            SuperToolTip1.Items.Add(toolTipTitleItem1)
            SuperToolTip1.Items.Add(toolTipItem1)
            SuperToolTip1.Items.Add(toolTipSeparatorItem1)
            SuperToolTip1.Items.Add(toolTipTitleItem2)
            Me.btnInsertButton.SuperTip = SuperToolTip1
            '
            'btnEditButton
            '
            Me.btnEditButton.Caption = "Editar Inf. Bot."
            Me.btnEditButton.Id = 8
            Me.btnEditButton.ImageOptions.LargeImageIndex = 15
            Me.btnEditButton.Name = "btnEditButton"
            toolTipTitleItem3.Text = "Editar Información del Botón  (F4)"
            toolTipItem2.LeftIndent = 6
            toolTipItem2.Text = "Edita la información del Botón"
            toolTipTitleItem4.LeftIndent = 6
            toolTipTitleItem4.Text = "F1 para más ayuda"
            SuperToolTip2.Items.Add(toolTipTitleItem3)
            SuperToolTip2.Items.Add(toolTipItem2)
            SuperToolTip2.Items.Add(toolTipSeparatorItem2)
            SuperToolTip2.Items.Add(toolTipTitleItem4)
            Me.btnEditButton.SuperTip = SuperToolTip2
            '
            'btnDeleteButton
            '
            Me.btnDeleteButton.Caption = "Borrar Botón"
            Me.btnDeleteButton.Id = 9
            Me.btnDeleteButton.ImageOptions.LargeImageIndex = 16
            Me.btnDeleteButton.Name = "btnDeleteButton"
            toolTipTitleItem5.Text = "Borrar  Botón  (Ctrl + Delete)"
            toolTipItem3.LeftIndent = 6
            toolTipItem3.Text = "Borra  btnInsertButton ya existente."
            toolTipTitleItem6.LeftIndent = 6
            toolTipTitleItem6.Text = "F1 para más ayuda"
            SuperToolTip3.Items.Add(toolTipTitleItem5)
            SuperToolTip3.Items.Add(toolTipItem3)
            SuperToolTip3.Items.Add(toolTipSeparatorItem3)
            SuperToolTip3.Items.Add(toolTipTitleItem6)
            Me.btnDeleteButton.SuperTip = SuperToolTip3
            '
            'RibbonPageGroup2
            '
            Me.RibbonPageGroup2.ItemLinks.Add(Me.btnExport)
            Me.RibbonPageGroup2.ItemLinks.Add(Me.btnRefresh)
            Me.RibbonPageGroup2.ItemLinks.Add(Me.btnPreview)
            Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
            Me.RibbonPageGroup2.Text = "Importar Exportar"
            '
            'btnExport
            '
            Me.btnExport.Caption = "Exportar a Excel"
            Me.btnExport.Id = 10
            Me.btnExport.ImageOptions.LargeImageIndex = 18
            Me.btnExport.Name = "btnExport"
            toolTipTitleItem7.Text = "Exportar a Excel"
            toolTipItem4.LeftIndent = 6
            toolTipItem4.Text = "Exporta la lista de usuarios a Excel"
            toolTipTitleItem8.LeftIndent = 6
            toolTipTitleItem8.Text = "F1 para más ayuda"
            SuperToolTip4.Items.Add(toolTipTitleItem7)
            SuperToolTip4.Items.Add(toolTipItem4)
            SuperToolTip4.Items.Add(toolTipSeparatorItem4)
            SuperToolTip4.Items.Add(toolTipTitleItem8)
            Me.btnExport.SuperTip = SuperToolTip4
            '
            'btnRefresh
            '
            Me.btnRefresh.Caption = "Actualizar"
            Me.btnRefresh.Id = 11
            Me.btnRefresh.ImageOptions.LargeImageIndex = 17
            Me.btnRefresh.Name = "btnRefresh"
            toolTipTitleItem9.Text = "Actualizar"
            toolTipItem5.LeftIndent = 6
            toolTipItem5.Text = "Actualiza la información de la ventana"
            toolTipTitleItem10.LeftIndent = 6
            toolTipTitleItem10.Text = "F1 para más ayuda"
            SuperToolTip5.Items.Add(toolTipTitleItem9)
            SuperToolTip5.Items.Add(toolTipItem5)
            SuperToolTip5.Items.Add(toolTipSeparatorItem5)
            SuperToolTip5.Items.Add(toolTipTitleItem10)
            Me.btnRefresh.SuperTip = SuperToolTip5
            '
            'btnPreview
            '
            Me.btnPreview.Caption = "Preliminar"
            Me.btnPreview.Id = 13
            Me.btnPreview.ImageOptions.LargeImageIndex = 19
            Me.btnPreview.Name = "btnPreview"
            '
            'ImagesItemsBoxForm
            '
            Me.ImagesItemsBoxForm.ImageSize = New System.Drawing.Size(32, 32)
            Me.ImagesItemsBoxForm.ImageStream = CType(resources.GetObject("ImagesItemsBoxForm.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
            Me.ImagesItemsBoxForm.Images.SetKeyName(0, "expand.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(1, "collapse.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(2, "agregate.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(3, "find.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(4, "Edit_UserAttributes_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(5, "InheritanceMember.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(6, "preview.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(7, "refresh.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(8, "find.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(9, "Edit_UserAttributes_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(10, "InheritanceMember.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(11, "preview.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(12, "preview.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(13, "Polisher_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(14, "Document_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(15, "Edit_Design_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(16, "Delete_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(17, "Reload_32x32.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(18, "refresh.png")
            Me.ImagesItemsBoxForm.Images.SetKeyName(19, "PreviewPage_32x32.png")
            '
            'GridControl1
            '
            Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.GridControl1.Location = New System.Drawing.Point(0, 0)
            Me.GridControl1.MainView = Me.ProcessButtonsView
            Me.GridControl1.MenuManager = Me.RibbonControl
            Me.GridControl1.Name = "GridControl1"
            Me.GridControl1.Size = New System.Drawing.Size(776, 426)
            Me.GridControl1.TabIndex = 0
            Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProcessButtonsView})
            '
            'ProcessButtonsView
            '
            Me.ProcessButtonsView.GridControl = Me.GridControl1
            Me.ProcessButtonsView.Name = "ProcessButtonsView"
            Me.ProcessButtonsView.OptionsBehavior.Editable = false
            '
            'xEBC750010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
            Me.ClientSize = New System.Drawing.Size(776, 591)
            Me.IconOptions.Icon = CType(resources.GetObject("xEBC750010.IconOptions.Icon"),System.Drawing.Icon)
            Me.Name = "xEBC750010"
            Me.Text = "ABM de Botones"
            CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).EndInit
            CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).EndInit
            Me.ClientPanel.ResumeLayout(false)
            CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).EndInit
            CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).EndInit
            CType(Me.ImagesItemsBoxForm,System.ComponentModel.ISupportInitialize).EndInit
            CType(Me.GridControl1,System.ComponentModel.ISupportInitialize).EndInit
            CType(Me.ProcessButtonsView,System.ComponentModel.ISupportInitialize).EndInit
            Me.ResumeLayout(false)
            Me.PerformLayout

        End Sub

        Friend WithEvents DefaultLookAndFeel1 As Global.DevExpress.LookAndFeel.DefaultLookAndFeel
        Friend WithEvents RibbonPage1 As Global.DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As Global.DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents btnInsertButton As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btnEditButton As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btnDeleteButton As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btnExport As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btnRefresh As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents btnPreview As Global.DevExpress.XtraBars.BarButtonItem
        Friend WithEvents ImagesItemsBoxForm As Global.DevExpress.Utils.ImageCollection
        Friend WithEvents GridControl1 As Global.DevExpress.XtraGrid.GridControl
        Friend WithEvents ProcessButtonsView As Global.DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents RibbonPageGroup2 As Global.DevExpress.XtraBars.Ribbon.RibbonPageGroup

    End Class
End Namespace
