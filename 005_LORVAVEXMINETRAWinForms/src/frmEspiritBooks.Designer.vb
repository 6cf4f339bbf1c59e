<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEspiritBooks
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlPrinicpal = New System.Windows.Forms.Panel()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.pgbMensaje = New System.Windows.Forms.ProgressBar()
        Me.pnlPrinicpal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPrinicpal
        '
        Me.pnlPrinicpal.Controls.Add(Me.lblMensaje)
        Me.pnlPrinicpal.Controls.Add(Me.pgbMensaje)
        Me.pnlPrinicpal.Location = New System.Drawing.Point(58, 35)
        Me.pnlPrinicpal.Name = "pnlPrinicpal"
        Me.pnlPrinicpal.Size = New System.Drawing.Size(343, 77)
        Me.pnlPrinicpal.TabIndex = 14
        '
        'lblMensaje
        '
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblMensaje.Location = New System.Drawing.Point(7, 11)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(206, 18)
        Me.lblMensaje.TabIndex = 11
        Me.lblMensaje.Text = "Esta acción puede tardar unos minutos..."
        '
        'pgbMensaje
        '
        Me.pgbMensaje.Location = New System.Drawing.Point(10, 32)
        Me.pgbMensaje.Name = "pgbMensaje"
        Me.pgbMensaje.Size = New System.Drawing.Size(317, 30)
        Me.pgbMensaje.TabIndex = 0
        '
        'frmEspiritBooks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPrinicpal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEspiritBooks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurar eBooks"
        Me.pnlPrinicpal.ResumeLayout(False)
        Me.pnlPrinicpal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPrinicpal As System.Windows.Forms.Panel
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents pgbMensaje As System.Windows.Forms.ProgressBar
End Class
