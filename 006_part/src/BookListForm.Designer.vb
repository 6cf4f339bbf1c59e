Partial Public NotInheritable Class BookListForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Pnl_CabezaPopupArriba As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tituloa As System.Windows.Forms.Label
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BookListForm))
        Me.Pnl_CabezaPopupArriba = New System.Windows.Forms.Panel
        Me.Lbl_Tituloa = New System.Windows.Forms.Label
        Me.PnlBottom = New System.Windows.Forms.Panel
        Me.BtnGuardar = New System.Windows.Forms.Button
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_CabezaPopupArriba.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Creación del Libro"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.PnlBottom)
        Me.grpAreaTrabajo.Controls.Add(Me.Pnl_CabezaPopupArriba)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.BtnGuardar)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Controls.SetChildIndex(Me.BtnGuardar, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'StaBar
        '
        Me.StaBar.Name = "StaBar"
        '
        'Pnl_CabezaPopupArriba
        '
        Me.Pnl_CabezaPopupArriba.BackColor = System.Drawing.Color.White
        Me.Pnl_CabezaPopupArriba.Controls.Add(Me.Lbl_Tituloa)
        Me.Pnl_CabezaPopupArriba.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_CabezaPopupArriba.Location = New System.Drawing.Point(3, 16)
        Me.Pnl_CabezaPopupArriba.Name = "Pnl_CabezaPopupArriba"
        Me.Pnl_CabezaPopupArriba.Size = New System.Drawing.Size(754, 64)
        Me.Pnl_CabezaPopupArriba.TabIndex = 3
        '
        'Lbl_Tituloa
        '
        Me.Lbl_Tituloa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tituloa.Location = New System.Drawing.Point(16, 16)
        Me.Lbl_Tituloa.Name = "Lbl_Tituloa"
        Me.Lbl_Tituloa.Size = New System.Drawing.Size(728, 40)
        Me.Lbl_Tituloa.TabIndex = 0
        Me.Lbl_Tituloa.Text = "Seleccione el rango de páginas o secciones a incluir en el Libro"
        '
        'PnlBottom
        '
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBottom.Location = New System.Drawing.Point(3, 80)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(754, 341)
        Me.PnlBottom.TabIndex = 4
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGuardar.Image = CType(resources.GetObject("BtnGuardar.Image"), System.Drawing.Image)
        Me.BtnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGuardar.Location = New System.Drawing.Point(536, 16)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(104, 32)
        Me.BtnGuardar.TabIndex = 1
        Me.BtnGuardar.Text = "Guardar"
        '
        'FRM_EBook_Infos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FRM_EBook_Infos"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_CabezaPopupArriba.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
