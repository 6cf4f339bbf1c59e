<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_eBook_Cambios
    Inherits system.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_eBook_Cambios))
        Me.StaBar = New System.Windows.Forms.StatusStrip
        Me.tslFormName = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslUserName = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslProgramMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolTitle = New System.Windows.Forms.ToolStrip
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlPantalla = New System.Windows.Forms.Panel
        Me.btnSalir = New System.Windows.Forms.Button
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.StaBar.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslFormName, Me.tslVersion, Me.tslUserName, Me.tslProgramMessage, Me.tspProgress})
        Me.StaBar.Location = New System.Drawing.Point(0, 298)
        Me.StaBar.Name = "StaBar"
        Me.StaBar.Size = New System.Drawing.Size(658, 22)
        Me.StaBar.TabIndex = 0
        Me.StaBar.Text = "StatusStrip1"
        '
        'tslFormName
        '
        Me.tslFormName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslFormName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.img16x16_Form
        Me.tslFormName.Name = "tslFormName"
        Me.tslFormName.Size = New System.Drawing.Size(83, 17)
        Me.tslFormName.Text = "NombreForma"
        Me.tslFormName.ToolTipText = "Nombre de la Forma Activa"
        '
        'tslVersion
        '
        Me.tslVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslVersion.Name = "tslVersion"
        Me.tslVersion.Size = New System.Drawing.Size(46, 17)
        Me.tslVersion.Text = "Versión"
        Me.tslVersion.ToolTipText = "Versión"
        '
        'tslUserName
        '
        Me.tslUserName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslUserName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.img16x16_Impersonation
        Me.tslUserName.Name = "tslUserName"
        Me.tslUserName.Size = New System.Drawing.Size(78, 17)
        Me.tslUserName.Text = "NombreUsuario"
        Me.tslUserName.ToolTipText = "Nombre del Usuario"
        '
        'tslProgramMessage
        '
        Me.tslProgramMessage.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslProgramMessage.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslProgramMessage.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.img16x16_Message_Write
        Me.tslProgramMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tslProgramMessage.Name = "tslProgramMessage"
        Me.tslProgramMessage.Size = New System.Drawing.Size(436, 17)
        Me.tslProgramMessage.Spring = True
        Me.tslProgramMessage.Text = "Mensajes del Programa"
        Me.tslProgramMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tslProgramMessage.ToolTipText = "Mensajes del Programa"
        '
        'tspProgress
        '
        Me.tspProgress.Name = "tspProgress"
        Me.tspProgress.Size = New System.Drawing.Size(100, 16)
        Me.tspProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tspProgress.Visible = False
        '
        'ToolTitle
        '
        Me.ToolTitle.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolTitle.Location = New System.Drawing.Point(0, 0)
        Me.ToolTitle.Name = "ToolTitle"
        Me.ToolTitle.Size = New System.Drawing.Size(658, 25)
        Me.ToolTitle.TabIndex = 1
        Me.ToolTitle.Text = "ToolTitle"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.Location = New System.Drawing.Point(8, 22)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(638, 19)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Lbl_Titulo"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPantalla.Controls.Add(Me.btnSalir)
        Me.pnlPantalla.Controls.Add(Me.btnGuardar)
        Me.pnlPantalla.Location = New System.Drawing.Point(0, 53)
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(657, 242)
        Me.pnlPantalla.TabIndex = 3
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSalir.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.img16x16_Exit
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalir.Location = New System.Drawing.Point(545, 197)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(99, 33)
        Me.btnSalir.TabIndex = 12
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(435, 197)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(104, 32)
        Me.btnGuardar.TabIndex = 2
        Me.btnGuardar.Text = "Guardar"
        '
        'frm_eBook_Cambios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 320)
        Me.Controls.Add(Me.pnlPantalla)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ToolTitle)
        Me.Controls.Add(Me.StaBar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_eBook_Cambios"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_eBook_Cambios"
        Me.StaBar.ResumeLayout(False)
        Me.StaBar.PerformLayout()
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Public WithEvents tslFormName As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tslVersion As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tslUserName As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StaBar As System.Windows.Forms.StatusStrip
    Public WithEvents tslProgramMessage As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolTitle As System.Windows.Forms.ToolStrip
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents pnlPantalla As System.Windows.Forms.Panel
    Public WithEvents tspProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
