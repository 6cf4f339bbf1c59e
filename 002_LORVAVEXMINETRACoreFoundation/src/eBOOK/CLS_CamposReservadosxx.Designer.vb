Namespace eBook
Partial Class CLS_CamposReservadosxx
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstCamposReservados = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lstCamposReservados
        '
        Me.lstCamposReservados.Items.AddRange(New Object() {"palabra", "fin", "nada", "pag", "titulo", "usernombre", "username", "fechaedicion", "email", "email2", "arte", "seccion", "modulo", "condicion"})
        Me.lstCamposReservados.Location = New System.Drawing.Point(8, 8)
        Me.lstCamposReservados.Name = "lstCamposReservados"
        Me.lstCamposReservados.Size = New System.Drawing.Size(56, 17)
        Me.lstCamposReservados.TabIndex = 49
        Me.Controls.Add(Me.lstCamposReservados)
        '
        'CLS_CamposReservadosxx
        '
        Me.Name = "CLS_CamposReservadosxx"
        Me.Size = New System.Drawing.Size(72, 32)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lstCamposReservados As System.Windows.Forms.ListBox

End Class
End Namespace
