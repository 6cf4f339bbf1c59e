Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR160011
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR160011))
        Me.GridControlRecords = New DevExpress.XtraGrid.GridControl()
        Me.GridViewRecords = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralHugLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ManageWorksheetsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ActionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ManageWorkSpacesButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RemoveButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewBandButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BandsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralHugLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ManageWorkSpacesButtonItem, Me.EditButtonItem, Me.RemoveButtonItem, Me.ViewBandButtonItem, Me.PrintButtonItem, Me.ExportButtonItem, Me.FindBarButtonItem})
        Me.RibbonControl.LargeImages = Me.GeneralHugLargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ManageWorksheetsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControlRecords)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Database-Server-40.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Trash-Recycle.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Data-Download-1.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Grid-40.png")
        '
        'GridControlRecords
        '
        Me.GridControlRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlRecords.Location = New System.Drawing.Point(0, 0)
        Me.GridControlRecords.MainView = Me.GridViewRecords
        Me.GridControlRecords.MenuManager = Me.RibbonControl
        Me.GridControlRecords.Name = "GridControlRecords"
        Me.GridControlRecords.Size = New System.Drawing.Size(782, 417)
        Me.GridControlRecords.TabIndex = 0
        Me.GridControlRecords.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewRecords})
        '
        'GridViewRecords
        '
        Me.GridViewRecords.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridViewRecords.GridControl = Me.GridControlRecords
        Me.GridViewRecords.GroupPanelText = "Arrastre acá las columnas que desee agrupar"
        Me.GridViewRecords.Name = "GridViewRecords"
        Me.GridViewRecords.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewRecords.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewRecords.OptionsBehavior.Editable = False
        Me.GridViewRecords.OptionsBehavior.ReadOnly = True
        Me.GridViewRecords.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'GeneralHugLargeImageCollection
        '
        Me.GeneralHugLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralHugLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralHugLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(0, "Export32.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(1, "Format-Insert-Table-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(2, "Table-and-spreadsheets-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(3, "Table-and-spreadsheets-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(4, "Table-and-spreadsheets-icon-ina.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(5, "Find2a.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(6, "Search-Folder-Ina-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(7, "document-reload-2-iconina.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(8, "Apps-redo-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(9, "document-reload-2-iconina.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(10, "Search-Folder-Ina-icon.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(11, "editcut-icon-ina.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(12, "Redo.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(13, "Find3m.png")
        Me.GeneralHugLargeImageCollection.Images.SetKeyName(14, "Support-Classes-icon.png")
        '
        'ManageWorksheetsRibbonPage
        '
        Me.ManageWorksheetsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActionsRibbonPageGroup, Me.BandsRibbonPageGroup})
        Me.ManageWorksheetsRibbonPage.Name = "ManageWorksheetsRibbonPage"
        Me.ManageWorksheetsRibbonPage.Text = "Administración de informes ejecutivos"
        '
        'ActionsRibbonPageGroup
        '
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.ManageWorkSpacesButtonItem)
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.EditButtonItem)
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.RemoveButtonItem)
        Me.ActionsRibbonPageGroup.ItemLinks.Add(Me.ViewBandButtonItem)
        Me.ActionsRibbonPageGroup.Name = "ActionsRibbonPageGroup"
        Me.ActionsRibbonPageGroup.Text = "Acciones"
        '
        'ManageWorkSpacesButtonItem
        '
        Me.ManageWorkSpacesButtonItem.Caption = "Crear"
        Me.ManageWorkSpacesButtonItem.Id = 8
        Me.ManageWorkSpacesButtonItem.LargeImageIndex = 1
        Me.ManageWorkSpacesButtonItem.Name = "ManageWorkSpacesButtonItem"
        ToolTipTitleItem1.Text = "Crear"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite crear un nuevo informe ejecutivo"
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Acciones de este módulo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.ManageWorkSpacesButtonItem.SuperTip = SuperToolTip1
        '
        'EditButtonItem
        '
        Me.EditButtonItem.Caption = "Modificar"
        Me.EditButtonItem.Id = 9
        Me.EditButtonItem.LargeImageIndex = 3
        Me.EditButtonItem.Name = "EditButtonItem"
        ToolTipTitleItem5.Text = "Modificar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite editar las propiedades de un informe ejec5utivo"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Acciones de este módulo"
        SuperToolTip2.Items.Add(ToolTipTitleItem5)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem6)
        Me.EditButtonItem.SuperTip = SuperToolTip2
        '
        'RemoveButtonItem
        '
        Me.RemoveButtonItem.Caption = "Eliminar"
        Me.RemoveButtonItem.Id = 10
        Me.RemoveButtonItem.LargeImageIndex = 6
        Me.RemoveButtonItem.Name = "RemoveButtonItem"
        ToolTipTitleItem8.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permite eliminar uno o varios informes ejecutivos"
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "Acciones de este módulo"
        SuperToolTip3.Items.Add(ToolTipTitleItem8)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        Me.RemoveButtonItem.SuperTip = SuperToolTip3
        '
        'ViewBandButtonItem
        '
        Me.ViewBandButtonItem.Caption = "Ver Hoja de Bandas"
        Me.ViewBandButtonItem.Id = 11
        Me.ViewBandButtonItem.LargeImageIndex = 4
        Me.ViewBandButtonItem.Name = "ViewBandButtonItem"
        ToolTipTitleItem11.Text = "Ver Hoja de bandas"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite ver las bandas del informe ejecutivo seleccionado"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Acciones de este módulo"
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem12)
        Me.ViewBandButtonItem.SuperTip = SuperToolTip4
        '
        'BandsRibbonPageGroup
        '
        Me.BandsRibbonPageGroup.ItemLinks.Add(Me.PrintButtonItem)
        Me.BandsRibbonPageGroup.ItemLinks.Add(Me.ExportButtonItem)
        Me.BandsRibbonPageGroup.ItemLinks.Add(Me.FindBarButtonItem)
        Me.BandsRibbonPageGroup.Name = "BandsRibbonPageGroup"
        Me.BandsRibbonPageGroup.Text = "Reporte grid"
        '
        'PrintButtonItem
        '
        Me.PrintButtonItem.Caption = "Imprimir"
        Me.PrintButtonItem.Id = 12
        Me.PrintButtonItem.LargeImageIndex = 13
        Me.PrintButtonItem.Name = "PrintButtonItem"
        '
        'ExportButtonItem
        '
        Me.ExportButtonItem.Caption = "Exportar"
        Me.ExportButtonItem.Id = 13
        Me.ExportButtonItem.LargeImageIndex = 12
        Me.ExportButtonItem.Name = "ExportButtonItem"
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Buscar"
        Me.FindBarButtonItem.Id = 14
        Me.FindBarButtonItem.LargeImageIndex = 14
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'xEBR160011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBR160011"
        Me.Text = "Informes ejecutivos tipo grid"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralHugLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlRecords As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewRecords As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GeneralHugLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ManageWorkSpacesButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ManageWorksheetsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ActionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RemoveButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ViewBandButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
