Partial Public NotInheritable Class BookGridForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents grd As System.Windows.Forms.DataGrid

    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grd = New System.Windows.Forms.DataGrid
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.grd)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        '
        'StaBar
        '
        Me.StaBar.Name = "StaBar"
        '
        'grpBotones
        '
        Me.grpBotones.Name = "grpBotones"
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Name = "pnlPantalla"
        '
        'grd
        '
        Me.grd.DataMember = String.Empty
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grd.Location = New System.Drawing.Point(3, 16)
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(754, 405)
        Me.grd.TabIndex = 0
        '
        'FRM_EBook_UOM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "FRM_EBook_UOM"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
