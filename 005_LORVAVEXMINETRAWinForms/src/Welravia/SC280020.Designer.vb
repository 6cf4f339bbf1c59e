Namespace Welravia
Partial Class SC280020

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LstVisor As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LstVisor = New System.Windows.Forms.ListBox
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Location = New System.Drawing.Point(0, 504)
        Me.StaBar.Size = New System.Drawing.Size(704, 24)
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(578, 32)
        Me.btnCancelar.Text = "Salir"
        '
        'lblTitulo
        '
        Me.lblTitulo.Size = New System.Drawing.Size(688, 30)
        Me.lblTitulo.Text = "Visor de Logs de Tareas Programadas"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.LstVisor)
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(690, 392)
        '
        'grpBotones
        '
        Me.grpBotones.Location = New System.Drawing.Point(0, 424)
        Me.grpBotones.Size = New System.Drawing.Size(690, 72)
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 538
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Size = New System.Drawing.Size(690, 496)
        '
        'LstVisor
        '
        Me.LstVisor.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstVisor.ItemHeight = 16
        Me.LstVisor.Location = New System.Drawing.Point(8, 18)
        Me.LstVisor.Name = "LstVisor"
        Me.LstVisor.Size = New System.Drawing.Size(664, 356)
        Me.LstVisor.TabIndex = 0
        '
        'SC280020
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 528)
        Me.Name = "SC280020"
        Me.Text = "Control del Visor de Interfaz Tareas Programadas"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
