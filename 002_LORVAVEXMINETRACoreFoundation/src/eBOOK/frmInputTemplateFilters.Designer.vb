Namespace eBook
    Partial Class frmInputTemplateFilters
        Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

        'Form overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents pnlContenedor As System.Windows.Forms.Panel
        Friend WithEvents btnAceptar As System.Windows.Forms.Button

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
         Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInputTemplateFilters))
            Me.pnlContenedor = New System.Windows.Forms.Panel()
            Me.btnAceptar = New System.Windows.Forms.Button()
            Me.pnlPantalla.SuspendLayout()
            CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.grpBotones.SuspendLayout()
            Me.grpAreaTrabajo.SuspendLayout()
            CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'lblTitulo
            '
            Me.lblTitulo.Name = "lblTitulo"
            Me.lblTitulo.Size = New System.Drawing.Size(648, 30)
            Me.lblTitulo.Text = My.Resources.FORM_TITULO
            '
            'btnCancelar
            '
            Me.btnCancelar.Location = New System.Drawing.Point(538, 16)
            Me.btnCancelar.Name = "btnCancelar"
            '
            'StaBar
            '
            Me.StaBar.Location = New System.Drawing.Point(0, 292)
            Me.StaBar.Name = "StaBar"
            Me.StaBar.Size = New System.Drawing.Size(664, 24)
            '
            'pnlPantalla
            '
            Me.pnlPantalla.Name = "pnlPantalla"
            Me.pnlPantalla.Size = New System.Drawing.Size(650, 284)
            '
            'StbpnlMensaje
            '
            Me.StbpnlMensaje.Width = 498
            '
            'grpBotones
            '
            Me.grpBotones.Controls.Add(Me.btnAceptar)
            Me.grpBotones.Location = New System.Drawing.Point(0, 228)
            Me.grpBotones.Name = "grpBotones"
            Me.grpBotones.Size = New System.Drawing.Size(650, 56)
            Me.grpBotones.Controls.SetChildIndex(Me.btnAceptar, 0)
            Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
            '
            'grpAreaTrabajo
            '
            Me.grpAreaTrabajo.Controls.Add(Me.pnlContenedor)
            Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
            Me.grpAreaTrabajo.Size = New System.Drawing.Size(650, 196)
            '
            'pnlContenedor
            '
            Me.pnlContenedor.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlContenedor.Location = New System.Drawing.Point(3, 16)
            Me.pnlContenedor.Name = "pnlContenedor"
            Me.pnlContenedor.Size = New System.Drawing.Size(644, 177)
            Me.pnlContenedor.TabIndex = 0
            '
            'btnAceptar
            '
            Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnAceptar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
            Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.btnAceptar.Location = New System.Drawing.Point(426, 16)
            Me.btnAceptar.Name = "btnAceptar"
            Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
            Me.btnAceptar.TabIndex = 1
            Me.btnAceptar.Text = "Aceptar"
            '
            'frmInputTemplateFilters
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(664, 316)
            Me.Name = "frmInputTemplateFilters"
            Me.pnlPantalla.ResumeLayout(False)
            CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
            Me.grpBotones.ResumeLayout(False)
            Me.grpAreaTrabajo.ResumeLayout(False)
            CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
