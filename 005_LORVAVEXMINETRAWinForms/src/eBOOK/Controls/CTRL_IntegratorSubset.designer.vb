Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_IntegratorSubset
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridControl_Datos = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Datos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NomSubset = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Descrip = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControl_Datos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Datos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl_Datos
        '
        Me.GridControl_Datos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Datos.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Datos.MainView = Me.GridView_Datos
        Me.GridControl_Datos.Name = "GridControl_Datos"
        Me.GridControl_Datos.Size = New System.Drawing.Size(537, 344)
        Me.GridControl_Datos.TabIndex = 0
        Me.GridControl_Datos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Datos})
        '
        'GridView_Datos
        '
        Me.GridView_Datos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NomSubset, Me.GridColumn_Descrip})
        Me.GridView_Datos.GridControl = Me.GridControl_Datos
        Me.GridView_Datos.Name = "GridView_Datos"
        Me.GridView_Datos.OptionsBehavior.Editable = False
        Me.GridView_Datos.OptionsBehavior.ReadOnly = True
        Me.GridView_Datos.OptionsFind.AlwaysVisible = True
        '
        'NomSubset
        '
        Me.NomSubset.Caption = "Nombre del Subset"
        Me.NomSubset.FieldName = "Nombre"
        Me.NomSubset.Name = "NomSubset"
        Me.NomSubset.Visible = True
        Me.NomSubset.VisibleIndex = 0
        Me.NomSubset.Width = 434
        '
        'GridColumn_Descrip
        '
        Me.GridColumn_Descrip.Caption = "Descripcion"
        Me.GridColumn_Descrip.FieldName = "Descripcion"
        Me.GridColumn_Descrip.Name = "GridColumn_Descrip"
        Me.GridColumn_Descrip.Visible = True
        Me.GridColumn_Descrip.VisibleIndex = 1
        Me.GridColumn_Descrip.Width = 1188
        '
        'CTRL_IntegratorSubset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl_Datos)
        Me.Name = "CTRL_IntegratorSubset"
        Me.Size = New System.Drawing.Size(537, 344)
        CType(Me.GridControl_Datos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Datos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControl_Datos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_Datos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NomSubset As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_Descrip As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
