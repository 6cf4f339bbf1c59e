Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_AVISOS
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents PanelAvisos As System.Windows.Forms.Panel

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
        Me.PanelAvisos = New System.Windows.Forms.Panel()
        Me.SuspendLayout
        '
        'PanelAvisos
        '
        Me.PanelAvisos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAvisos.Location = New System.Drawing.Point(0, 0)
        Me.PanelAvisos.Name = "PanelAvisos"
        Me.PanelAvisos.Size = New System.Drawing.Size(640, 272)
        Me.PanelAvisos.TabIndex = 0
        '
        'CTRL_AVISOS
        '
        Me.Controls.Add(Me.PanelAvisos)
        Me.Name = "CTRL_AVISOS"
        Me.Size = New System.Drawing.Size(640, 272)
        Me.ResumeLayout(false)

End Sub
End Class
End Namespace
