Namespace eBook
Partial Class CTRL_SELPROMPT
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (dc Is Nothing) Then
                dc.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private dc As System.ComponentModel.IContainer

    Friend WithEvents dd As System.Windows.Forms.Label
    Friend WithEvents de As System.Windows.Forms.TextBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dd = New System.Windows.Forms.Label()
        Me.de = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'dd
        '
        Me.dd.Location = New System.Drawing.Point(8, 0)
        Me.dd.Name = "dd"
        Me.dd.Size = New System.Drawing.Size(128, 24)
        Me.dd.TabIndex = 0
        Me.dd.Text = "PROMPT"
        Me.dd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'de
        '
        Me.de.Location = New System.Drawing.Point(0, 24)
        Me.de.Name = "de"
        Me.de.Size = New System.Drawing.Size(136, 20)
        Me.de.TabIndex = 1
        Me.de.Text = ""
        '
        'CTRL_SELPROMPT
        '
        Me.Controls.Add(Me.de)
        Me.Controls.Add(Me.dd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_SELPROMPT"
        Me.Size = New System.Drawing.Size(138, 46)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
