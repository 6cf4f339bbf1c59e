Partial Class frm_Menu_Grl_1
    Inherits System.Windows.Forms.Form

#Region "Codigo Generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Public WithEvents stalblFormName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents stalblProgramMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblEvento As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblBanderas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblFecha As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblHora As System.Windows.Forms.ToolStripStatusLabel
    Protected Friend WithEvents stapgbProgress As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents CtrL_COMMONTOOLS1 As LORVAVEX.MINETRA.WinForms.CTRL_COMMONTOOLS
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Protected WithEvents pnlTools As System.Windows.Forms.Panel
    Public WithEvents pnlHeader As System.Windows.Forms.Panel
    Public WithEvents pnlCentro As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Menu_Grl_1))
        Me.pnlCentro = New System.Windows.Forms.Panel
        Me.pnlTools = New System.Windows.Forms.Panel
        Me.CtrL_COMMONTOOLS1 = New LORVAVEX.MINETRA.WinForms.CTRL_COMMONTOOLS
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.stalblFormName = New System.Windows.Forms.ToolStripStatusLabel
        Me.stalblVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stalblProgramMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.stapgbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.stalblEvento = New System.Windows.Forms.ToolStripStatusLabel
        Me.stalblBanderas = New System.Windows.Forms.ToolStripStatusLabel
        Me.stalblFecha = New System.Windows.Forms.ToolStripStatusLabel
        Me.stalblHora = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlTools.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCentro
        '
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(0, 64)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(752, 391)
        Me.pnlCentro.TabIndex = 1
        '
        'pnlTools
        '
        Me.pnlTools.Controls.Add(Me.CtrL_COMMONTOOLS1)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTools.Location = New System.Drawing.Point(710, 64)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(42, 391)
        Me.pnlTools.TabIndex = 5
        '
        'CtrL_COMMONTOOLS1
        '
        Me.CtrL_COMMONTOOLS1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CtrL_COMMONTOOLS1.keyDescriptions = New String() {"Buscar (F1)", "Borrar (F2)", "Cerrar (F3)", "Ayuda (F4)", "Aceptar (F5)", "Cancelar (E" & _
                    "sc)", "Emitir reporte (F6)"}
        Me.CtrL_COMMONTOOLS1.keyNames = New String() {"F1", "F2", "F3", "F4", "F5", "Esc", "F6"}
        Me.CtrL_COMMONTOOLS1.Location = New System.Drawing.Point(0, 0)
        Me.CtrL_COMMONTOOLS1.Name = "CtrL_COMMONTOOLS1"
        Me.CtrL_COMMONTOOLS1.Size = New System.Drawing.Size(42, 391)
        Me.CtrL_COMMONTOOLS1.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(752, 64)
        Me.pnlHeader.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stalblFormName, Me.stalblVersion, Me.ToolStripStatusLabel3, Me.stalblProgramMessage, Me.stapgbProgress, Me.stalblEvento, Me.stalblBanderas, Me.stalblFecha, Me.stalblHora})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 455)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(752, 25)
        Me.StatusStrip1.TabIndex = 63
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stalblFormName
        '
        Me.stalblFormName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblFormName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Menu
        Me.stalblFormName.Name = "stalblFormName"
        Me.stalblFormName.Size = New System.Drawing.Size(87, 20)
        Me.stalblFormName.Text = "Menu Grl. 1"
        Me.stalblFormName.ToolTipText = "Programa Activo"
        '
        'stalblVersion
        '
        Me.stalblVersion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblVersion.Name = "stalblVersion"
        Me.stalblVersion.Size = New System.Drawing.Size(114, 20)
        Me.stalblVersion.Text = "Versión:"
        Me.stalblVersion.ToolTipText = "Versión:"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.User
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripStatusLabel3.Text = "Usuario: N/A"
        Me.ToolStripStatusLabel3.ToolTipText = "Usuario actual del sistema."
        '
        'stalblProgramMessage
        '
        Me.stalblProgramMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblProgramMessage.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.computer
        Me.stalblProgramMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stalblProgramMessage.Name = "stalblProgramMessage"
        Me.stalblProgramMessage.Size = New System.Drawing.Size(137, 20)
        Me.stalblProgramMessage.Spring = True
        Me.stalblProgramMessage.Text = "Estado del Sistema:"
        Me.stalblProgramMessage.ToolTipText = "Estado del Sistema:"
        '
        'stapgbProgress
        '
        Me.stapgbProgress.Name = "stapgbProgress"
        Me.stapgbProgress.Size = New System.Drawing.Size(100, 19)
        Me.stapgbProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.stapgbProgress.ToolTipText = "Barra de progreso."
        '
        'stalblEvento
        '
        Me.stalblEvento.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblEvento.DoubleClickEnabled = True
        Me.stalblEvento.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.email
        Me.stalblEvento.Name = "stalblEvento"
        Me.stalblEvento.Size = New System.Drawing.Size(85, 20)
        Me.stalblEvento.Text = "0 Eventos"
        Me.stalblEvento.ToolTipText = "Emails por descargar."
        '
        'stalblBanderas
        '
        Me.stalblBanderas.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblBanderas.DoubleClickEnabled = True
        Me.stalblBanderas.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.bandera_bw
        Me.stalblBanderas.Name = "stalblBanderas"
        Me.stalblBanderas.Size = New System.Drawing.Size(56, 20)
        Me.stalblBanderas.Text = "0 Banderas"
        Me.stalblBanderas.ToolTipText = "0 Banderas"
        '
        'stalblFecha
        '
        Me.stalblFecha.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblFecha.Name = "stalblFecha"
        Me.stalblFecha.Size = New System.Drawing.Size(35, 20)
        Me.stalblFecha.Text = "Fecha"
        Me.stalblFecha.ToolTipText = "Fecha"
        '
        'stalblHora
        '
        Me.stalblHora.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblHora.Name = "stalblHora"
        Me.stalblHora.Size = New System.Drawing.Size(37, 20)
        Me.stalblHora.Text = "Hora"
        Me.stalblHora.ToolTipText = "Hora"
        '
        'frm_Menu_Grl_1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(752, 480)
        Me.Controls.Add(Me.pnlTools)
        Me.Controls.Add(Me.pnlCentro)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Menu_Grl_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control de Calidad"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTools.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
