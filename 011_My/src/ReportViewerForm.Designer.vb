Partial Class ReportViewerForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents MainStatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents LeftStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FillStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ExcelButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents HiddenButtonOne As System.Windows.Forms.Button
    Friend WithEvents HiddenButtonTwo As System.Windows.Forms.Button
    Friend WithEvents MiddleStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents DiskExportButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportViewerForm))
        Me.MainStatusBar = New System.Windows.Forms.StatusBar
        Me.LeftStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.MiddleStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.FillStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.ReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.DiskExportButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ExcelButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.HiddenButtonOne = New System.Windows.Forms.Button
        Me.HiddenButtonTwo = New System.Windows.Forms.Button
        CType(Me.LeftStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MiddleStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FillStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BottomPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 446)
        Me.MainStatusBar.Name = "StatusBar2"
        Me.MainStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.LeftStatusPanel, Me.MiddleStatusPanel, Me.FillStatusPanel})
        Me.MainStatusBar.ShowPanels = True
        Me.MainStatusBar.Size = New System.Drawing.Size(920, 24)
        Me.MainStatusBar.SizingGrip = False
        Me.MainStatusBar.TabIndex = 7
        Me.MainStatusBar.Text = "StatusBar2"
        '
        'LeftStatusPanel
        '
        Me.LeftStatusPanel.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.LeftStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.LeftStatusPanel.Name = "pnlDato"
        Me.LeftStatusPanel.Text = "10/10/2005"
        Me.LeftStatusPanel.Width = 119
        '
        'MiddleStatusPanel
        '
        Me.MiddleStatusPanel.MinWidth = 100
        Me.MiddleStatusPanel.Name = "StatusBarPanel3"
        Me.MiddleStatusPanel.Text = "PRIRORIO RalsaZa"
        '
        'FillStatusPanel
        '
        Me.FillStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.FillStatusPanel.Name = "pnlEtapa"
        Me.FillStatusPanel.Width = 701
        '
        'ReportViewer
        '
        Me.ReportViewer.ActiveViewIndex = -1
        Me.ReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReportViewer.DisplayGroupTree = False
        Me.ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer.EnableDrillDown = False
        Me.ReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer.Name = "crvReporte"
        Me.ReportViewer.SelectionFormula = ""
        Me.ReportViewer.ShowCloseButton = False
        Me.ReportViewer.ShowExportButton = False
        Me.ReportViewer.ShowPrintButton = False
        Me.ReportViewer.ShowRefreshButton = False
        Me.ReportViewer.Size = New System.Drawing.Size(920, 382)
        Me.ReportViewer.TabIndex = 8
        Me.ReportViewer.ViewTimeSelectionFormula = ""
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.ButtonPanel)
        Me.BottomPanel.Controls.Add(Me.HiddenButtonOne)
        Me.BottomPanel.Controls.Add(Me.HiddenButtonTwo)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 382)
        Me.BottomPanel.Name = "Panel1"
        Me.BottomPanel.Size = New System.Drawing.Size(920, 64)
        Me.BottomPanel.TabIndex = 9
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonPanel.Controls.Add(Me.DiskExportButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Controls.Add(Me.ExcelButton)
        Me.ButtonPanel.Controls.Add(Me.PrintButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(328, 8)
        Me.ButtonPanel.Name = "Panel2"
        Me.ButtonPanel.Size = New System.Drawing.Size(584, 48)
        Me.ButtonPanel.TabIndex = 0
        '
        'DiskExportButton
        '
        Me.DiskExportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DiskExportButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiskExportButton.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.DiskExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DiskExportButton.Location = New System.Drawing.Point(296, 8)
        Me.DiskExportButton.Name = "Button6"
        Me.DiskExportButton.Size = New System.Drawing.Size(136, 32)
        Me.DiskExportButton.TabIndex = 2
        Me.DiskExportButton.Text = "Exp. PDF"
        '
        'CloseButton
        '
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Image = CType(resources.GetObject("cmdExcelMS.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.Location = New System.Drawing.Point(440, 8)
        Me.CloseButton.Name = "cmdExcelMS"
        Me.CloseButton.Size = New System.Drawing.Size(136, 32)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "Exportar a Excel"
        '
        'ExcelButton
        '
        Me.ExcelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExcelButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExcelButton.Image = CType(resources.GetObject("cmdPlano.Image"), System.Drawing.Image)
        Me.ExcelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExcelButton.Location = New System.Drawing.Point(152, 8)
        Me.ExcelButton.Name = "cmdPlano"
        Me.ExcelButton.Size = New System.Drawing.Size(136, 32)
        Me.ExcelButton.TabIndex = 1
        Me.ExcelButton.Text = "Exp. PDF"
        '
        'PrintButton
        '
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(8, 8)
        Me.PrintButton.Name = "cmdImprimir"
        Me.PrintButton.Size = New System.Drawing.Size(136, 32)
        Me.PrintButton.TabIndex = 0
        Me.PrintButton.Text = "Imprimir"
        '
        'HiddenButtonOne
        '
        Me.HiddenButtonOne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HiddenButtonOne.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenButtonOne.Image = CType(resources.GetObject("cmdCerrarPlano.Image"), System.Drawing.Image)
        Me.HiddenButtonOne.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HiddenButtonOne.Location = New System.Drawing.Point(40, 16)
        Me.HiddenButtonOne.Name = "cmdCerrarPlano"
        Me.HiddenButtonOne.Size = New System.Drawing.Size(136, 32)
        Me.HiddenButtonOne.TabIndex = 3
        Me.HiddenButtonOne.Text = "Cerrar Plano"
        Me.HiddenButtonOne.Visible = False
        '
        'HiddenButtonTwo
        '
        Me.HiddenButtonTwo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HiddenButtonTwo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenButtonTwo.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.HiddenButtonTwo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HiddenButtonTwo.Location = New System.Drawing.Point(184, 16)
        Me.HiddenButtonTwo.Name = "cmdExcel"
        Me.HiddenButtonTwo.Size = New System.Drawing.Size(136, 32)
        Me.HiddenButtonTwo.TabIndex = 4
        Me.HiddenButtonTwo.Text = "A Excel"
        Me.HiddenButtonTwo.Visible = False
        '
        'ReportViewerForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(920, 470)
        Me.Controls.Add(Me.ReportViewer)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.MainStatusBar)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportesX"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReportesX"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LeftStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MiddleStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FillStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomPanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
