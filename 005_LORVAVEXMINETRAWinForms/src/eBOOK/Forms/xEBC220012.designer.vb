Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC220012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC220012))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnAceptar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.layoutGeneral = New DevExpress.XtraLayout.LayoutControl()
        Me.txtformula = New DevExpress.XtraEditors.TextEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.layoutGeneralGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GridLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtformulaLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnCancelarGirdcolumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.layoutGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutGeneral.SuspendLayout()
        CType(Me.txtformula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGeneralGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtformulaLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(490, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.layoutGeneral)
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(490, 365)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Check_24.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Change_16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "ArrowRight_16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Check_16.ico")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnAceptar)
        Me.PanelControl1.Controls.Add(Me.btnCancelar)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 330)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(490, 35)
        Me.PanelControl1.TabIndex = 0
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.MinetraResources.bd24_Check
        Me.btnAceptar.Location = New System.Drawing.Point(329, 6)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.MinetraResources.bd24_Remove
        Me.btnCancelar.Location = New System.Drawing.Point(410, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        '
        'layoutGeneral
        '
        Me.layoutGeneral.Controls.Add(Me.txtformula)
        Me.layoutGeneral.Controls.Add(Me.GridControl1)
        Me.layoutGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutGeneral.Location = New System.Drawing.Point(0, 0)
        Me.layoutGeneral.Name = "layoutGeneral"
        Me.layoutGeneral.OptionsView.UseDefaultDragAndDropRendering = False
        Me.layoutGeneral.Root = Me.layoutGeneralGroup
        Me.layoutGeneral.Size = New System.Drawing.Size(490, 330)
        Me.layoutGeneral.TabIndex = 1
        Me.layoutGeneral.Text = "LayoutControl1"
        '
        'txtformula
        '
        Me.txtformula.Location = New System.Drawing.Point(57, 298)
        Me.txtformula.MenuManager = Me.RibbonControl
        Me.txtformula.Name = "txtformula"
        Me.txtformula.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtformula.Properties.MaxLength = 100
        Me.txtformula.Size = New System.Drawing.Size(421, 20)
        Me.txtformula.StyleController = Me.layoutGeneral
        Me.txtformula.TabIndex = 5
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(12, 12)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(466, 282)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.ViewCaption.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.btnCancelarGirdcolumn, Me.GridColumn4})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.[ReadOnly] = True
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowSort = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowViewCaption = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Letra"
        Me.GridColumn1.FieldName = "Letra"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Descripcion"
        Me.GridColumn2.FieldName = "Descripcion"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'layoutGeneralGroup
        '
        Me.layoutGeneralGroup.CustomizationFormText = "Root"
        Me.layoutGeneralGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layoutGeneralGroup.GroupBordersVisible = False
        Me.layoutGeneralGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GridLayoutControlItem, Me.txtformulaLayout})
        Me.layoutGeneralGroup.Location = New System.Drawing.Point(0, 0)
        Me.layoutGeneralGroup.Name = "Root"
        Me.layoutGeneralGroup.Size = New System.Drawing.Size(490, 330)
        Me.layoutGeneralGroup.Text = "Root"
        Me.layoutGeneralGroup.TextVisible = False
        '
        'GridLayoutControlItem
        '
        Me.GridLayoutControlItem.Control = Me.GridControl1
        Me.GridLayoutControlItem.CustomizationFormText = "GridLayoutControlItem"
        Me.GridLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.GridLayoutControlItem.Name = "GridLayoutControlItem"
        Me.GridLayoutControlItem.Size = New System.Drawing.Size(470, 286)
        Me.GridLayoutControlItem.Text = "GridLayoutControlItem"
        Me.GridLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.GridLayoutControlItem.TextToControlDistance = 0
        Me.GridLayoutControlItem.TextVisible = False
        '
        'txtformulaLayout
        '
        Me.txtformulaLayout.Control = Me.txtformula
        Me.txtformulaLayout.CustomizationFormText = "Formula:"
        Me.txtformulaLayout.Location = New System.Drawing.Point(0, 286)
        Me.txtformulaLayout.Name = "txtformulaLayout"
        Me.txtformulaLayout.Size = New System.Drawing.Size(470, 24)
        Me.txtformulaLayout.Text = "Formula:"
        Me.txtformulaLayout.TextSize = New System.Drawing.Size(42, 13)
        '
        'btnCancelarGirdcolumn
        '
        Me.btnCancelarGirdcolumn.Caption = "Nombre"
        Me.btnCancelarGirdcolumn.FieldName = "Nombre"
        Me.btnCancelarGirdcolumn.Name = "btnCancelarGirdcolumn"
        Me.btnCancelarGirdcolumn.OptionsColumn.AllowEdit = False
        Me.btnCancelarGirdcolumn.OptionsColumn.AllowFocus = False
        Me.btnCancelarGirdcolumn.OptionsColumn.[ReadOnly] = True
        Me.btnCancelarGirdcolumn.Visible = True
        Me.btnCancelarGirdcolumn.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Tipo de Campo"
        Me.GridColumn4.FieldName = "Tipo de Campo"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.[ReadOnly] = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'xEBC220012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(490, 445)
        Me.Name = "xEBC220012"
        Me.Text = "Letras de consulta"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.layoutGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutGeneral.ResumeLayout(False)
        CType(Me.txtformula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutGeneralGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtformulaLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnAceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutGeneral As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents layoutGeneralGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtformula As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtformulaLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCancelarGirdcolumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
