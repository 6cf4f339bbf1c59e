Imports System.ComponentModel
Imports System.Drawing

Namespace eBook
Partial Class frmInputReportQuestions
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: El Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmInputReportQuestions))
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.pnlAreaTrabajo = New System.Windows.Forms.Panel()
        Me.grpAreaTrabajo.SuspendLayout
        Me.grpBotones.SuspendLayout
        CType(Me.StbpnlEstatus,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.StbpnlMensaje,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnlPantalla.SuspendLayout
        Me.SuspendLayout
        '
        'lblTitulo
        '
        Me.lblTitulo.Text = "Ingresar Criterios del Reporte"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.pnlAreaTrabajo)
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnGenerar)
        Me.grpBotones.Controls.SetChildIndex(Me.btnGenerar, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 607
        '
        'btnGenerar
        '
        Me.btnGenerar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnGenerar.Enabled = false
        Me.btnGenerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnGenerar.Image = CType(resources.GetObject("btnGenerar.Image"),System.Drawing.Image)
        Me.btnGenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerar.Location = New System.Drawing.Point(536, 16)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(104, 32)
        Me.btnGenerar.TabIndex = 1
        Me.btnGenerar.Text = "Ejecutar Reporte"
        '
        'pnlAreaTrabajo
        '
        Me.pnlAreaTrabajo.AutoScroll = true
        Me.pnlAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAreaTrabajo.Location = New System.Drawing.Point(3, 16)
        Me.pnlAreaTrabajo.Name = "pnlAreaTrabajo"
        Me.pnlAreaTrabajo.Size = New System.Drawing.Size(754, 405)
        Me.pnlAreaTrabajo.TabIndex = 0
        '
        'frmInputReportQuestions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "frmInputReportQuestions"
        Me.grpAreaTrabajo.ResumeLayout(false)
        Me.grpBotones.ResumeLayout(false)
        CType(Me.StbpnlEstatus,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StbpnlMensaje,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlPantalla.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents pnlAreaTrabajo As System.Windows.Forms.Panel
End Class

End Namespace
