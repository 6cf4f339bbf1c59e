Partial Class EBookDetailForm
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    ''' <summary>
    ''' Componente requerido por el Diseñador de Windows Forms
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents FirstTextBox As System.Windows.Forms.TextBox

    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Public WithEvents SecondTextBox As System.Windows.Forms.TextBox

    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button

    ''' <summary>
    ''' Permite que el contenedor realice la limpieza del recurso y lo disponga.
    ''' </summary>
    ''' <param name="disposing">Establece si se está liberando los recursos administrados por el contenedor, <c>False</c> en caso contrario.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            'Libera recursos
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Necesario para el Diseñador de Windows Forms
    ''' No puede modificar con el editor de código. Use el Diseñador de Windows Forms 
    ''' para modificar este método.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EBookDetailForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.FirstTextBox = New System.Windows.Forms.TextBox()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.SecondTextBox = New System.Windows.Forms.TextBox()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(458, 16)
        Me.btnCancelar.Name = "btnCancelar"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.EditButton)
        Me.grpAreaTrabajo.Controls.Add(Me.SecondTextBox)
        Me.grpAreaTrabajo.Controls.Add(Me.SecondLabel)
        Me.grpAreaTrabajo.Controls.Add(Me.FirstTextBox)
        Me.grpAreaTrabajo.Controls.Add(Me.TitleLabel)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(570, 164)
        '
        'StaBar
        '
        Me.StaBar.Location = New System.Drawing.Point(0, 260)
        Me.StaBar.Name = "StaBar"
        Me.StaBar.Size = New System.Drawing.Size(584, 24)
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.SaveButton)
        Me.grpBotones.Location = New System.Drawing.Point(0, 196)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Size = New System.Drawing.Size(570, 56)
        Me.grpBotones.Controls.SetChildIndex(Me.SaveButton, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(568, 30)
        Me.lblTitulo.Text = "Actas de Revisión Revisión de documentos"
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 418
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(570, 252)
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(48, 40)
        Me.TitleLabel.Name = "LBL_CODIGOPROYECTO"
        Me.TitleLabel.Size = New System.Drawing.Size(72, 16)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Código Proceso:"
        '
        'FirstTextBox
        '
        Me.FirstTextBox.Location = New System.Drawing.Point(144, 40)
        Me.FirstTextBox.Name = "TXT_CODIGOPROYECTO"
        Me.FirstTextBox.ReadOnly = True
        Me.FirstTextBox.Size = New System.Drawing.Size(344, 20)
        Me.FirstTextBox.TabIndex = 1
        Me.FirstTextBox.Text = ""
        '
        'SecondLabel
        '
        Me.SecondLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(48, 72)
        Me.SecondLabel.Name = "LBL_DESCRIPCIONPROYECTO"
        Me.SecondLabel.Size = New System.Drawing.Size(88, 16)
        Me.SecondLabel.TabIndex = 2
        Me.SecondLabel.Text = "Nombre Proceso:"
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(144, 72)
        Me.SecondTextBox.Name = "TXT_DESCRIPCIONPROYECTO"
        Me.SecondTextBox.Size = New System.Drawing.Size(344, 20)
        Me.SecondTextBox.TabIndex = 3
        Me.SecondTextBox.Text = ""
        '
        'EditButton
        '
        Me.EditButton.Image = CType(resources.GetObject("BTN_REDIRCCION_ACTAS.Image"), System.Drawing.Image)
        Me.EditButton.Location = New System.Drawing.Point(496, 32)
        Me.EditButton.Name = "BTN_REDIRCCION_ACTAS"
        Me.EditButton.Size = New System.Drawing.Size(40, 32)
        Me.EditButton.TabIndex = 4
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.SaveButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Image = CType(resources.GetObject("BTN_SELECCIONAR_VERSIONES_ACTAS.Image"), System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(344, 16)
        Me.SaveButton.Name = "BTN_SELECCIONAR_VERSIONES_ACTAS"
        Me.SaveButton.Size = New System.Drawing.Size(104, 32)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Selecc.Vresión"
        '
        'EBookDetailForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 284)
        Me.Name = "FRM_Parametros_RevisionDocumentos"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
