Partial Class BookHeaderForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnBT1 As System.Windows.Forms.Button
    Friend WithEvents LBLbteMAP As System.Windows.Forms.Label
    Friend WithEvents LBLbteEXCL As System.Windows.Forms.Label
    Friend WithEvents txtbteMAP As System.Windows.Forms.TextBox
    Friend WithEvents txtbteEXCL As System.Windows.Forms.TextBox
    Friend WithEvents dgr As System.Windows.Forms.DataGrid

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnBT1 = New System.Windows.Forms.Button()
        Me.LBLbteMAP = New System.Windows.Forms.Label()
        Me.txtbteMAP = New System.Windows.Forms.TextBox()
        Me.LBLbteEXCL = New System.Windows.Forms.Label()
        Me.txtbteEXCL = New System.Windows.Forms.TextBox()
        Me.dgr = New System.Windows.Forms.DataGrid()
        Me.grpBotones.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnBT1)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Controls.SetChildIndex(Me.btnBT1, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Name = "pnlPantalla"
        '
        'StaBar
        '
        Me.StaBar.Name = "StaBar"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.dgr)
        Me.grpAreaTrabajo.Controls.Add(Me.LBLbteEXCL)
        Me.grpAreaTrabajo.Controls.Add(Me.txtbteEXCL)
        Me.grpAreaTrabajo.Controls.Add(Me.LBLbteMAP)
        Me.grpAreaTrabajo.Controls.Add(Me.txtbteMAP)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Cruce de Libros"
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.TabIndex = 1
        '
        'btnBT1
        '
        Me.btnBT1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBT1.Location = New System.Drawing.Point(536, 16)
        Me.btnBT1.Name = "btnBT1"
        Me.btnBT1.Size = New System.Drawing.Size(104, 32)
        Me.btnBT1.TabIndex = 0
        Me.btnBT1.Text = "Pegar Estatus"
        '
        'LBLbteMAP
        '
        Me.LBLbteMAP.AutoSize = True
        Me.LBLbteMAP.Location = New System.Drawing.Point(81, 42)
        Me.LBLbteMAP.Name = "LBLbteMAP"
        Me.LBLbteMAP.Size = New System.Drawing.Size(185, 16)
        Me.LBLbteMAP.TabIndex = 25
        Me.LBLbteMAP.Text = "Libro Origen (DESTINO FINAL)"
        '
        'txtbteMAP
        '
        Me.txtbteMAP.Location = New System.Drawing.Point(269, 40)
        Me.txtbteMAP.MaxLength = 50
        Me.txtbteMAP.Name = "txtbteMAP"
        Me.txtbteMAP.ReadOnly = True
        Me.txtbteMAP.Size = New System.Drawing.Size(411, 20)
        Me.txtbteMAP.TabIndex = 24
        Me.txtbteMAP.Text = ""
        '
        'LBLbteEXCL
        '
        Me.LBLbteEXCL.AutoSize = True
        Me.LBLbteEXCL.Location = New System.Drawing.Point(123, 76)
        Me.LBLbteEXCL.Name = "LBLbteEXCL"
        Me.LBLbteEXCL.Size = New System.Drawing.Size(143, 16)
        Me.LBLbteEXCL.TabIndex = 27
        Me.LBLbteEXCL.Text = "Libro Destino (EXCLUIDO)"
        '
        'txtbteEXCL
        '
        Me.txtbteEXCL.Location = New System.Drawing.Point(269, 74)
        Me.txtbteEXCL.MaxLength = 50
        Me.txtbteEXCL.Name = "txtbteEXCL"
        Me.txtbteEXCL.ReadOnly = True
        Me.txtbteEXCL.Size = New System.Drawing.Size(411, 20)
        Me.txtbteEXCL.TabIndex = 26
        Me.txtbteEXCL.Text = ""
        '
        'dgr
        '
        Me.dgr.DataMember = ""
        Me.dgr.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgr.Location = New System.Drawing.Point(12, 106)
        Me.dgr.Name = "dgr"
        Me.dgr.ReadOnly = True
        Me.dgr.Size = New System.Drawing.Size(740, 312)
        Me.dgr.TabIndex = 28
        Me.dgr.Visible = False
        '
        'FRM_EBook_Grl1_BT1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "FRM_EBook_Grl1_BT1"
        Me.Text = "Cruce de Libros"
        Me.grpBotones.ResumeLayout(False)
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
