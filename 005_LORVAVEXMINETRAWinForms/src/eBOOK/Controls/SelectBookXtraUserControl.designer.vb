Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectBookXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectBookXtraUserControl))
        Me.BooksGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BooksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gco_CODIGO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gco_TITULO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gco_DESCRIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gco_TYPE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.TypeImageList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BooksGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BooksGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TypeImageList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BooksGridControl
        '
        Me.BooksGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BooksGridControl.Location = New System.Drawing.Point(0, 0)
        Me.BooksGridControl.MainView = Me.BooksGridView
        Me.BooksGridControl.Name = "BooksGridControl"
        Me.BooksGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageComboBox1})
        Me.BooksGridControl.Size = New System.Drawing.Size(292, 324)
        Me.BooksGridControl.TabIndex = 0
        Me.BooksGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BooksGridView})
        '
        'BooksGridView
        '
        Me.BooksGridView.Appearance.GroupButton.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BooksGridView.Appearance.GroupButton.Options.UseFont = True
        Me.BooksGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gco_CODIGO, Me.gco_TITULO, Me.gco_DESCRIP, Me.gco_TYPE, Me.GridColumn1})
        Me.BooksGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BooksGridView.GridControl = Me.BooksGridControl
        Me.BooksGridView.GroupCount = 1
        Me.BooksGridView.GroupPanelText = "Selecciones un libro y da clicl con el boton derecho para generar el indice."
        Me.BooksGridView.Name = "BooksGridView"
        Me.BooksGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BooksGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BooksGridView.OptionsBehavior.Editable = False
        Me.BooksGridView.OptionsBehavior.[ReadOnly] = True
        Me.BooksGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.BooksGridView.OptionsView.RowAutoHeight = True
        Me.BooksGridView.OptionsView.ShowGroupPanel = False
        Me.BooksGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gco_TYPE, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gco_TITULO, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gco_CODIGO
        '
        Me.gco_CODIGO.Caption = "Codigo"
        Me.gco_CODIGO.FieldName = "it"
        Me.gco_CODIGO.Name = "gco_CODIGO"
        Me.gco_CODIGO.Visible = True
        Me.gco_CODIGO.VisibleIndex = 0
        '
        'gco_TITULO
        '
        Me.gco_TITULO.Caption = "Host"
        Me.gco_TITULO.FieldName = "TitleOfSummary"
        Me.gco_TITULO.Name = "gco_TITULO"
        Me.gco_TITULO.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "TitleOfSummary", "{0}")})
        Me.gco_TITULO.Visible = True
        Me.gco_TITULO.VisibleIndex = 1
        '
        'gco_DESCRIP
        '
        Me.gco_DESCRIP.Caption = "Nombre"
        Me.gco_DESCRIP.FieldName = "ilk"
        Me.gco_DESCRIP.Name = "gco_DESCRIP"
        Me.gco_DESCRIP.Visible = True
        Me.gco_DESCRIP.VisibleIndex = 2
        '
        'gco_TYPE
        '
        Me.gco_TYPE.Caption = "Tipo"
        Me.gco_TYPE.ColumnEdit = Me.RepositoryItemImageComboBox1
        Me.gco_TYPE.FieldName = "Type"
        Me.gco_TYPE.Name = "gco_TYPE"
        Me.gco_TYPE.Visible = True
        Me.gco_TYPE.VisibleIndex = 3
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        Me.RepositoryItemImageComboBox1.SmallImages = Me.TypeImageList
        '
        'TypeImageList
        '
        Me.TypeImageList.ImageStream = CType(resources.GetObject("TypeImageList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.TypeImageList.Images.SetKeyName(0, "PROVEEDOR")
        Me.TypeImageList.Images.SetKeyName(1, "FOLDER")
        Me.TypeImageList.Images.SetKeyName(2, "PRODUCTO")
        Me.TypeImageList.Images.SetKeyName(3, "SUPER_CLASE")
        Me.TypeImageList.Images.SetKeyName(4, "Novedades")
        Me.TypeImageList.Images.SetKeyName(5, "BANCO")
        Me.TypeImageList.Images.SetKeyName(6, "CONDICIONES")
        Me.TypeImageList.Images.SetKeyName(7, "CONTRATO")
        Me.TypeImageList.Images.SetKeyName(8, "CONSORCIOS")
        Me.TypeImageList.Images.SetKeyName(9, "CIUDAD")
        Me.TypeImageList.Images.SetKeyName(10, "CONTACTO")
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Empresa"
        Me.GridColumn1.FieldName = "Classification"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'SelectBookXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BooksGridControl)
        Me.Name = "SelectBookXtraUserControl"
        Me.Size = New System.Drawing.Size(292, 324)
        CType(Me.BooksGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BooksGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TypeImageList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents BooksGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gco_CODIGO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gco_TITULO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gco_DESCRIP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TypeImageList As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents gco_TYPE As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents BooksGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
