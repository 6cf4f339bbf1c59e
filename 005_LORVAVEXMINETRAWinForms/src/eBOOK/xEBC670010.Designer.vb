Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC670010
    Inherits eBookGeneralRibbonForm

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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC670010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItemAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItemExpandAll = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemContractAll = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemUnLock = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemLockRef = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSave = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItemPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemExportToExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.CTRL_Organigrama1 = New LORVAVEX.MINETRA.WinForms.eBook.CTRL_Organigrama()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItemAdd, Me.BarButtonItemEdit, Me.BarButtonItemUnLock, Me.BarButtonItemLockRef, Me.BarButtonItemSave, Me.BarButtonItemPrintPreview, Me.BarButtonItemExportToExcel, Me.BarButtonItemExpandAll, Me.BarButtonItemContractAll, Me.BarButtonItemSearch, Me.BarButtonItemDelete})
        Me.RibbonControl.LargeImages = Me.GeneralImageCollection
        Me.RibbonControl.MaxItemId = 21
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CTRL_Organigrama1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "delete.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Edicion Unit M-NULL column value.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Disco de Disquete.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Windows.ico")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3, Me.RibbonPageGroup4})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "eBook"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemAdd)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemEdit)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemDelete)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Registro"
        '
        'BarButtonItemAdd
        '
        Me.BarButtonItemAdd.Caption = "Nuevo"
        Me.BarButtonItemAdd.Description = "Nuevo"
        Me.BarButtonItemAdd.Id = 8
        Me.BarButtonItemAdd.LargeImageIndex = 9
        Me.BarButtonItemAdd.Name = "BarButtonItemAdd"
        ToolTipTitleItem1.Text = "Nuevo"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite crear un nuevo Tipo de Documento"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Teclas: Alt + A"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButtonItemAdd.SuperTip = SuperToolTip1
        '
        'BarButtonItemEdit
        '
        Me.BarButtonItemEdit.Caption = "Editar"
        Me.BarButtonItemEdit.Id = 9
        Me.BarButtonItemEdit.LargeImageIndex = 10
        Me.BarButtonItemEdit.Name = "BarButtonItemEdit"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite modificar el documento existente"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Teclas: Alt + A"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarButtonItemEdit.SuperTip = SuperToolTip2
        '
        'BarButtonItemDelete
        '
        Me.BarButtonItemDelete.Caption = "Eliminar"
        Me.BarButtonItemDelete.Id = 20
        Me.BarButtonItemDelete.LargeImageIndex = 20
        Me.BarButtonItemDelete.Name = "BarButtonItemDelete"
        Me.BarButtonItemDelete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItemExpandAll)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItemContractAll)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItemUnLock)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItemLockRef)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItemSave)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Ver"
        '
        'BarButtonItemExpandAll
        '
        Me.BarButtonItemExpandAll.Caption = "Expandir todo"
        Me.BarButtonItemExpandAll.Id = 17
        Me.BarButtonItemExpandAll.LargeImageIndex = 13
        Me.BarButtonItemExpandAll.Name = "BarButtonItemExpandAll"
        '
        'BarButtonItemContractAll
        '
        Me.BarButtonItemContractAll.Caption = "Contraer todo"
        Me.BarButtonItemContractAll.Id = 18
        Me.BarButtonItemContractAll.LargeImageIndex = 14
        Me.BarButtonItemContractAll.Name = "BarButtonItemContractAll"
        '
        'BarButtonItemUnLock
        '
        Me.BarButtonItemUnLock.Caption = "Desbloquear"
        Me.BarButtonItemUnLock.Id = 10
        Me.BarButtonItemUnLock.LargeImageIndex = 12
        Me.BarButtonItemUnLock.Name = "BarButtonItemUnLock"
        ToolTipTitleItem5.Text = "Desbloquear registro"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permite desbloquear el registro seleccionado"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Teclas: Alt + A"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarButtonItemUnLock.SuperTip = SuperToolTip3
        '
        'BarButtonItemLockRef
        '
        Me.BarButtonItemLockRef.Caption = "Bloquear"
        Me.BarButtonItemLockRef.Id = 11
        Me.BarButtonItemLockRef.LargeImageIndex = 11
        Me.BarButtonItemLockRef.Name = "BarButtonItemLockRef"
        ToolTipTitleItem7.Text = "Bloquear"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite bloquear el registro seleccionado"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Teclas: Alt + A"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarButtonItemLockRef.SuperTip = SuperToolTip4
        Me.BarButtonItemLockRef.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItemSave
        '
        Me.BarButtonItemSave.Caption = "Guardar"
        Me.BarButtonItemSave.Id = 12
        Me.BarButtonItemSave.LargeImageIndex = 18
        Me.BarButtonItemSave.Name = "BarButtonItemSave"
        ToolTipTitleItem9.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite guardar los cambios"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Teclas: Alt + A"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButtonItemSave.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Más"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemPrintPreview)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemExportToExcel)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemSearch)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Herramientas"
        '
        'BarButtonItemPrintPreview
        '
        Me.BarButtonItemPrintPreview.Caption = "Vista preliminar"
        Me.BarButtonItemPrintPreview.Id = 13
        Me.BarButtonItemPrintPreview.LargeImageIndex = 17
        Me.BarButtonItemPrintPreview.Name = "BarButtonItemPrintPreview"
        ToolTipTitleItem11.Text = "Vista preliminar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Muestra la vista preliminar del Organigrama"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Teclas: Alt + A"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarButtonItemPrintPreview.SuperTip = SuperToolTip6
        '
        'BarButtonItemExportToExcel
        '
        Me.BarButtonItemExportToExcel.Caption = "Exportar a Excel"
        Me.BarButtonItemExportToExcel.Id = 14
        Me.BarButtonItemExportToExcel.LargeImageIndex = 16
        Me.BarButtonItemExportToExcel.Name = "BarButtonItemExportToExcel"
        ToolTipTitleItem13.Text = "Exportar a Excel"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Exporta el Organigrama a Excel"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Teclas: Alt + A"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BarButtonItemExportToExcel.SuperTip = SuperToolTip7
        '
        'BarButtonItemSearch
        '
        Me.BarButtonItemSearch.Caption = "Buscar"
        Me.BarButtonItemSearch.Id = 19
        Me.BarButtonItemSearch.LargeImageIndex = 19
        Me.BarButtonItemSearch.Name = "BarButtonItemSearch"
        '
        'GeneralImageCollection
        '
        Me.GeneralImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralImageCollection.ImageStream = CType(resources.GetObject("GeneralImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralImageCollection.Images.SetKeyName(0, "Transparente.ico")
        Me.GeneralImageCollection.Images.SetKeyName(1, "Save.ico")
        Me.GeneralImageCollection.Images.SetKeyName(2, "Transparente.ico")
        Me.GeneralImageCollection.Images.SetKeyName(3, "sort.ico")
        Me.GeneralImageCollection.Images.SetKeyName(4, "add_item_6514.ico")
        Me.GeneralImageCollection.Images.SetKeyName(5, "data_delete.ico")
        Me.GeneralImageCollection.Images.SetKeyName(6, "Print_Preview_16x16.bmp")
        Me.GeneralImageCollection.Images.SetKeyName(7, "Disco de Disquete.ico")
        Me.GeneralImageCollection.Images.SetKeyName(8, "sort.ico")
        Me.GeneralImageCollection.Images.SetKeyName(9, "add.ico")
        Me.GeneralImageCollection.Images.SetKeyName(10, "Paginas_color_16x16.bmp")
        Me.GeneralImageCollection.Images.SetKeyName(11, "File_color_16x16.bmp")
        Me.GeneralImageCollection.Images.SetKeyName(12, "Find_color_32x32.bmp")
        Me.GeneralImageCollection.Images.SetKeyName(13, "btnNaranja.ico")
        Me.GeneralImageCollection.Images.SetKeyName(14, "Excel.ico")
        Me.GeneralImageCollection.Images.SetKeyName(15, "ToolsRepository.ico")
        Me.GeneralImageCollection.Images.SetKeyName(16, "PhoneDial.bmp")
        Me.GeneralImageCollection.Images.SetKeyName(17, "Disco de Disquete.ico")
        Me.GeneralImageCollection.Images.SetKeyName(18, "binocular.ico")
        Me.GeneralImageCollection.Images.SetKeyName(19, "exit.ico")
        Me.GeneralImageCollection.Images.SetKeyName(20, "Unlocked_color_32x32.png")
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "Partial.bmp")
        '
        'CTRL_Organigrama1
        '
        Me.CTRL_Organigrama1.ABCRibbonPageGroup = Me.RibbonPageGroup1
        Me.CTRL_Organigrama1.AddNewBarButtonItem = Me.BarButtonItemAdd
        Me.CTRL_Organigrama1.DeleteBarButtonItem = Me.BarButtonItemDelete
        Me.CTRL_Organigrama1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CTRL_Organigrama1.EditBarButtonItem = Me.BarButtonItemEdit
        Me.CTRL_Organigrama1.ExportExcelBarButtonItem = Me.BarButtonItemExportToExcel
        Me.CTRL_Organigrama1.LargeImageCollection = Me.GeneralImageCollection
        Me.CTRL_Organigrama1.Location = New System.Drawing.Point(0, 0)
        Me.CTRL_Organigrama1.LockBarButtonItem = Me.BarButtonItemLockRef
        Me.CTRL_Organigrama1.Name = "CTRL_Organigrama1"
        Me.CTRL_Organigrama1.PrintPreviewBarButtonItem = Me.BarButtonItemPrintPreview
        Me.CTRL_Organigrama1.ProcessRibbonPageGroup = Me.RibbonPageGroup3
        Me.CTRL_Organigrama1.ProgramMessageBarStaticItem = Nothing
        Me.CTRL_Organigrama1.SaveBarButtonItem = Me.BarButtonItemSave
        Me.CTRL_Organigrama1.Size = New System.Drawing.Size(782, 417)
        Me.CTRL_Organigrama1.TabIndex = 0
        Me.CTRL_Organigrama1.TreeStructCfg = Nothing
        Me.CTRL_Organigrama1.UnLockBarButtonItem = Me.BarButtonItemUnLock
        '
        'xEBC670010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC670010"
        Me.ShowInTaskbar = True
        Me.Text = "Administrador de eBook"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarButtonItemAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemUnLock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemLockRef As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemExportToExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemExpandAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemContractAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CTRL_Organigrama1 As LORVAVEX.MINETRA.WinForms.eBook.CTRL_Organigrama
End Class
End Namespace
