Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBA200022
    Inherits eBookGeneralRibbonForm

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBA200022))
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.txtSearch = New DevExpress.XtraEditors.TextEdit
        Me.jpSearch = New DevExpress.XtraEditors.SimpleButton
        Me.lblSearchPanel = New System.Windows.Forms.Label
        Me.PnlControles = New System.Windows.Forms.Panel
        Me.jbnSearch = New DevExpress.XtraEditors.SimpleButton
        Me.BtnOk = New DevExpress.XtraEditors.SimpleButton
        Me.dgGrid = New DevExpress.XtraGrid.GridControl
        Me.dvView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.dsFields = New System.Data.DataSet
        Me.dtFieldsDv = New System.Data.DataTable
        Me.COL_FIELD = New System.Data.DataColumn
        Me.COL_CUSTOM = New System.Data.DataColumn
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        CType(Me.txtSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlControles.SuspendLayout()
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFieldsDv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(780, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.dgGrid)
        Me.ClientPanel.Controls.Add(Me.PnlControles)
        Me.ClientPanel.Controls.Add(Me.pnlSearch)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "1293736752_find.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "ok.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "cancelar.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "1293736899_remove.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.jpSearch)
        Me.pnlSearch.Controls.Add(Me.lblSearchPanel)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(780, 48)
        Me.pnlSearch.TabIndex = 1
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(125, 12)
        Me.txtSearch.MenuManager = Me.RibbonControl
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(206, 20)
        Me.txtSearch.TabIndex = 4
        '
        'jpSearch
        '
        Me.jpSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.jpSearch.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.jpSearch.Appearance.Options.UseFont = True
        Me.jpSearch.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources._1293736752_find
        Me.jpSearch.Location = New System.Drawing.Point(659, 6)
        Me.jpSearch.Name = "jpSearch"
        Me.jpSearch.Size = New System.Drawing.Size(109, 26)
        Me.jpSearch.TabIndex = 3
        Me.jpSearch.Text = "Buscar"
        '
        'lblSearchPanel
        '
        Me.lblSearchPanel.AutoSize = True
        Me.lblSearchPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchPanel.Location = New System.Drawing.Point(12, 15)
        Me.lblSearchPanel.Name = "lblSearchPanel"
        Me.lblSearchPanel.Size = New System.Drawing.Size(107, 14)
        Me.lblSearchPanel.TabIndex = 0
        Me.lblSearchPanel.Text = "Busqueda Rápida"
        '
        'PnlControles
        '
        Me.PnlControles.Controls.Add(Me.jbnSearch)
        Me.PnlControles.Controls.Add(Me.BtnOk)
        Me.PnlControles.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlControles.Location = New System.Drawing.Point(0, 462)
        Me.PnlControles.Name = "PnlControles"
        Me.PnlControles.Size = New System.Drawing.Size(780, 37)
        Me.PnlControles.TabIndex = 3
        '
        'jbnSearch
        '
        Me.jbnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.jbnSearch.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.jbnSearch.Appearance.Options.UseFont = True
        Me.jbnSearch.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources._1293736899_remove
        Me.jbnSearch.Location = New System.Drawing.Point(574, 7)
        Me.jbnSearch.Name = "jbnSearch"
        Me.jbnSearch.Size = New System.Drawing.Size(94, 24)
        Me.jbnSearch.TabIndex = 5
        Me.jbnSearch.Text = "Reiniciar"
        '
        'BtnOk
        '
        Me.BtnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOk.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.BtnOk.Appearance.Options.UseFont = True
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnOk.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cancelar
        Me.BtnOk.Location = New System.Drawing.Point(674, 7)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(94, 24)
        Me.BtnOk.TabIndex = 4
        Me.BtnOk.Text = "Cancelar"
        '
        'dgGrid
        '
        Me.dgGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgGrid.Location = New System.Drawing.Point(0, 48)
        Me.dgGrid.MainView = Me.dvView
        Me.dgGrid.MenuManager = Me.RibbonControl
        Me.dgGrid.Name = "dgGrid"
        Me.dgGrid.Size = New System.Drawing.Size(780, 414)
        Me.dgGrid.TabIndex = 4
        Me.dgGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dvView, Me.gridView1})
        '
        'dvView
        '
        Me.dvView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.dvView.GridControl = Me.dgGrid
        Me.dvView.GroupPanelText = "Seleccione el campo por el cuál deseé buscar en el encabezado de la columna:"
        Me.dvView.Name = "dvView"
        Me.dvView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.dvView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.dvView.OptionsBehavior.Editable = False
        Me.dvView.OptionsBehavior.ReadOnly = True
        Me.dvView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dvView.OptionsView.RowAutoHeight = True
        '
        'gridView1
        '
        Me.gridView1.GridControl = Me.dgGrid
        Me.gridView1.Name = "gridView1"
        '
        'dsFields
        '
        Me.dsFields.DataSetName = "Fields"
        Me.dsFields.Tables.AddRange(New System.Data.DataTable() {Me.dtFieldsDv})
        '
        'dtFieldsDv
        '
        Me.dtFieldsDv.Columns.AddRange(New System.Data.DataColumn() {Me.COL_FIELD, Me.COL_CUSTOM})
        Me.dtFieldsDv.TableName = "Fields"
        '
        'COL_FIELD
        '
        Me.COL_FIELD.ColumnName = "CODIGOCAMPO"
        '
        'COL_CUSTOM
        '
        Me.COL_CUSTOM.ColumnName = "TITULO"
        '
        'xEBA200022
        '
        Me.AcceptButton = Me.jbnSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.BtnOk
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.KeyPreview = True
        Me.Name = "xEBA200022"
        Me.Text = "Busqueda de documento"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        CType(Me.txtSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlControles.ResumeLayout(False)
        CType(Me.dgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFieldsDv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblSearchPanel As System.Windows.Forms.Label
    Friend WithEvents PnlControles As System.Windows.Forms.Panel
    Friend WithEvents jbnSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents jpSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtSearch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dgGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents dvView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents dsFields As System.Data.DataSet
    Friend WithEvents dtFieldsDv As System.Data.DataTable
    Friend WithEvents COL_FIELD As System.Data.DataColumn
    Friend WithEvents COL_CUSTOM As System.Data.DataColumn


#End Region

End Class
End Namespace
