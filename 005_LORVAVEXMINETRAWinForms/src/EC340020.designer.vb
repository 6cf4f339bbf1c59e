<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EC340020
    Inherits LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC340020))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.tsOptions = New System.Windows.Forms.ToolStrip()
        Me.tsbHome = New System.Windows.Forms.ToolStripButton()
        Me.tsbBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelFormattedFile = New System.Windows.Forms.ToolStripButton()
        Me.tsbCrystal = New System.Windows.Forms.ToolStripButton()
        Me.tsbModifyTables = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.CTRL_DashBoard1 = New LORVAVEX.MINETRA.WinForms.CTRL_DashBoard()
        Me.pnlPantalla.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.tsOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(794, 19)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.CTRL_DashBoard1)
        Me.pnlPantalla.Controls.Add(Me.pnlHeader)
        Me.pnlPantalla.Size = New System.Drawing.Size(813, 466)
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.tsOptions)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(813, 35)
        Me.pnlHeader.TabIndex = 0
        '
        'tsOptions
        '
        Me.tsOptions.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHome, Me.tsbBack, Me.tsbExportExcel, Me.tsbRefresh, Me.tsbExcelFormattedFile, Me.tsbCrystal, Me.tsbModifyTables, Me.tsbExit})
        Me.tsOptions.Location = New System.Drawing.Point(0, 0)
        Me.tsOptions.Name = "tsOptions"
        Me.tsOptions.Size = New System.Drawing.Size(813, 31)
        Me.tsOptions.TabIndex = 0
        Me.tsOptions.Text = "OPCIONES"
        '
        'tsbHome
        '
        Me.tsbHome.Image = CType(resources.GetObject("tsbHome.Image"), System.Drawing.Image)
        Me.tsbHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHome.Name = "tsbHome"
        Me.tsbHome.Size = New System.Drawing.Size(64, 28)
        Me.tsbHome.Text = "Tablero"
        Me.tsbHome.ToolTipText = "Tablero principal"
        '
        'tsbBack
        '
        Me.tsbBack.Image = CType(resources.GetObject("tsbBack.Image"), System.Drawing.Image)
        Me.tsbBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBack.Name = "tsbBack"
        Me.tsbBack.Size = New System.Drawing.Size(80, 28)
        Me.tsbBack.Text = "Regresar"
        Me.tsbBack.ToolTipText = "Regresar al tablero anterior"
        '
        'tsbExportExcel
        '
        Me.tsbExportExcel.Image = CType(resources.GetObject("tsbExportExcel.Image"), System.Drawing.Image)
        Me.tsbExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportExcel.Name = "tsbExportExcel"
        Me.tsbExportExcel.Size = New System.Drawing.Size(78, 28)
        Me.tsbExportExcel.Text = "Exportar a Excel"
        Me.tsbExportExcel.ToolTipText = "Exportar tablero a Excel"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(87, 28)
        Me.tsbRefresh.Text = "Actualizar espacios de trabajo"
        Me.tsbRefresh.ToolTipText = "Refrescar espacios de trabajo"
        '
        'tsbExcelFormattedFile
        '
        Me.tsbExcelFormattedFile.Image = CType(resources.GetObject("tsbExcelFormattedFile.Image"), System.Drawing.Image)
        Me.tsbExcelFormattedFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelFormattedFile.Name = "tsbExcelFormattedFile"
        Me.tsbExcelFormattedFile.Size = New System.Drawing.Size(172, 28)
        Me.tsbExcelFormattedFile.Text = "Formatos"
        Me.tsbExcelFormattedFile.ToolTipText = "Generar formato de Excel"
        '
        'tsbCrystal
        '
        Me.tsbCrystal.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.EC340020.Crystal
        Me.tsbCrystal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrystal.Name = "tsbCrystal"
        Me.tsbCrystal.Size = New System.Drawing.Size(109, 28)
        Me.tsbCrystal.Text = "Crystal"
        Me.tsbCrystal.ToolTipText = "Reporte Crystal"
        '
        'tsbModifyTables
        '
        Me.tsbModifyTables.Image = CType(resources.GetObject("tsbModifyTables.Image"), System.Drawing.Image)
        Me.tsbModifyTables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbModifyTables.Name = "tsbModifyTables"
        Me.tsbModifyTables.Size = New System.Drawing.Size(131, 28)
        Me.tsbModifyTables.Text = "Tablas"
        Me.tsbModifyTables.ToolTipText = "Modificar tablas"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.EC340020.componente
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(57, 28)
        Me.tsbExit.Text = "Cerrar tablero"
        '
        'CTRL_DashBoard1
        '
        Me.CTRL_DashBoard1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CTRL_DashBoard1.DashBoard = Nothing
        Me.CTRL_DashBoard1.DashBoardId = 0
        Me.CTRL_DashBoard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CTRL_DashBoard1.Location = New System.Drawing.Point(0, 35)
        Me.CTRL_DashBoard1.Name = "CTRL_DashBoard1"
        Me.CTRL_DashBoard1.ShowBackHomeButton = False
        Me.CTRL_DashBoard1.ShowDashBoardInfoPanel = False
        Me.CTRL_DashBoard1.ShowDrillDownInfoLabel = True
        Me.CTRL_DashBoard1.ShowFormattedExcelButton = False
        Me.CTRL_DashBoard1.ShowModifyTablesButton = False
        Me.CTRL_DashBoard1.ShowNavigateBackButton = False
        Me.CTRL_DashBoard1.ShowOptionsMenuStrip = True
        Me.CTRL_DashBoard1.ShowRefreshButton = False
        Me.CTRL_DashBoard1.ShowToolbar = True
        Me.CTRL_DashBoard1.Size = New System.Drawing.Size(813, 431)
        Me.CTRL_DashBoard1.StabarInfo = Nothing
        Me.CTRL_DashBoard1.TabIndex = 1
        '
        'EC340020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(814, 544)
        Me.Name = "EC340020"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.tsOptions.ResumeLayout(False)
        Me.tsOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents CTRL_DashBoard1 As CTRL_DashBoard
    Friend WithEvents tsOptions As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbModifyTables As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExcelFormattedFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCrystal As System.Windows.Forms.ToolStripButton
End Class
