Namespace Forms
Partial Class Nota
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents bCerrar As System.Windows.Forms.Button
    Friend WithEvents tNota As System.Windows.Forms.TextBox
    Friend WithEvents bAceptar As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bCerrar = New System.Windows.Forms.Button
        Me.tNota = New System.Windows.Forms.TextBox
        Me.bAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'bCerrar
        '
        Me.bCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCerrar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCerrar.Location = New System.Drawing.Point(104, 128)
        Me.bCerrar.Name = "bCerrar"
        Me.bCerrar.Size = New System.Drawing.Size(88, 24)
        Me.bCerrar.TabIndex = 2
        Me.bCerrar.Text = "Cerrar"
        '
        'tNota
        '
        Me.tNota.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.tNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tNota.Dock = System.Windows.Forms.DockStyle.Top
        Me.tNota.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNota.Location = New System.Drawing.Point(0, 0)
        Me.tNota.MaxLength = 600
        Me.tNota.Multiline = True
        Me.tNota.Name = "tNota"
        Me.tNota.Size = New System.Drawing.Size(258, 104)
        Me.tNota.TabIndex = 1
        Me.tNota.Text = "Ingrese aqui sus notas"
        '
        'bAceptar
        '
        Me.bAceptar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAceptar.Location = New System.Drawing.Point(8, 128)
        Me.bAceptar.Name = "bAceptar"
        Me.bAceptar.Size = New System.Drawing.Size(88, 24)
        Me.bAceptar.TabIndex = 3
        Me.bAceptar.Text = "Aceptar"
        '
        'Nota
        '
        Me.AcceptButton = Me.bAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.CancelButton = Me.bCerrar
        Me.ClientSize = New System.Drawing.Size(258, 104)
        Me.Controls.Add(Me.bAceptar)
        Me.Controls.Add(Me.tNota)
        Me.Controls.Add(Me.bCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Nota"
        Me.Text = "Nota"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
