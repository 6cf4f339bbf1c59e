<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FullScreen_Grl_1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FullScreen_Grl_1))
        Me.pnlPantalla = New System.Windows.Forms.Panel()
        Me.grpAreaTrabajo = New System.Windows.Forms.GroupBox()
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.pnlDerecha = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnMasColumnas = New System.Windows.Forms.Button()
        Me.btnMenosColumnas = New System.Windows.Forms.Button()
        Me.pbProgreso = New System.Windows.Forms.ProgressBar()
        Me.pnlIzquierda = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.stpTib = New System.Windows.Forms.ToolStrip()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.stsStatus = New System.Windows.Forms.StatusStrip()
        Me.stalblProgramName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblProgramVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblProgramMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stapgbProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.stalblMensajes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblBanderas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbbBanner = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xtraTibStd1 = New XtraMinetraToolBar()
        Me.pnlPantalla.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.pnlDerecha.SuspendLayout()
        Me.pnlIzquierda.SuspendLayout()
        Me.stsStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPantalla.Controls.Add(Me.grpAreaTrabajo)
        Me.pnlPantalla.Controls.Add(Me.pnlIzquierda)
        Me.pnlPantalla.Location = New System.Drawing.Point(8, 8)
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(832, 496)
        Me.pnlPantalla.TabIndex = 61
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.pnlCentro)
        Me.grpAreaTrabajo.Controls.Add(Me.pnlDerecha)
        Me.grpAreaTrabajo.Controls.Add(Me.pnlHeader)
        Me.grpAreaTrabajo.Controls.Add(Me.btnMasColumnas)
        Me.grpAreaTrabajo.Controls.Add(Me.btnMenosColumnas)
        Me.grpAreaTrabajo.Controls.Add(Me.pbProgreso)
        Me.grpAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(0, 50)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(832, 446)
        Me.grpAreaTrabajo.TabIndex = 1
        Me.grpAreaTrabajo.TabStop = False
        '
        'pnlCentro
        '
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(3, 88)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(778, 355)
        Me.pnlCentro.TabIndex = 1
        '
        'pnlDerecha
        '
        Me.pnlDerecha.Controls.Add(Me.xtraTibStd1)
        Me.pnlDerecha.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDerecha.Location = New System.Drawing.Point(781, 88)
        Me.pnlDerecha.Name = "pnlDerecha"
        Me.pnlDerecha.Size = New System.Drawing.Size(48, 355)
        Me.pnlDerecha.TabIndex = 5
        '
        'pnlHeader
        '
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(3, 16)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(826, 72)
        Me.pnlHeader.TabIndex = 0
        '
        'btnMasColumnas
        '
        Me.btnMasColumnas.BackColor = System.Drawing.Color.DarkRed
        Me.btnMasColumnas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMasColumnas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMasColumnas.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnMasColumnas.Location = New System.Drawing.Point(648, 368)
        Me.btnMasColumnas.Name = "btnMasColumnas"
        Me.btnMasColumnas.Size = New System.Drawing.Size(88, 24)
        Me.btnMasColumnas.TabIndex = 5
        Me.btnMasColumnas.Text = "Mas +"
        Me.btnMasColumnas.UseVisualStyleBackColor = False
        Me.btnMasColumnas.Visible = False
        '
        'btnMenosColumnas
        '
        Me.btnMenosColumnas.BackColor = System.Drawing.Color.DarkRed
        Me.btnMenosColumnas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenosColumnas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenosColumnas.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnMenosColumnas.Location = New System.Drawing.Point(552, 368)
        Me.btnMenosColumnas.Name = "btnMenosColumnas"
        Me.btnMenosColumnas.Size = New System.Drawing.Size(96, 24)
        Me.btnMenosColumnas.TabIndex = 5
        Me.btnMenosColumnas.Text = "Menos -"
        Me.btnMenosColumnas.UseVisualStyleBackColor = False
        Me.btnMenosColumnas.Visible = False
        '
        'pbProgreso
        '
        Me.pbProgreso.Location = New System.Drawing.Point(448, 368)
        Me.pbProgreso.Name = "pbProgreso"
        Me.pbProgreso.Size = New System.Drawing.Size(100, 23)
        Me.pbProgreso.TabIndex = 5
        Me.pbProgreso.Visible = False
        '
        'pnlIzquierda
        '
        Me.pnlIzquierda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlIzquierda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIzquierda.Controls.Add(Me.lblTitulo)
        Me.pnlIzquierda.Controls.Add(Me.stpTib)
        Me.pnlIzquierda.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIzquierda.Location = New System.Drawing.Point(0, 0)
        Me.pnlIzquierda.Name = "pnlIzquierda"
        Me.pnlIzquierda.Size = New System.Drawing.Size(832, 50)
        Me.pnlIzquierda.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Navy
        Me.lblTitulo.Location = New System.Drawing.Point(2, 23)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(830, 23)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Titulo aqui"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'stpTib
        '
        Me.stpTib.Location = New System.Drawing.Point(0, 0)
        Me.stpTib.Name = "stpTib"
        Me.stpTib.Size = New System.Drawing.Size(830, 25)
        Me.stpTib.TabIndex = 0
        Me.stpTib.Text = "stpTib"
        '
        'stsStatus
        '
        Me.stsStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stalblProgramName, Me.stalblProgramVersion, Me.stalblUserName, Me.stalblProgramMessage, Me.stapgbProgress, Me.stalblMensajes, Me.stalblBanderas, Me.stalblDate, Me.tbbBanner})
        Me.stsStatus.Location = New System.Drawing.Point(0, 507)
        Me.stsStatus.Name = "stsStatus"
        Me.stsStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stsStatus.ShowItemToolTips = True
        Me.stsStatus.Size = New System.Drawing.Size(848, 25)
        Me.stsStatus.TabIndex = 63
        Me.stsStatus.Text = "stsStatus"
        '
        'stalblProgramName
        '
        Me.stalblProgramName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblProgramName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.LORVAVEX_BOTON_3
        Me.stalblProgramName.Name = "stalblProgramName"
        Me.stalblProgramName.Size = New System.Drawing.Size(87, 20)
        Me.stalblProgramName.Text = "PROGRAMA"
        Me.stalblProgramName.ToolTipText = "Programa Actual"
        '
        'stalblProgramVersion
        '
        Me.stalblProgramVersion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblProgramVersion.Name = "stalblProgramVersion"
        Me.stalblProgramVersion.Size = New System.Drawing.Size(113, 20)
        Me.stalblProgramVersion.Text = "VERSION"
        Me.stalblProgramVersion.ToolTipText = "VERSION"
        '
        'stalblUserName
        '
        Me.stalblUserName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblUserName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.lorvavex_boton_2
        Me.stalblUserName.Name = "stalblUserName"
        Me.stalblUserName.Size = New System.Drawing.Size(84, 20)
        Me.stalblUserName.Text = "USUARIO"
        Me.stalblUserName.ToolTipText = "Nombre de Usuario"
        '
        'stalblProgramMessage
        '
        Me.stalblProgramMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblProgramMessage.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.LORVAVEX_BOTON_4
        Me.stalblProgramMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stalblProgramMessage.Name = "stalblProgramMessage"
        Me.stalblProgramMessage.Size = New System.Drawing.Size(234, 20)
        Me.stalblProgramMessage.Spring = True
        Me.stalblProgramMessage.Text = "MENSAJE DE USO AQUI"
        Me.stalblProgramMessage.ToolTipText = "MENSAJE DE USO AQUI"
        '
        'stapgbProgress
        '
        Me.stapgbProgress.Name = "stapgbProgress"
        Me.stapgbProgress.Size = New System.Drawing.Size(100, 19)
        Me.stapgbProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.stapgbProgress.ToolTipText = "Progreso del proceso"
        '
        'stalblMensajes
        '
        Me.stalblMensajes.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblMensajes.DoubleClickEnabled = True
        Me.stalblMensajes.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.email
        Me.stalblMensajes.Name = "stalblMensajes"
        Me.stalblMensajes.Size = New System.Drawing.Size(85, 20)
        Me.stalblMensajes.Text = "A TRABAJAR"
        Me.stalblMensajes.ToolTipText = "Da doble click para abrir Bandeja de Mensajes"
        '
        'stalblBanderas
        '
        Me.stalblBanderas.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblBanderas.DoubleClickEnabled = True
        Me.stalblBanderas.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.flag
        Me.stalblBanderas.Name = "stalblBanderas"
        Me.stalblBanderas.Size = New System.Drawing.Size(56, 20)
        Me.stalblBanderas.Text = "FLAGGED"
        Me.stalblBanderas.ToolTipText = "FLAGGED"
        '
        'stalblDate
        '
        Me.stalblDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblDate.Name = "stalblDate"
        Me.stalblDate.Size = New System.Drawing.Size(35, 20)
        Me.stalblDate.Text = "DATE"
        Me.stalblDate.ToolTipText = "DATE"
        '
        'tbbBanner
        '
        Me.tbbBanner.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tbbBanner.Name = "tbbBanner"
        Me.tbbBanner.Size = New System.Drawing.Size(37, 20)
        Me.tbbBanner.Text = "time"
        Me.tbbBanner.ToolTipText = "time"
        '
        'xtraTibStd1
        '
        Me.xtraTibStd1.Dock = System.Windows.Forms.DockStyle.Right
        Me.xtraTibStd1.keyDescriptions = New String() {"[F2] Guardar", "[F4] Actualizar", "[F6] Sig_Reg", "[F8] Ayuda", "[F10] Salir", "[F3] Nuevo", "[F5] Consulta", "[F7] Ant_Reg"}
        Me.xtraTibStd1.keyNames = New String() {"TB_Guardar", "TB_Actualizar", "TB_Siguiente", "TB_Ayuda", "TB_Salir", "TB_Nuevo", "TB_Consulta", "TB_Anterior"}
        Me.xtraTibStd1.Location = New System.Drawing.Point(1, 0)
        Me.xtraTibStd1.Name = "xtraTibStd1"
        Me.xtraTibStd1.Size = New System.Drawing.Size(47, 355)
        Me.xtraTibStd1.TabIndex = 1
        '
        'frm_FullScreen_Grl_1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(848, 532)
        Me.Controls.Add(Me.stsStatus)
        Me.Controls.Add(Me.pnlPantalla)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_FullScreen_Grl_1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Turbo Integrated Advantage"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.pnlDerecha.ResumeLayout(False)
        Me.pnlIzquierda.ResumeLayout(False)
        Me.pnlIzquierda.PerformLayout()
        Me.stsStatus.ResumeLayout(False)
        Me.stsStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stsStatus As StatusStrip
    Friend WithEvents stalblProgramName As ToolStripStatusLabel
    Friend WithEvents stalblProgramVersion As ToolStripStatusLabel
    Friend WithEvents stalblUserName As ToolStripStatusLabel
    Protected Friend WithEvents stalblProgramMessage As ToolStripStatusLabel
    Friend WithEvents stalblMensajes As ToolStripStatusLabel
    Friend WithEvents stalblBanderas As ToolStripStatusLabel
    Friend WithEvents stalblDate As ToolStripStatusLabel
    Friend WithEvents tbbBanner As ToolStripStatusLabel
    Protected Friend WithEvents stapgbProgress As ToolStripProgressBar
    Friend WithEvents stpTib As ToolStrip
    Friend WithEvents xtraTibStd1 As XtraMinetraToolBar
    Public WithEvents pnlPantalla As Panel
    Public WithEvents grpAreaTrabajo As GroupBox
    Friend WithEvents pnlIzquierda As Panel
    Public WithEvents lblTitulo As Label
    Friend WithEvents ttToolTip As ToolTip
    Friend WithEvents btnMasColumnas As Button
    Friend WithEvents btnMenosColumnas As Button
    Friend WithEvents tmrClock As Timer
    Friend WithEvents pnlDerecha As Panel
    Public WithEvents pnlHeader As Panel
    Public WithEvents pnlCentro As Panel
    Public WithEvents pbProgreso As ProgressBar
End Class
