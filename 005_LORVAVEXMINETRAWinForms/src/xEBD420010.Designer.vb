<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD420010
    Inherits eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnSeleccionar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents GridControl_DifusionConfiguracion As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_DifusionConfiguracion As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn

#Region " Windows Form Designer generated code "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD420010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnSeleccionar = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridControl_DifusionConfiguracion = New DevExpress.XtraGrid.GridControl()
        Me.GridView_DifusionConfiguracion = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_DifusionConfiguracion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_DifusionConfiguracion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSeleccionar})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(353, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl_DifusionConfiguracion)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(353, 265)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "new_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "print_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "delete_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "refresh_24x24.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Ok_24x24.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Selección"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSeleccionar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Procesos"
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Caption = "Seleccionar"
        Me.btnSeleccionar.Id = 9
        Me.btnSeleccionar.ImageOptions.ImageIndex = 5
        Me.btnSeleccionar.ImageOptions.LargeImageIndex = 4
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Add_New_and_Inherited_Contract_32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "Search_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "Change_Settings_32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "refresh_24x24.png")
        Me.ImageCollection1.Images.SetKeyName(4, "Ok_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Arrow_Down_32.png")
        Me.ImageCollection1.Images.SetKeyName(6, "Clean_32.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Synchronize_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(8, "Dat_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(9, "radiogroupbox.png")
        Me.ImageCollection1.Images.SetKeyName(10, "chartarea.png")
        Me.ImageCollection1.Images.SetKeyName(11, "piechart.png")
        Me.ImageCollection1.Images.SetKeyName(12, "btnPiePropertiesDroDown_Small.png")
        Me.ImageCollection1.Images.SetKeyName(13, "Ok_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(14, "dataadapter.png")
        Me.ImageCollection1.Images.SetKeyName(15, "sqlcommand.png")
        Me.ImageCollection1.Images.SetKeyName(16, "gridcontrol.png")
        Me.ImageCollection1.Images.SetKeyName(17, "Refresh_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(18, "Change_Settings_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(19, "Refresh_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(20, "pivotgrid.png")
        Me.ImageCollection1.Images.SetKeyName(21, "recordsource.png")
        Me.ImageCollection1.Images.SetKeyName(22, "eBookFilterWaterMark.png")
        Me.ImageCollection1.Images.SetKeyName(23, "eBookGroupWaterMark.png")
        Me.ImageCollection1.Images.SetKeyName(24, "eBookSortWaterMark.png")
        Me.ImageCollection1.Images.SetKeyName(25, "Refresh_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(26, "Change_Settings_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(27, "Refresh_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(28, "processVisor.png")
        Me.ImageCollection1.Images.SetKeyName(29, "leftside_32x32.png")
        '
        'GridControl_DifusionConfiguracion
        '
        Me.GridControl_DifusionConfiguracion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridControl_DifusionConfiguracion.Location = New System.Drawing.Point(3, 37)
        Me.GridControl_DifusionConfiguracion.MainView = Me.GridView_DifusionConfiguracion
        Me.GridControl_DifusionConfiguracion.MenuManager = Me.RibbonControl
        Me.GridControl_DifusionConfiguracion.Name = "GridControl_DifusionConfiguracion"
        Me.GridControl_DifusionConfiguracion.Size = New System.Drawing.Size(347, 225)
        Me.GridControl_DifusionConfiguracion.TabIndex = 0
        Me.GridControl_DifusionConfiguracion.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_DifusionConfiguracion})
        '
        'GridView_DifusionConfiguracion
        '
        Me.GridView_DifusionConfiguracion.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13})
        Me.GridView_DifusionConfiguracion.GridControl = Me.GridControl_DifusionConfiguracion
        Me.GridView_DifusionConfiguracion.Name = "GridView_DifusionConfiguracion"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Grupo"
        Me.GridColumn1.FieldName = "NomGrupo"
        Me.GridColumn1.Name = "GridColumn2"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Usuario"
        Me.GridColumn10.FieldName = "NomUsuarioDE"
        Me.GridColumn10.Name = "GridColumn11"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Tipo de Firma"
        Me.GridColumn11.FieldName = "DesTipoFirma"
        Me.GridColumn11.Name = "GridColumn12"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Clave"
        Me.GridColumn12.FieldName = "CveTipoFirma"
        Me.GridColumn12.Name = "GridColumn13"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Configuracion"
        Me.GridColumn13.FieldName = "Configuracion"
        Me.GridColumn13.Name = "GridColumn14"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        '
        'xEBD420010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 426)
        Me.MaximizeBox = False
        Me.Name = "xEBD420010"
        Me.Text = "xEBD420010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_DifusionConfiguracion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_DifusionConfiguracion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
