Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components Is Nothing)) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required by the Windows Form Designer
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusBarHost As System.Windows.Forms.Panel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents ContentsPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FillerPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TopSpacer As System.Windows.Forms.Panel
    Friend WithEvents BodyPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents GridHost As System.Windows.Forms.Panel
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents GridTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents FifthColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents BottomValueLabel As System.Windows.Forms.Label
    Friend WithEvents TopValueLabel As System.Windows.Forms.Label
    Friend WithEvents FirstColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SecondColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ThirdColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents FourthColumn As System.Windows.Forms.DataGridTextBoxColumn

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.StatusBarHost = New System.Windows.Forms.Panel
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.ContentsPanel = New System.Windows.Forms.StatusBarPanel
        Me.FillerPanel = New System.Windows.Forms.StatusBarPanel
        Me.TopSpacer = New System.Windows.Forms.Panel
        Me.BodyPanel = New System.Windows.Forms.Panel
        Me.GridHost = New System.Windows.Forms.Panel
        Me.ResultsGrid = New System.Windows.Forms.DataGrid
        Me.GridTableStyle = New System.Windows.Forms.DataGridTableStyle
        Me.FirstColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.SecondColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ThirdColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.FourthColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.FifthColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ButtonGroup = New System.Windows.Forms.GroupBox
        Me.ExitButton = New System.Windows.Forms.Button
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.BottomValueLabel = New System.Windows.Forms.Label
        Me.TopValueLabel = New System.Windows.Forms.Label
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.StatusBarHost.SuspendLayout()
        CType(Me.ContentsPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FillerPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BodyPanel.SuspendLayout()
        Me.GridHost.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBarHost
        '
        Me.StatusBarHost.Controls.Add(Me.StatusBar)
        Me.StatusBarHost.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBarHost.Location = New System.Drawing.Point(0, 478)
        Me.StatusBarHost.Name = "Panel1"
        Me.StatusBarHost.Size = New System.Drawing.Size(608, 24)
        Me.StatusBarHost.TabIndex = 4
        '
        'StatusBar
        '
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Location = New System.Drawing.Point(0, 0)
        Me.StatusBar.Name = "StatusBar1"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.ContentsPanel, Me.FillerPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(608, 24)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "&&PnlDate&&"
        '
        'ContentsPanel
        '
        Me.ContentsPanel.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ContentsPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.ContentsPanel.Text = "&&PnlStatus&&"
        Me.ContentsPanel.Width = 136
        '
        'FillerPanel
        '
        Me.FillerPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.FillerPanel.Width = 472
        '
        'TopSpacer
        '
        Me.TopSpacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopSpacer.Location = New System.Drawing.Point(0, 0)
        Me.TopSpacer.Name = "Panel2"
        Me.TopSpacer.Size = New System.Drawing.Size(608, 8)
        Me.TopSpacer.TabIndex = 5
        '
        'BodyPanel
        '
        Me.BodyPanel.Controls.Add(Me.GridHost)
        Me.BodyPanel.Controls.Add(Me.ButtonGroup)
        Me.BodyPanel.Controls.Add(Me.HeaderPanel)
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BodyPanel.Location = New System.Drawing.Point(0, 8)
        Me.BodyPanel.Name = "Panel11"
        Me.BodyPanel.Size = New System.Drawing.Size(608, 470)
        Me.BodyPanel.TabIndex = 6
        '
        'GridHost
        '
        Me.GridHost.Controls.Add(Me.ResultsGrid)
        Me.GridHost.Location = New System.Drawing.Point(4, 68)
        Me.GridHost.Name = "Panel4"
        Me.GridHost.Size = New System.Drawing.Size(600, 342)
        Me.GridHost.TabIndex = 7
        '
        'ResultsGrid
        '
        Me.ResultsGrid.CaptionVisible = False
        Me.ResultsGrid.DataMember = ""
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultsGrid.Location = New System.Drawing.Point(0, 0)
        Me.ResultsGrid.Name = "DG1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.Size = New System.Drawing.Size(600, 342)
        Me.ResultsGrid.TabIndex = 0
        Me.ResultsGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.GridTableStyle})
        '
        'GridTableStyle
        '
        Me.GridTableStyle.AllowSorting = False
        Me.GridTableStyle.DataGrid = Me.ResultsGrid
        Me.GridTableStyle.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.FirstColumn, Me.SecondColumn, Me.ThirdColumn, Me.FourthColumn, Me.FifthColumn})
        Me.GridTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GridTableStyle.MappingName = ""
        Me.GridTableStyle.ReadOnly = True
        '
        'FirstColumn
        '
        Me.FirstColumn.Format = ""
        Me.FirstColumn.FormatInfo = Nothing
        Me.FirstColumn.HeaderText = "Initials"
        Me.FirstColumn.MappingName = "Initials"
        Me.FirstColumn.NullText = ""
        Me.FirstColumn.Width = 70
        '
        'SecondColumn
        '
        Me.SecondColumn.Format = ""
        Me.SecondColumn.FormatInfo = Nothing
        Me.SecondColumn.HeaderText = "Last Name"
        Me.SecondColumn.MappingName = "Last Name"
        Me.SecondColumn.NullText = ""
        Me.SecondColumn.Width = 150
        '
        'ThirdColumn
        '
        Me.ThirdColumn.Format = ""
        Me.ThirdColumn.FormatInfo = Nothing
        Me.ThirdColumn.HeaderText = "First Name"
        Me.ThirdColumn.MappingName = "First Name"
        Me.ThirdColumn.NullText = ""
        Me.ThirdColumn.Width = 150
        '
        'FourthColumn
        '
        Me.FourthColumn.Format = ""
        Me.FourthColumn.FormatInfo = Nothing
        Me.FourthColumn.HeaderText = "MI"
        Me.FourthColumn.MappingName = "MI"
        Me.FourthColumn.NullText = ""
        Me.FourthColumn.Width = 75
        '
        'FifthColumn
        '
        Me.FifthColumn.Format = ""
        Me.FifthColumn.FormatInfo = Nothing
        Me.FifthColumn.HeaderText = "LORVAVEX User"
        Me.FifthColumn.MappingName = "LORVAVEX User"
        Me.FifthColumn.NullText = ""
        Me.FifthColumn.Width = 150
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.ExitButton)
        Me.ButtonGroup.Location = New System.Drawing.Point(488, 416)
        Me.ButtonGroup.Name = "GroupBox1"
        Me.ButtonGroup.Size = New System.Drawing.Size(112, 48)
        Me.ButtonGroup.TabIndex = 6
        Me.ButtonGroup.TabStop = False
        '
        'ExitButton
        '
        Me.ExitButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Location = New System.Drawing.Point(16, 16)
        Me.ExitButton.Name = "btnOK"
        Me.ExitButton.Size = New System.Drawing.Size(80, 24)
        Me.ExitButton.TabIndex = 4
        Me.ExitButton.Text = "&OK"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.BottomValueLabel)
        Me.HeaderPanel.Controls.Add(Me.TopValueLabel)
        Me.HeaderPanel.Controls.Add(Me.CaptionLabel)
        Me.HeaderPanel.Controls.Add(Me.HeaderLabel)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "Panel31"
        Me.HeaderPanel.Size = New System.Drawing.Size(608, 64)
        Me.HeaderPanel.TabIndex = 5
        '
        'BottomValueLabel
        '
        Me.BottomValueLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BottomValueLabel.Location = New System.Drawing.Point(122, 32)
        Me.BottomValueLabel.Name = "lblGEN_UserName"
        Me.BottomValueLabel.Size = New System.Drawing.Size(350, 21)
        Me.BottomValueLabel.TabIndex = 6
        Me.BottomValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopValueLabel
        '
        Me.TopValueLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TopValueLabel.Location = New System.Drawing.Point(122, 8)
        Me.TopValueLabel.Name = "lblGEN_Area"
        Me.TopValueLabel.Size = New System.Drawing.Size(350, 21)
        Me.TopValueLabel.TabIndex = 5
        Me.TopValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.Location = New System.Drawing.Point(38, 34)
        Me.CaptionLabel.Name = "Label3"
        Me.CaptionLabel.Size = New System.Drawing.Size(79, 17)
        Me.CaptionLabel.TabIndex = 2
        Me.CaptionLabel.Text = "User Name:"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(10, 10)
        Me.HeaderLabel.Name = "lblGEN_CFR"
        Me.HeaderLabel.Size = New System.Drawing.Size(108, 17)
        Me.HeaderLabel.TabIndex = 1
        Me.HeaderLabel.Text = "Work Group: "
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ExitButton
        Me.ClientSize = New System.Drawing.Size(608, 502)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.TopSpacer)
        Me.Controls.Add(Me.StatusBarHost)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xDLG600071"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Group"
        Me.StatusBarHost.ResumeLayout(False)
        CType(Me.ContentsPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FillerPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BodyPanel.ResumeLayout(False)
        Me.GridHost.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
