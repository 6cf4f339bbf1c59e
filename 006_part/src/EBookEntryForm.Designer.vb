<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EBookEntryForm
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtGastoRequerido = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPresupuestoDisponible = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPresupuestoAD = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPresupuestoProgramado = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMonto = New System.Windows.Forms.Label
        Me.grpBotones.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBotones
        '
        Me.grpBotones.Name = "grpBotones"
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
        Me.grpAreaTrabajo.Controls.Add(Me.lblMonto)
        Me.grpAreaTrabajo.Controls.Add(Me.Panel1)
        Me.grpAreaTrabajo.Controls.Add(Me.txtPresupuestoProgramado)
        Me.grpAreaTrabajo.Controls.Add(Me.Label4)
        Me.grpAreaTrabajo.Controls.Add(Me.TxtPresupuestoAD)
        Me.grpAreaTrabajo.Controls.Add(Me.Label3)
        Me.grpAreaTrabajo.Controls.Add(Me.txtPresupuestoDisponible)
        Me.grpAreaTrabajo.Controls.Add(Me.Label2)
        Me.grpAreaTrabajo.Controls.Add(Me.TxtGastoRequerido)
        Me.grpAreaTrabajo.Controls.Add(Me.Label1)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "RESUMEN DE PRESUPUESTO "
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(223, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Monto :"
        '
        'TxtGastoRequerido
        '
        Me.TxtGastoRequerido.Location = New System.Drawing.Point(273, 32)
        Me.TxtGastoRequerido.Name = "TxtGastoRequerido"
        Me.TxtGastoRequerido.Size = New System.Drawing.Size(264, 20)
        Me.TxtGastoRequerido.TabIndex = 1
        Me.TxtGastoRequerido.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(192, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total por obligar :"
        '
        'txtPresupuestoDisponible
        '
        Me.txtPresupuestoDisponible.Location = New System.Drawing.Point(273, 54)
        Me.txtPresupuestoDisponible.Name = "txtPresupuestoDisponible"
        Me.txtPresupuestoDisponible.Size = New System.Drawing.Size(264, 20)
        Me.txtPresupuestoDisponible.TabIndex = 3
        Me.txtPresupuestoDisponible.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ampliación :"
        '
        'TxtPresupuestoAD
        '
        Me.TxtPresupuestoAD.Location = New System.Drawing.Point(273, 76)
        Me.TxtPresupuestoAD.Name = "TxtPresupuestoAD"
        Me.TxtPresupuestoAD.Size = New System.Drawing.Size(264, 20)
        Me.TxtPresupuestoAD.TabIndex = 5
        Me.TxtPresupuestoAD.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Presupuesto Pagado :"
        '
        'txtPresupuestoProgramado
        '
        Me.txtPresupuestoProgramado.Location = New System.Drawing.Point(273, 98)
        Me.txtPresupuestoProgramado.Name = "txtPresupuestoProgramado"
        Me.txtPresupuestoProgramado.Size = New System.Drawing.Size(264, 20)
        Me.txtPresupuestoProgramado.TabIndex = 7
        Me.txtPresupuestoProgramado.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(273, 130)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(263, 164)
        Me.Panel1.TabIndex = 8
        '
        'lblMonto
        '
        Me.lblMonto.AutoSize = True
        Me.lblMonto.Location = New System.Drawing.Point(94, 204)
        Me.lblMonto.Name = "lblMonto"
        Me.lblMonto.Size = New System.Drawing.Size(174, 16)
        Me.lblMonto.TabIndex = 9
        Me.lblMonto.Text = ""
        '
        'EBOOK_03_17
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "EBOOK_03_17"
        Me.Text = "RESUMEN PRESUPUESTAL"
        Me.grpBotones.ResumeLayout(False)
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#Region " Codigo generado por el Diseñador de Windows Forms "

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtGastoRequerido As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPresupuestoDisponible As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPresupuestoAD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPresupuestoProgramado As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMonto As System.Windows.Forms.Label
#End Region

End Class
