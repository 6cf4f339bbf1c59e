Namespace Forms
Partial Class AyudaF4
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lblBuscar As System.Windows.Forms.Label
    Friend WithEvents gbxBotones As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents dgResultado As LORVAVEX.EVRERA.Components.DataGridEnterEvent
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lblBuscar = New System.Windows.Forms.Label()
        Me.gbxBotones = New System.Windows.Forms.GroupBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgResultado = New LORVAVEX.EVRERA.Components.DataGridEnterEvent()
        Me.gbxBotones.SuspendLayout()
        CType(Me.dgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(8, 24)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(120, 20)
        Me.txtBuscar.TabIndex = 0
        Me.txtBuscar.Text = String.Empty
        '
        'lblBuscar
        '
        Me.lblBuscar.Location = New System.Drawing.Point(8, 8)
        Me.lblBuscar.Name = "lblBuscar"
        Me.lblBuscar.Size = New System.Drawing.Size(72, 16)
        Me.lblBuscar.TabIndex = 1
        Me.lblBuscar.Text = "Buscar por:"
        '
        'gbxBotones
        '
        Me.gbxBotones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxBotones.Controls.Add(Me.btnCancelar)
        Me.gbxBotones.Controls.Add(Me.btnAceptar)
        Me.gbxBotones.Location = New System.Drawing.Point(8, 288)
        Me.gbxBotones.Name = "gbxBotones"
        Me.gbxBotones.Size = New System.Drawing.Size(299, 45)
        Me.gbxBotones.TabIndex = 2
        Me.gbxBotones.TabStop = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancelar.Location = New System.Drawing.Point(227, 16)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(64, 24)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cerrar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAceptar.Location = New System.Drawing.Point(163, 16)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(64, 24)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar"
        '
        'dgResultado
        '
        Me.dgResultado.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.dgResultado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgResultado.BackColor = System.Drawing.Color.GhostWhite
        Me.dgResultado.BackgroundColor = System.Drawing.Color.Lavender
        Me.dgResultado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgResultado.CaptionBackColor = System.Drawing.Color.RoyalBlue
        Me.dgResultado.CaptionForeColor = System.Drawing.Color.White
        Me.dgResultado.CaptionVisible = False
        Me.dgResultado.DataMember = String.Empty
        Me.dgResultado.FlatMode = True
        Me.dgResultado.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dgResultado.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgResultado.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.dgResultado.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgResultado.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgResultado.HeaderForeColor = System.Drawing.Color.Lavender
        Me.dgResultado.LinkColor = System.Drawing.Color.Teal
        Me.dgResultado.Location = New System.Drawing.Point(8, 56)
        Me.dgResultado.Name = "dgResultado"
        Me.dgResultado.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.dgResultado.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgResultado.ReadOnly = True
        Me.dgResultado.SelectionBackColor = System.Drawing.Color.Teal
        Me.dgResultado.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.dgResultado.Size = New System.Drawing.Size(296, 224)
        Me.dgResultado.TabIndex = 1
        '
        'AyudaF4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(312, 336)
        Me.Controls.Add(Me.dgResultado)
        Me.Controls.Add(Me.gbxBotones)
        Me.Controls.Add(Me.lblBuscar)
        Me.Controls.Add(Me.txtBuscar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AyudaF4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AyudaF4"
        Me.gbxBotones.ResumeLayout(False)
        CType(Me.dgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
