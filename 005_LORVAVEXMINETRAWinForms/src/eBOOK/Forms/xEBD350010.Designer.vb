Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBD350010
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
            Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD350010))
            Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
            Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
            Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
            Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
            Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
            Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            Me.gcItems = New DevExpress.XtraGrid.GridControl()
            Me.gvItems = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.rpigImageDefault = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.gcItems, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.rpigImageDefault, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem9, Me.BarButtonItem10})
            Me.RibbonControl.LargeImages = Me.LargeImageCollection
            Me.RibbonControl.MaxItemId = 19
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
            Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.gcItems)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "elimina16.gif")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Lupa16.gif")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "History16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "imprimir_directo16.gif")
            '
            'RibbonPage1
            '
            Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3, Me.RibbonPageGroup4})
            Me.RibbonPage1.Name = "RibbonPage1"
            Me.RibbonPage1.Text = "Inicio"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem4)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem5)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem6)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "Menu"
            '
            'BarButtonItem4
            '
            Me.BarButtonItem4.Caption = "Crear"
            Me.BarButtonItem4.Id = 8
            Me.BarButtonItem4.LargeImageIndex = 11
            Me.BarButtonItem4.Name = "BarButtonItem4"
            ToolTipTitleItem4.Text = "Crear"
            ToolTipItem4.LeftIndent = 6
            ToolTipItem4.Text = "Agrega un nuevo  Menu."
            ToolTipTitleItem5.LeftIndent = 6
            ToolTipTitleItem5.Text = "<b>Atajo:</b> Alt+insert"
            SuperToolTip1.Items.Add(ToolTipTitleItem4)
            SuperToolTip1.Items.Add(ToolTipItem4)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem5)
            Me.BarButtonItem4.SuperTip = SuperToolTip1
            '
            'BarButtonItem5
            '
            Me.BarButtonItem5.Caption = "Editar"
            Me.BarButtonItem5.Id = 9
            Me.BarButtonItem5.LargeImageIndex = 13
            Me.BarButtonItem5.Name = "BarButtonItem5"
            ToolTipTitleItem6.Text = "Editar"
            ToolTipItem5.LeftIndent = 6
            ToolTipItem5.Text = "Edita el menu seleccionado."
            ToolTipTitleItem7.LeftIndent = 6
            ToolTipTitleItem7.Text = "<b>Atajo:</b> Alt+insert"
            SuperToolTip2.Items.Add(ToolTipTitleItem6)
            SuperToolTip2.Items.Add(ToolTipItem5)
            SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip2.Items.Add(ToolTipTitleItem7)
            Me.BarButtonItem5.SuperTip = SuperToolTip2
            '
            'BarButtonItem6
            '
            Me.BarButtonItem6.Caption = "Eliminar"
            Me.BarButtonItem6.Id = 10
            Me.BarButtonItem6.LargeImageIndex = 12
            Me.BarButtonItem6.Name = "BarButtonItem6"
            ToolTipTitleItem8.Text = "Eliminar"
            ToolTipItem6.LeftIndent = 6
            ToolTipItem6.Text = "Elimina un menu del sistema."
            ToolTipTitleItem9.LeftIndent = 6
            ToolTipTitleItem9.Text = "<b>Atajo:</b> Alt+insert"
            SuperToolTip3.Items.Add(ToolTipTitleItem8)
            SuperToolTip3.Items.Add(ToolTipItem6)
            SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
            SuperToolTip3.Items.Add(ToolTipTitleItem9)
            Me.BarButtonItem6.SuperTip = SuperToolTip3
            '
            'RibbonPageGroup2
            '
            Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem10)
            Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
            Me.RibbonPageGroup2.Text = "Opciones"
            '
            'BarButtonItem10
            '
            Me.BarButtonItem10.Caption = "Preview"
            Me.BarButtonItem10.Id = 15
            Me.BarButtonItem10.LargeImageIndex = 7
            Me.BarButtonItem10.Name = "BarButtonItem10"
            '
            'RibbonPageGroup3
            '
            Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem9)
            Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
            Me.RibbonPageGroup3.Text = "Excel"
            '
            'BarButtonItem9
            '
            Me.BarButtonItem9.Caption = "Excel"
            Me.BarButtonItem9.Id = 14
            Me.BarButtonItem9.LargeImageIndex = 6
            Me.BarButtonItem9.Name = "BarButtonItem9"
            ToolTipTitleItem1.Text = "Excel"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Exporta el documento a formato Excel."
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "<b>Atajo:</b> Alt+insert"
            SuperToolTip4.Items.Add(ToolTipTitleItem1)
            SuperToolTip4.Items.Add(ToolTipItem1)
            SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
            SuperToolTip4.Items.Add(ToolTipTitleItem2)
            Me.BarButtonItem9.SuperTip = SuperToolTip4
            '
            'RibbonPageGroup4
            '
            Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem11)
            Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem12)
            Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem13)
            Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
            Me.RibbonPageGroup4.Text = "Reportes"
            '
            'BarButtonItem11
            '
            Me.BarButtonItem11.Caption = "Print"
            Me.BarButtonItem11.Id = 11
            Me.BarButtonItem11.LargeImageIndex = 1
            Me.BarButtonItem11.Name = "BarButtonItem11"
            '
            'BarButtonItem12
            '
            Me.BarButtonItem12.Caption = "Reporte bajo"
            Me.BarButtonItem12.Id = 12
            Me.BarButtonItem12.LargeImageIndex = 0
            Me.BarButtonItem12.Name = "BarButtonItem12"
            '
            'BarButtonItem13
            '
            Me.BarButtonItem13.Caption = "Mostrar Búsqueda"
            Me.BarButtonItem13.Id = 13
            Me.BarButtonItem13.LargeImageIndex = 2
            Me.BarButtonItem13.Name = "BarButtonItem13"
            '
            'LargeImageCollection
            '
            Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.LargeImageCollection.Images.SetKeyName(0, "ingreso.ico")
            Me.LargeImageCollection.Images.SetKeyName(1, "FT_IM_PRINT.gif")
            Me.LargeImageCollection.Images.SetKeyName(2, "bookmark.gif")
            Me.LargeImageCollection.Images.SetKeyName(3, "GlobalSearch.ico")
            Me.LargeImageCollection.Images.SetKeyName(4, "eBook_Icono.jpg")
            Me.LargeImageCollection.Images.SetKeyName(5, "Look.gif")
            Me.LargeImageCollection.Images.SetKeyName(6, "Info.ico")
            Me.LargeImageCollection.Images.SetKeyName(7, "Print.gif")
            Me.LargeImageCollection.Images.SetKeyName(8, "Print3.gif")
            Me.LargeImageCollection.Images.SetKeyName(9, "Print4.gif")
            Me.LargeImageCollection.Images.SetKeyName(10, "Etiqueta.gif")
            Me.LargeImageCollection.Images.SetKeyName(11, "Picture.gif")
            Me.LargeImageCollection.Images.SetKeyName(12, "Rogar.gif")
            Me.LargeImageCollection.Images.SetKeyName(13, "Nuevo.ico")
            '
            'gcItems
            '
            Me.gcItems.Dock = System.Windows.Forms.DockStyle.Fill
            Me.gcItems.Location = New System.Drawing.Point(0, 0)
            Me.gcItems.MainView = Me.gvItems
            Me.gcItems.MenuManager = Me.RibbonControl
            Me.gcItems.Name = "gcItems"
            Me.gcItems.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rpigImageDefault})
            Me.gcItems.Size = New System.Drawing.Size(782, 417)
            Me.gcItems.TabIndex = 0
            Me.gcItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvItems})
            '
            'gvItems
            '
            Me.gvItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
            Me.gvItems.GridControl = Me.gcItems
            Me.gvItems.GroupPanelText = "Bienvenido al sistema."
            Me.gvItems.Name = "gvItems"
            Me.gvItems.OptionsBehavior.Editable = False
            Me.gvItems.OptionsView.ColumnAutoWidth = False
            Me.gvItems.RowHeight = 70
            '
            'GridColumn1
            '
            Me.GridColumn1.Caption = "cod_menu"
            Me.GridColumn1.FieldName = "cod_menu"
            Me.GridColumn1.Name = "GridColumn1"
            Me.GridColumn1.OptionsColumn.AllowEdit = False
            Me.GridColumn1.OptionsColumn.AllowFocus = False
            Me.GridColumn1.OptionsColumn.ReadOnly = True
            Me.GridColumn1.Visible = True
            Me.GridColumn1.VisibleIndex = 0
            Me.GridColumn1.Width = 60
            '
            'GridColumn2
            '
            Me.GridColumn2.Caption = "cod_libro"
            Me.GridColumn2.FieldName = "cod_libro"
            Me.GridColumn2.Name = "GridColumn2"
            Me.GridColumn2.OptionsColumn.AllowEdit = False
            Me.GridColumn2.OptionsColumn.AllowFocus = False
            Me.GridColumn2.OptionsColumn.ReadOnly = True
            Me.GridColumn2.Visible = True
            Me.GridColumn2.VisibleIndex = 1
            Me.GridColumn2.Width = 70
            '
            'GridColumn4
            '
            Me.GridColumn4.Caption = "clave"
            Me.GridColumn4.FieldName = "clave"
            Me.GridColumn4.Name = "GridColumn4"
            Me.GridColumn4.OptionsColumn.AllowEdit = False
            Me.GridColumn4.OptionsColumn.AllowFocus = False
            Me.GridColumn4.OptionsColumn.ReadOnly = True
            Me.GridColumn4.Visible = True
            Me.GridColumn4.VisibleIndex = 2
            Me.GridColumn4.Width = 154
            '
            'GridColumn5
            '
            Me.GridColumn5.Caption = "titulo"
            Me.GridColumn5.FieldName = "titulo"
            Me.GridColumn5.Name = "GridColumn5"
            Me.GridColumn5.OptionsColumn.AllowEdit = False
            Me.GridColumn5.OptionsColumn.AllowFocus = False
            Me.GridColumn5.OptionsColumn.ReadOnly = True
            Me.GridColumn5.Visible = True
            Me.GridColumn5.VisibleIndex = 3
            Me.GridColumn5.Width = 399
            '
            'GridColumn6
            '
            Me.GridColumn6.Caption = "Imagen"
            Me.GridColumn6.ColumnEdit = Me.rpigImageDefault
            Me.GridColumn6.FieldName = "Image"
            Me.GridColumn6.Name = "GridColumn6"
            Me.GridColumn6.OptionsColumn.AllowEdit = False
            Me.GridColumn6.OptionsColumn.AllowFocus = False
            Me.GridColumn6.OptionsColumn.ReadOnly = True
            Me.GridColumn6.Visible = True
            Me.GridColumn6.VisibleIndex = 4
            Me.GridColumn6.Width = 81
            '
            'rpigImageDefault
            '
            Me.rpigImageDefault.Name = "rpigImageDefault"
            Me.rpigImageDefault.PictureAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.rpigImageDefault.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
            Me.rpigImageDefault.ReadOnly = True
            Me.rpigImageDefault.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
            '
            'xEBD350010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.Name = "xEBD350010"
            Me.Text = "eBook Menu"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.gcItems, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.rpigImageDefault, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents gcItems As DevExpress.XtraGrid.GridControl
        Friend WithEvents gvItems As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents rpigImageDefault As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    End Class
End Namespace
