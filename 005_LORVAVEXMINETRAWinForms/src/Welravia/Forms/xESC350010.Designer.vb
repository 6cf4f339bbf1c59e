Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC350010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC350010))
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GridControlSources = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.gCatProyecto = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rtPROYECTO_CODIGO = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rtPROYECTO_DESCRIPCION = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rtPROYECTO_OBSERVACION = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.smallIcons = New DevExpress.Utils.ImageCollection(Me.components)
        Me.largeIcons = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonCancelar = New DevExpress.XtraBars.BarButtonItem()
        Me.gCatTecnicos = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rtESTUDIO_NUMERO = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rtESTUDIO_PLANO = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.smallIcons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.largeIcons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonCancelar})
        Me.RibbonControl.LargeImages = Me.smallIcons
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Controls.Add(Me.GridControlSources)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "block_decor.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "cd.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "cd_rom.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "cancel.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 220)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(782, 198)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 198)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'GridControlSources
        '
        Me.GridControlSources.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridControlSources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlSources.Location = New System.Drawing.Point(0, 0)
        Me.GridControlSources.Name = "GridControlSources"
        Me.GridControlSources.Padding = New System.Windows.Forms.Padding(5)
        Me.GridControlSources.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.GridControlSources.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.gCatProyecto, Me.gCatTecnicos})
        Me.GridControlSources.Size = New System.Drawing.Size(782, 418)
        Me.GridControlSources.TabIndex = 5
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'gCatProyecto
        '
        Me.gCatProyecto.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rtPROYECTO_CODIGO, Me.rtPROYECTO_DESCRIPCION, Me.rtPROYECTO_OBSERVACION})
        Me.gCatProyecto.Name = "gCatProyecto"
        Me.gCatProyecto.Properties.Caption = "PROYECTO"
        '
        'rtPROYECTO_CODIGO
        '
        Me.rtPROYECTO_CODIGO.Name = "rtPROYECTO_CODIGO"
        Me.rtPROYECTO_CODIGO.Properties.AllowEdit = False
        Me.rtPROYECTO_CODIGO.Properties.Caption = "Codigo"
        Me.rtPROYECTO_CODIGO.Properties.FieldName = "Codigo"
        '
        'rtPROYECTO_DESCRIPCION
        '
        Me.rtPROYECTO_DESCRIPCION.Name = "rtPROYECTO_DESCRIPCION"
        Me.rtPROYECTO_DESCRIPCION.Properties.AllowEdit = False
        Me.rtPROYECTO_DESCRIPCION.Properties.Caption = "Descripcion"
        Me.rtPROYECTO_DESCRIPCION.Properties.FieldName = "Descripcion"
        Me.rtPROYECTO_DESCRIPCION.Properties.Format.FormatString = "g"
        Me.rtPROYECTO_DESCRIPCION.Properties.Format.FormatType = DevExpress.Utils.FormatType.DateTime
        '
        'rtPROYECTO_OBSERVACION
        '
        Me.rtPROYECTO_OBSERVACION.Name = "rtPROYECTO_OBSERVACION"
        Me.rtPROYECTO_OBSERVACION.Properties.AllowEdit = False
        Me.rtPROYECTO_OBSERVACION.Properties.Caption = "Observación"
        Me.rtPROYECTO_OBSERVACION.Properties.FieldName = "Observacion"
        Me.rtPROYECTO_OBSERVACION.Properties.ReadOnly = False
        Me.rtPROYECTO_OBSERVACION.Properties.RowEdit = Me.RepositoryItemMemoEdit1
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "disable.png")
        '
        'smallIcons
        '
        Me.smallIcons.ImageSize = New System.Drawing.Size(32, 32)
        Me.smallIcons.ImageStream = CType(resources.GetObject("smallIcons.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.smallIcons.Images.SetKeyName(0, "signature.png")
        Me.smallIcons.Images.SetKeyName(1, "fiscalization.png")
        Me.smallIcons.Images.SetKeyName(2, "signature-delete.png")
        Me.smallIcons.Images.SetKeyName(3, "ok.png")
        Me.smallIcons.Images.SetKeyName(4, "information.png")
        Me.smallIcons.Images.SetKeyName(5, "error.png")
        Me.smallIcons.Images.SetKeyName(6, "disable.png")
        Me.smallIcons.Images.SetKeyName(7, "help.png")
        Me.smallIcons.Images.SetKeyName(8, "cancel3.png")
        Me.smallIcons.Images.SetKeyName(9, "Ok1.png")
        Me.smallIcons.Images.SetKeyName(10, "down.png")
        Me.smallIcons.Images.SetKeyName(11, "idear.png")
        '
        'largeIcons
        '
        Me.largeIcons.ImageStream = CType(resources.GetObject("largeIcons.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.largeIcons.Images.SetKeyName(0, "cancel.png")
        Me.largeIcons.Images.SetKeyName(1, "cancel3.png")
        Me.largeIcons.Images.SetKeyName(2, "error.png")
        Me.largeIcons.Images.SetKeyName(3, "save.png")
        Me.largeIcons.Images.SetKeyName(4, "help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "OPCIONES"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.RibbonCancelar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "OPCIONES"
        '
        'RibbonCancelar
        '
        Me.RibbonCancelar.Caption = "Cancelar"
        Me.RibbonCancelar.Description = "Cancelar acción de creación de nuevo Proyecto"
        Me.RibbonCancelar.Id = 8
        Me.RibbonCancelar.ImageOptions.LargeImageIndex = 3
        Me.RibbonCancelar.Name = "RibbonCancelar"
        ToolTipTitleItem4.Text = "Cancelar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Cancelar acción de impresión de estudios"
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "Presione esta tecla para cerrar la ventana de creación de Proyecto"
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        Me.RibbonCancelar.SuperTip = SuperToolTip1
        '
        'gCatTecnicos
        '
        Me.gCatTecnicos.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rtESTUDIO_NUMERO, Me.rtESTUDIO_PLANO})
        Me.gCatTecnicos.Name = "gCatTecnicos"
        Me.gCatTecnicos.Properties.Caption = "ESTUDIOS"
        '
        'rtESTUDIO_NUMERO
        '
        Me.rtESTUDIO_NUMERO.Name = "rtESTUDIO_NUMERO"
        Me.rtESTUDIO_NUMERO.Properties.AllowEdit = False
        Me.rtESTUDIO_NUMERO.Properties.Caption = "Numero"
        Me.rtESTUDIO_NUMERO.Properties.FieldName = "Numero"
        '
        'rtESTUDIO_PLANO
        '
        Me.rtESTUDIO_PLANO.Name = "rtESTUDIO_PLANO"
        Me.rtESTUDIO_PLANO.Properties.AllowEdit = False
        Me.rtESTUDIO_PLANO.Properties.Caption = "Plano"
        Me.rtESTUDIO_PLANO.Properties.FieldName = "Plano"
        '
        'xESC350010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.KeyPreview = True
        Me.Name = "xESC350010"
        Me.Text = "Creación de Proyecto de Electrificación"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.smallIcons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.largeIcons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents smallIcons As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonCancelar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GridControlSources As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents rtPROYECTO_CODIGO As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents gCatProyecto As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents rtPROYECTO_DESCRIPCION As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rtPROYECTO_OBSERVACION As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents gCatTecnicos As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rtESTUDIO_NUMERO As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rtESTUDIO_PLANO As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents largeIcons As DevExpress.Utils.ImageCollection
End Class
End Namespace
