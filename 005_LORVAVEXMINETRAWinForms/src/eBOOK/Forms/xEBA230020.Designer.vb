Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBA230020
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBA230020))
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.txtTituloBuscar = New DevExpress.XtraEditors.TextEdit()
        Me.btnBuscar = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTituloBuscar = New System.Windows.Forms.Label()
        Me.pnlBotones = New System.Windows.Forms.Panel()
        Me.btnAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.grdControl = New DevExpress.XtraGrid.GridControl()
        Me.grdView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dsFields = New System.Data.DataSet()
        Me.tblFields = New System.Data.DataTable()
        Me.colCampo = New System.Data.DataColumn()
        Me.colTitulo = New System.Data.DataColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        CType(Me.txtTituloBuscar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotones.SuspendLayout()
        CType(Me.grdControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(780, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.grdControl)
        Me.ClientPanel.Controls.Add(Me.pnlBotones)
        Me.ClientPanel.Controls.Add(Me.pnlFiltros)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "preview_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "about_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "find_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "close_16x16.png")
        '
        'pnlFiltros
        '
        Me.pnlFiltros.Controls.Add(Me.txtTituloBuscar)
        Me.pnlFiltros.Controls.Add(Me.btnBuscar)
        Me.pnlFiltros.Controls.Add(Me.lblTituloBuscar)
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Location = New System.Drawing.Point(0, 0)
        Me.pnlFiltros.Name = "pnlFiltros"
        Me.pnlFiltros.Size = New System.Drawing.Size(780, 48)
        Me.pnlFiltros.TabIndex = 1
        '
        'txtTituloBuscar
        '
        Me.txtTituloBuscar.Location = New System.Drawing.Point(125, 12)
        Me.txtTituloBuscar.MenuManager = Me.RibbonControl
        Me.txtTituloBuscar.Name = "txtTituloBuscar"
        Me.txtTituloBuscar.Size = New System.Drawing.Size(206, 20)
        Me.txtTituloBuscar.TabIndex = 4
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnBuscar.Appearance.Options.UseFont = True
        Me.btnBuscar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.FIND
        Me.btnBuscar.Location = New System.Drawing.Point(659, 6)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(109, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        '
        'lblTituloBuscar
        '
        Me.lblTituloBuscar.AutoSize = True
        Me.lblTituloBuscar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloBuscar.Location = New System.Drawing.Point(12, 15)
        Me.lblTituloBuscar.Name = "lblTituloBuscar"
        Me.lblTituloBuscar.Size = New System.Drawing.Size(107, 14)
        Me.lblTituloBuscar.TabIndex = 0
        Me.lblTituloBuscar.Text = "Buscar aquellos que contengan:"
        '
        'pnlBotones
        '
        Me.pnlBotones.Controls.Add(Me.btnAccept)
        Me.pnlBotones.Controls.Add(Me.btnCancel)
        Me.pnlBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBotones.Location = New System.Drawing.Point(0, 462)
        Me.pnlBotones.Name = "pnlBotones"
        Me.pnlBotones.Size = New System.Drawing.Size(780, 37)
        Me.pnlBotones.TabIndex = 3
        '
        'btnAccept
        '
        Me.btnAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAccept.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAccept.Appearance.Options.UseFont = True
        Me.btnAccept.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources._Down
        Me.btnAccept.Location = New System.Drawing.Point(574, 7)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(94, 24)
        Me.btnAccept.TabIndex = 5
        Me.btnAccept.Text = "Aceptar"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancel.Appearance.Options.UseFont = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources._End
        Me.btnCancel.Location = New System.Drawing.Point(674, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancelar"
        '
        'grdControl
        '
        Me.grdControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdControl.Location = New System.Drawing.Point(0, 48)
        Me.grdControl.MainView = Me.grdView
        Me.grdControl.MenuManager = Me.RibbonControl
        Me.grdControl.Name = "grdControl"
        Me.grdControl.Size = New System.Drawing.Size(780, 414)
        Me.grdControl.TabIndex = 4
        Me.grdControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdView, Me.gridView2})
        '
        'grdView
        '
        Me.grdView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grdView.GridControl = Me.grdControl
        Me.grdView.GroupPanelText = "Documentos"
        Me.grdView.Name = "grdView"
        Me.grdView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdView.OptionsBehavior.Editable = False
        Me.grdView.OptionsBehavior.ReadOnly = True
        Me.grdView.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'gridView2
        '
        Me.gridView2.GridControl = Me.grdControl
        Me.gridView2.Name = "gridView2"
        '
        'dsFields
        '
        Me.dsFields.DataSetName = "datos"
        Me.dsFields.Tables.AddRange(New System.Data.DataTable() {Me.tblFields})
        '
        'tblFields
        '
        Me.tblFields.Columns.AddRange(New System.Data.DataColumn() {Me.colCampo, Me.colTitulo})
        Me.tblFields.TableName = "datos"
        '
        'colCampo
        '
        Me.colCampo.ColumnName = "campo"
        '
        'colTitulo
        '
        Me.colTitulo.ColumnName = "titulo"
        '
        'xEBA230020
        '
        Me.AcceptButton = Me.btnAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.KeyPreview = True
        Me.Name = "xEBA230020"
        Me.Text = "Búsqueda ínvice"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.pnlFiltros.PerformLayout()
        CType(Me.txtTituloBuscar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotones.ResumeLayout(False)
        CType(Me.grdControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFiltros As Panel
    Friend WithEvents lblTituloBuscar As Label
    Friend WithEvents pnlBotones As Panel
    Friend WithEvents btnBuscar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTituloBuscar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grdControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents dsFields As DataSet
    Friend WithEvents tblFields As DataTable
    Friend WithEvents colCampo As DataColumn
    Friend WithEvents colTitulo As DataColumn
End Class
End Namespace
