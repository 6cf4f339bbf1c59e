<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_COMMONTOOLS
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents toolTools As System.Windows.Forms.ToolStrip
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCalend As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMsg As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnQues As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChPas As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewSchedule As System.Windows.Forms.ToolStripButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_COMMONTOOLS))
        Me.toolTools = New System.Windows.Forms.ToolStrip()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.btnCalc = New System.Windows.Forms.ToolStripButton()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.btnCalend = New System.Windows.Forms.ToolStripButton()
        Me.btnMsg = New System.Windows.Forms.ToolStripButton()
        Me.btnFile = New System.Windows.Forms.ToolStripButton()
        Me.btnQues = New System.Windows.Forms.ToolStripButton()
        Me.btnChPas = New System.Windows.Forms.ToolStripButton()
        Me.btnNewSchedule = New System.Windows.Forms.ToolStripButton()
        Me.toolTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolTools
        '
        Me.toolTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.toolTools.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.toolTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSearch, Me.btnCalc, Me.btnCalend, Me.btnMsg, Me.btnFile, Me.btnQues, Me.btnChPas, Me.btnNewSchedule, Me.btnHelp})
        Me.toolTools.Location = New System.Drawing.Point(0, 0)
        Me.toolTools.Name = "toolTools"
        Me.toolTools.Size = New System.Drawing.Size(41, 464)
        Me.toolTools.TabIndex = 0
        Me.toolTools.Text = "toolTools"
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = CType(resources.GetObject("sbtnSearch"), System.Drawing.Image)
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "AgendaItem"
        Me.btnSearch.Size = New System.Drawing.Size(38, 40)
        Me.btnSearch.Text = "ToolStripButton1"
        Me.btnSearch.ToolTipText = "Nueva Agenda (ALT+N)"
        '
        'btnCalc
        '
        Me.btnCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalc.Image = CType(resources.GetObject("sbtnCalc"), System.Drawing.Image)
        Me.btnCalc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalc.Name = "Calculator"
        Me.btnCalc.Size = New System.Drawing.Size(38, 40)
        Me.btnCalc.Text = "ToolStripButton3"
        Me.btnCalc.ToolTipText = "Calculadora"
        '
        'btnHelp
        '
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ayuda_bn
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "Ayuda"
        Me.btnHelp.Size = New System.Drawing.Size(40, 40)
        Me.btnHelp.Text = "ToolStripButton8"
        '
        'btnCalend
        '
        Me.btnCalend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalend.Image = CType(resources.GetObject("sbtnCalend"), System.Drawing.Image)
        Me.btnCalend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalend.Name = "CalendarAndTaskPad"
        Me.btnCalend.Size = New System.Drawing.Size(38, 40)
        Me.btnCalend.Text = "ToolStripButton5"
        Me.btnCalend.ToolTipText = "Calendario/Bloc de Tareas"
        '
        'btnMsg
        '
        Me.btnMsg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMsg.Image = CType(resources.GetObject("sbtnMsg"), System.Drawing.Image)
        Me.btnMsg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMsg.Name = "Email"
        Me.btnMsg.Size = New System.Drawing.Size(38, 40)
        Me.btnMsg.Text = "ToolStripButton4"
        Me.btnMsg.ToolTipText = "Enviar mensaje"
        '
        'btnFile
        '
        Me.btnFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFile.Image = CType(resources.GetObject("btnFile.Image"), System.Drawing.Image)
        Me.btnFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFile.Name = "FileData"
        Me.btnFile.Size = New System.Drawing.Size(38, 40)
        Me.btnFile.Text = "ToolStripButton9"
        Me.btnFile.ToolTipText = "Inserción de datos de archivos"
        '
        'btnQues
        '
        Me.btnQues.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnQues.Image = CType(resources.GetObject("sbtnQues"), System.Drawing.Image)
        Me.btnQues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnQues.Name = "TipsAndHelp"
        Me.btnQues.Size = New System.Drawing.Size(38, 40)
        Me.btnQues.Text = "ToolStripButton2"
        Me.btnQues.ToolTipText = "Consejos y ayuda"
        '
        'btnChPas
        '
        Me.btnChPas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnChPas.Image = CType(resources.GetObject("btnChPas.Image"), System.Drawing.Image)
        Me.btnChPas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChPas.Name = "ChangePassword"
        Me.btnChPas.Size = New System.Drawing.Size(38, 40)
        Me.btnChPas.Text = "ToolStripButton7"
        Me.btnChPas.ToolTipText = "Cambiar password"
        '
        'btnNewSchedule
        '
        Me.btnNewSchedule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewSchedule.Image = CType(resources.GetObject("btnNewSchedule.Image"), System.Drawing.Image)
        Me.btnNewSchedule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewSchedule.Name = "btnNewSchedule"
        Me.btnNewSchedule.Size = New System.Drawing.Size(38, 40)
        Me.btnNewSchedule.Text = "ToolStripButton1"
        Me.btnNewSchedule.ToolTipText = "Desplegar la forma de programación"
        '
        'CTRL_COMMONTOOLS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.toolTools)
        Me.Name = "CTRL_COMMONTOOLS"
        Me.Size = New System.Drawing.Size(42, 464)
        Me.toolTools.ResumeLayout(False)
        Me.toolTools.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
