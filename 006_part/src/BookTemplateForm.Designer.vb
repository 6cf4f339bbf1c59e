Partial Class BookTemplateForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookTemplateForm))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.txfTemplate = New System.Windows.Forms.TextBox()
        Me.BtnAyudaF4 = New System.Windows.Forms.Button()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        Me.btnCancelar.TabIndex = 1
        Me.lblTitulo.Text = ""
        Me.grpAreaTrabajo.Controls.Add(Me.BtnAyudaF4)
        Me.grpAreaTrabajo.Controls.Add(Me.lblTemplate)
        Me.grpAreaTrabajo.Controls.Add(Me.txfTemplate)
        Me.grpAreaTrabajo.TabIndex = 0
        Me.grpBotones.Controls.Add(Me.btnAceptar)
        Me.grpBotones.TabIndex = 1
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnAceptar, 0)
        Me.StbpnlMensaje.Width = 608
        Me.btnAceptar.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(536, 16)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = ""
        Me.lblTemplate.AutoSize = True
        Me.lblTemplate.Location = New System.Drawing.Point(81, 48)
        Me.lblTemplate.Name = "lblTemplate"
        Me.lblTemplate.Size = New System.Drawing.Size(150, 14)
        Me.lblTemplate.TabIndex = 27
        Me.lblTemplate.Text = ""
        Me.txfTemplate.Location = New System.Drawing.Point(240, 48)
        Me.txfTemplate.MaxLength = 50
        Me.txfTemplate.Name = "txfTemplate"
        Me.txfTemplate.ReadOnly = True
        Me.txfTemplate.Size = New System.Drawing.Size(411, 20)
        Me.txfTemplate.TabIndex = 0
        Me.BtnAyudaF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAyudaF4.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAyudaF4.Image = CType(resources.GetObject("BtnAyudaF4.Image"), System.Drawing.Image)
        Me.BtnAyudaF4.Location = New System.Drawing.Point(702, 6)
        Me.BtnAyudaF4.Name = "BtnAyudaF4"
        Me.BtnAyudaF4.Size = New System.Drawing.Size(55, 48)
        Me.BtnAyudaF4.TabIndex = 28
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "BookTemplateForm"
        Me.Text = ""
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpAreaTrabajo.PerformLayout()
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents BtnAyudaF4 As System.Windows.Forms.Button
    Friend WithEvents txfTemplate As System.Windows.Forms.TextBox

End Class
