Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_ACTIVIDAD
    Inherits System.Windows.Forms.UserControl

    'UserControl1 reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbColorDuracion = New System.Windows.Forms.Label
        Me.lbDescripcion = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItemPegar = New System.Windows.Forms.MenuItem
        Me.MenuItemEliminar = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboTiempo = New System.Windows.Forms.DateTimePicker
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cboTiempo)
        Me.Panel1.Controls.Add(Me.lbColorDuracion)
        Me.Panel1.Controls.Add(Me.lbDescripcion)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 72)
        Me.Panel1.TabIndex = 0
        '
        'lbColorDuracion
        '
        Me.lbColorDuracion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbColorDuracion.BackColor = System.Drawing.Color.RoyalBlue
        Me.lbColorDuracion.Location = New System.Drawing.Point(0, 8)
        Me.lbColorDuracion.Name = "lbColorDuracion"
        Me.lbColorDuracion.Size = New System.Drawing.Size(8, 48)
        Me.lbColorDuracion.TabIndex = 1
        '
        'lbDescripcion
        '
        Me.lbDescripcion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDescripcion.BackColor = System.Drawing.Color.White
        Me.lbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescripcion.Location = New System.Drawing.Point(23, 4)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(233, 62)
        Me.lbDescripcion.TabIndex = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem2, Me.MenuItemPegar, Me.MenuItemEliminar})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Activar"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Desactivar"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "Copiar"
        '
        'MenuItemPegar
        '
        Me.MenuItemPegar.Index = 3
        Me.MenuItemPegar.Text = "Pegar"
        '
        'MenuItemEliminar
        '
        Me.MenuItemEliminar.Index = 4
        Me.MenuItemEliminar.Text = "Eliminar"
        '
        'cboTiempo
        '
        Me.cboTiempo.Location = New System.Drawing.Point(16, 16)
        Me.cboTiempo.Name = "cboTiempo"
        Me.cboTiempo.TabIndex = 2
        Me.cboTiempo.Visible = False
        '
        'CTRL_ACTIVIDAD
        '
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CTRL_ACTIVIDAD"
        Me.Size = New System.Drawing.Size(264, 72)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents lbColorDuracion As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPegar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEliminar As System.Windows.Forms.MenuItem
    Friend WithEvents cboTiempo As System.Windows.Forms.DateTimePicker
End Class
End Namespace
