Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltros
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlArea As System.Windows.Forms.Panel
    Friend WithEvents pnlTitulo As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents pnlDockFormareas As System.Windows.Forms.Panel
    Friend WithEvents gbx_botones As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbx_pnlAreaTrabajo As System.Windows.Forms.GroupBox
    Friend WithEvents barraStatus As System.Windows.Forms.StatusBar
    Friend WithEvents sbpARCHIVO As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpFECHAHAIN As System.Windows.Forms.StatusBarPanel
    Public WithEvents pnlAreaTrabajo As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltros))
        Me.pnlArea = New System.Windows.Forms.Panel()
        Me.pnlDockFormareas = New System.Windows.Forms.Panel()
        Me.gbx_botones = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbx_pnlAreaTrabajo = New System.Windows.Forms.GroupBox()
        Me.pnlAreaTrabajo = New System.Windows.Forms.Panel()
        Me.pnlTitulo = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.barraStatus = New System.Windows.Forms.StatusBar()
        Me.sbpARCHIVO = New System.Windows.Forms.StatusBarPanel()
        Me.sbpFECHAHAIN = New System.Windows.Forms.StatusBarPanel()
        Me.pnlArea.SuspendLayout()
        Me.pnlDockFormareas.SuspendLayout()
        Me.gbx_botones.SuspendLayout()
        Me.gbx_pnlAreaTrabajo.SuspendLayout()
        Me.pnlTitulo.SuspendLayout()
        CType(Me.sbpARCHIVO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpFECHAHAIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlArea
        '
        Me.pnlArea.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlArea.Controls.Add(Me.pnlDockFormareas)
        Me.pnlArea.Controls.Add(Me.pnlTitulo)
        Me.pnlArea.Location = New System.Drawing.Point(8, 8)
        Me.pnlArea.Name = "pnlArea"
        Me.pnlArea.Size = New System.Drawing.Size(624, 320)
        Me.pnlArea.TabIndex = 59
        '
        'pnlDockFormareas
        '
        Me.pnlDockFormareas.Controls.Add(Me.gbx_botones)
        Me.pnlDockFormareas.Controls.Add(Me.gbx_pnlAreaTrabajo)
        Me.pnlDockFormareas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDockFormareas.Location = New System.Drawing.Point(0, 32)
        Me.pnlDockFormareas.Name = "pnlDockFormareas"
        Me.pnlDockFormareas.Size = New System.Drawing.Size(624, 288)
        Me.pnlDockFormareas.TabIndex = 9
        '
        'gbx_botones
        '
        Me.gbx_botones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbx_botones.Controls.Add(Me.btnAceptar)
        Me.gbx_botones.Controls.Add(Me.btnCancel)
        Me.gbx_botones.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbx_botones.Location = New System.Drawing.Point(-136, 226)
        Me.gbx_botones.Name = "gbx_botones"
        Me.gbx_botones.Size = New System.Drawing.Size(752, 56)
        Me.gbx_botones.TabIndex = 7
        Me.gbx_botones.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(528, 16)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(640, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 32)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = ""
        '
        'gbx_pnlAreaTrabajo
        '
        Me.gbx_pnlAreaTrabajo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbx_pnlAreaTrabajo.Controls.Add(Me.pnlAreaTrabajo)
        Me.gbx_pnlAreaTrabajo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbx_pnlAreaTrabajo.Location = New System.Drawing.Point(8, 0)
        Me.gbx_pnlAreaTrabajo.Name = "gbx_pnlAreaTrabajo"
        Me.gbx_pnlAreaTrabajo.Size = New System.Drawing.Size(608, 224)
        Me.gbx_pnlAreaTrabajo.TabIndex = 6
        Me.gbx_pnlAreaTrabajo.TabStop = False
        '
        'pnlAreaTrabajo
        '
        Me.pnlAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAreaTrabajo.Location = New System.Drawing.Point(3, 16)
        Me.pnlAreaTrabajo.Name = "pnlAreaTrabajo"
        Me.pnlAreaTrabajo.Size = New System.Drawing.Size(602, 205)
        Me.pnlAreaTrabajo.TabIndex = 0
        '
        'pnlTitulo
        '
        Me.pnlTitulo.BackgroundImage = CType(resources.GetObject("pnlTitulo.BackgroundImage"), System.Drawing.Image)
        Me.pnlTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitulo.Controls.Add(Me.lblTitulo)
        Me.pnlTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitulo.Name = "pnlTitulo"
        Me.pnlTitulo.Size = New System.Drawing.Size(624, 32)
        Me.pnlTitulo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.Font = New System.Drawing.Font("", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(622, 30)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = ""
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'barraStatus
        '
        Me.barraStatus.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barraStatus.Location = New System.Drawing.Point(0, 332)
        Me.barraStatus.Name = "barraStatus"
        Me.barraStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpARCHIVO, Me.sbpFECHAHAIN})
        Me.barraStatus.ShowPanels = True
        Me.barraStatus.Size = New System.Drawing.Size(640, 16)
        Me.barraStatus.TabIndex = 60
        Me.barraStatus.Text = "barraStatus"
        '
        'sbpARCHIVO
        '
        Me.sbpARCHIVO.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpARCHIVO.Text = ""
        Me.sbpARCHIVO.ToolTipText = ""
        Me.sbpARCHIVO.Width = 123
        '
        'sbpFECHAHAIN
        '
        Me.sbpFECHAHAIN.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpFECHAHAIN.Width = 501
        '
        'frmFiltros
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(640, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.barraStatus)
        Me.Controls.Add(Me.pnlArea)
        Me.KeyPreview = True
        Me.Name = "frmFiltros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.pnlArea.ResumeLayout(False)
        Me.pnlDockFormareas.ResumeLayout(False)
        Me.gbx_botones.ResumeLayout(False)
        Me.gbx_pnlAreaTrabajo.ResumeLayout(False)
        Me.pnlTitulo.ResumeLayout(False)
        CType(Me.sbpARCHIVO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpFECHAHAIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
