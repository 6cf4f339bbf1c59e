Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_PNLFILTROS
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnlAreaTrabajo As System.Windows.Forms.Panel

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlAreaTrabajo = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlAreaTrabajo
        '
        Me.pnlAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAreaTrabajo.Location = New System.Drawing.Point(0, 0)
        Me.pnlAreaTrabajo.Name = "pnlAreaTrabajo"
        Me.pnlAreaTrabajo.Size = New System.Drawing.Size(232, 56)
        Me.pnlAreaTrabajo.TabIndex = 0
        '
        'CTRL_PNLFILTROS
        '
        Me.Controls.Add(Me.pnlAreaTrabajo)
        Me.Name = "CTRL_PNLFILTROS"
        Me.Size = New System.Drawing.Size(232, 56)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
