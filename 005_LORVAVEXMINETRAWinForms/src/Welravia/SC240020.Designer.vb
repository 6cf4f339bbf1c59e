Namespace Welravia
Partial Class SC240020

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwPasos As System.Windows.Forms.ListView
    Friend WithEvents btnEjecutar As System.Windows.Forms.Button
    Friend WithEvents btnReiniciar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvwPasos = New System.Windows.Forms.ListView
        Me.btnEjecutar = New System.Windows.Forms.Button
        Me.btnReiniciar = New System.Windows.Forms.Button
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(578, 32)
        Me.btnCancelar.Text = "Salir"
        '
        'lblTitulo
        '
        Me.lblTitulo.Size = New System.Drawing.Size(688, 30)
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.lvwPasos)
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(690, 392)
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnEjecutar)
        Me.grpBotones.Controls.Add(Me.btnReiniciar)
        Me.grpBotones.Location = New System.Drawing.Point(0, 424)
        Me.grpBotones.Size = New System.Drawing.Size(690, 72)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Size = New System.Drawing.Size(690, 496)
        '
        'lvwPasos
        '
        Me.lvwPasos.View = System.Windows.Forms.View.Details
        Me.lvwPasos.FullRowSelect = True
        Me.lvwPasos.Columns.Add("Paso", 50)
        Me.lvwPasos.Columns.Add("Descripción", 340)
        Me.lvwPasos.Columns.Add("Estado", 120)
        Me.lvwPasos.Columns.Add("Última ejecución", 140)
        Me.lvwPasos.Location = New System.Drawing.Point(8, 18)
        Me.lvwPasos.Name = "lvwPasos"
        Me.lvwPasos.Size = New System.Drawing.Size(664, 356)
        Me.lvwPasos.TabIndex = 0
        '
        'btnEjecutar
        '
        Me.btnEjecutar.Location = New System.Drawing.Point(338, 32)
        Me.btnEjecutar.Name = "btnEjecutar"
        Me.btnEjecutar.Size = New System.Drawing.Size(110, 28)
        Me.btnEjecutar.Text = "Ejecutar"
        '
        'btnReiniciar
        '
        Me.btnReiniciar.Location = New System.Drawing.Point(458, 32)
        Me.btnReiniciar.Name = "btnReiniciar"
        Me.btnReiniciar.Size = New System.Drawing.Size(110, 28)
        Me.btnReiniciar.Text = "Reiniciar"
        '
        'SC240020
        '
        Me.ClientSize = New System.Drawing.Size(704, 528)
        Me.Name = "SC240020"
        Me.Text = "Ejecución de Lista de Tareas"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
