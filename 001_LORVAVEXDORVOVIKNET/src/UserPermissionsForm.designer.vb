Partial Public NotInheritable Class UserPermissionsForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents LeftStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FillStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TopSpacerPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents UserInfoPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents GroupCodeValue As System.Windows.Forms.Label
    Friend WithEvents PositionLabel As System.Windows.Forms.Label
    Friend WithEvents PositionCodeValue As System.Windows.Forms.Label
    Friend WithEvents LoginValue As System.Windows.Forms.Label
    Friend WithEvents EmailValue As System.Windows.Forms.Label
    Friend WithEvents NameValue As System.Windows.Forms.Label
    Friend WithEvents LoginLabel As System.Windows.Forms.Label
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents InitialsLabel As System.Windows.Forms.Label
    Friend WithEvents InitialsValue As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents GridPanel As System.Windows.Forms.Panel
    Friend WithEvents PermissionsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents GridTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents SystemNameColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents PermissionNameColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents UserPermissionColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents PositionPermissionColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents GroupPermissionColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents EffectivePermissionColumn As System.Windows.Forms.DataGridTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.LeftStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.FillStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.TopSpacerPanel = New System.Windows.Forms.Panel
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.GridPanel = New System.Windows.Forms.Panel
        Me.PermissionsGrid = New System.Windows.Forms.DataGrid
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.UserInfoPanel = New System.Windows.Forms.Panel
        Me.InitialsValue = New System.Windows.Forms.Label
        Me.GroupLabel = New System.Windows.Forms.Label
        Me.GroupCodeValue = New System.Windows.Forms.Label
        Me.PositionLabel = New System.Windows.Forms.Label
        Me.PositionCodeValue = New System.Windows.Forms.Label
        Me.LoginValue = New System.Windows.Forms.Label
        Me.EmailValue = New System.Windows.Forms.Label
        Me.NameValue = New System.Windows.Forms.Label
        Me.LoginLabel = New System.Windows.Forms.Label
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.InitialsLabel = New System.Windows.Forms.Label
        Me.GridTableStyle = New System.Windows.Forms.DataGridTableStyle
        Me.SystemNameColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.PermissionNameColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.UserPermissionColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.PositionPermissionColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupPermissionColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.EffectivePermissionColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.BottomPanel.SuspendLayout()
        CType(Me.LeftStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FillStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        Me.GridPanel.SuspendLayout()
        CType(Me.PermissionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.UserInfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.StatusBar)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 478)
        Me.BottomPanel.Name = "panelUser"
        Me.BottomPanel.Size = New System.Drawing.Size(608, 24)
        Me.BottomPanel.TabIndex = 4
        '
        'StatusBar
        '
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusBar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Location = New System.Drawing.Point(0, 0)
        Me.StatusBar.Name = "sbUsuario"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.LeftStatusPanel, Me.FillStatusPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(608, 24)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "sbUser"
        '
        'LeftStatusPanel
        '
        Me.LeftStatusPanel.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.LeftStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.LeftStatusPanel.Text = "User"
        Me.LeftStatusPanel.Width = 136
        '
        'FillStatusPanel
        '
        Me.FillStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.FillStatusPanel.Width = 472
        '
        'TopSpacerPanel
        '
        Me.TopSpacerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopSpacerPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopSpacerPanel.Name = "Panel1"
        Me.TopSpacerPanel.Size = New System.Drawing.Size(608, 8)
        Me.TopSpacerPanel.TabIndex = 5
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.GridPanel)
        Me.ContentPanel.Controls.Add(Me.ButtonGroupBox)
        Me.ContentPanel.Controls.Add(Me.UserInfoPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 8)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(608, 470)
        Me.ContentPanel.TabIndex = 6
        '
        'GridPanel
        '
        Me.GridPanel.Controls.Add(Me.PermissionsGrid)
        Me.GridPanel.Location = New System.Drawing.Point(4, 92)
        Me.GridPanel.Name = "panelPermisosAcceso"
        Me.GridPanel.Size = New System.Drawing.Size(600, 318)
        Me.GridPanel.TabIndex = 7
        '
        'PermissionsGrid
        '
        Me.PermissionsGrid.CaptionVisible = False
        Me.PermissionsGrid.DataMember = ""
        Me.PermissionsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PermissionsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.PermissionsGrid.Location = New System.Drawing.Point(0, 0)
        Me.PermissionsGrid.Name = "Grid"
        Me.PermissionsGrid.ReadOnly = True
        Me.PermissionsGrid.RowHeadersVisible = False
        Me.PermissionsGrid.Size = New System.Drawing.Size(600, 318)
        Me.PermissionsGrid.TabIndex = 0
        Me.PermissionsGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.GridTableStyle})
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.CancelButton)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(488, 416)
        Me.ButtonGroupBox.Name = "grpGeneral"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(112, 48)
        Me.ButtonGroupBox.TabIndex = 6
        Me.ButtonGroupBox.TabStop = False
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(16, 16)
        Me.CancelButton.Name = "BTNSalirGralUser"
        Me.CancelButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "SALIR"
        '
        'UserInfoPanel
        '
        Me.UserInfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserInfoPanel.Controls.Add(Me.InitialsValue)
        Me.UserInfoPanel.Controls.Add(Me.GroupLabel)
        Me.UserInfoPanel.Controls.Add(Me.GroupCodeValue)
        Me.UserInfoPanel.Controls.Add(Me.PositionLabel)
        Me.UserInfoPanel.Controls.Add(Me.PositionCodeValue)
        Me.UserInfoPanel.Controls.Add(Me.LoginValue)
        Me.UserInfoPanel.Controls.Add(Me.EmailValue)
        Me.UserInfoPanel.Controls.Add(Me.NameValue)
        Me.UserInfoPanel.Controls.Add(Me.LoginLabel)
        Me.UserInfoPanel.Controls.Add(Me.EmailLabel)
        Me.UserInfoPanel.Controls.Add(Me.NameLabel)
        Me.UserInfoPanel.Controls.Add(Me.InitialsLabel)
        Me.UserInfoPanel.Location = New System.Drawing.Point(0, 0)
        Me.UserInfoPanel.Name = "panelDefault"
        Me.UserInfoPanel.Size = New System.Drawing.Size(608, 88)
        Me.UserInfoPanel.TabIndex = 5
        '
        'InitialsValue
        '
        Me.InitialsValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InitialsValue.Location = New System.Drawing.Point(88, 8)
        Me.InitialsValue.Name = "lblgrupo"
        Me.InitialsValue.Size = New System.Drawing.Size(210, 21)
        Me.InitialsValue.TabIndex = 12
        Me.InitialsValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(334, 56)
        Me.GroupLabel.Name = "lblpuesto"
        Me.GroupLabel.Size = New System.Drawing.Size(46, 17)
        Me.GroupLabel.TabIndex = 11
        Me.GroupLabel.Text = "Puesto"
        '
        'GroupCodeValue
        '
        Me.GroupCodeValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupCodeValue.Location = New System.Drawing.Point(386, 56)
        Me.GroupCodeValue.Name = "lblname"
        Me.GroupCodeValue.Size = New System.Drawing.Size(210, 21)
        Me.GroupCodeValue.TabIndex = 10
        Me.GroupCodeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PositionLabel
        '
        Me.PositionLabel.AutoSize = True
        Me.PositionLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionLabel.Location = New System.Drawing.Point(330, 34)
        Me.PositionLabel.Name = "lbllogin"
        Me.PositionLabel.Size = New System.Drawing.Size(50, 17)
        Me.PositionLabel.TabIndex = 9
        Me.PositionLabel.Text = "C.F.E."
        '
        'PositionCodeValue
        '
        Me.PositionCodeValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PositionCodeValue.Location = New System.Drawing.Point(386, 32)
        Me.PositionCodeValue.Name = "lblemail"
        Me.PositionCodeValue.Size = New System.Drawing.Size(210, 21)
        Me.PositionCodeValue.TabIndex = 8
        Me.PositionCodeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoginValue
        '
        Me.LoginValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LoginValue.Location = New System.Drawing.Point(386, 8)
        Me.LoginValue.Name = "lbltheid"
        Me.LoginValue.Size = New System.Drawing.Size(210, 21)
        Me.LoginValue.TabIndex = 7
        Me.LoginValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmailValue
        '
        Me.EmailValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EmailValue.Location = New System.Drawing.Point(88, 56)
        Me.EmailValue.Name = "lbliniciales"
        Me.EmailValue.Size = New System.Drawing.Size(210, 21)
        Me.EmailValue.TabIndex = 6
        Me.EmailValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NameValue
        '
        Me.NameValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NameValue.Location = New System.Drawing.Point(88, 32)
        Me.NameValue.Name = "lblTitUser"
        Me.NameValue.Size = New System.Drawing.Size(210, 21)
        Me.NameValue.TabIndex = 5
        Me.NameValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoginLabel
        '
        Me.LoginLabel.AutoSize = True
        Me.LoginLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginLabel.Location = New System.Drawing.Point(322, 10)
        Me.LoginLabel.Name = "lblTitGroup"
        Me.LoginLabel.Size = New System.Drawing.Size(58, 17)
        Me.LoginLabel.TabIndex = 3
        Me.LoginLabel.Text = "Dirección"
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLabel.Location = New System.Drawing.Point(16, 58)
        Me.EmailLabel.Name = "lblTitPuesto"
        Me.EmailLabel.Size = New System.Drawing.Size(53, 17)
        Me.EmailLabel.TabIndex = 2
        Me.EmailLabel.Text = "Puesto:"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(16, 34)
        Me.NameLabel.Name = "lblTitEmail"
        Me.NameLabel.Size = New System.Drawing.Size(59, 17)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Text = "Nombre:"
        '
        'InitialsLabel
        '
        Me.InitialsLabel.AutoSize = True
        Me.InitialsLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitialsLabel.Location = New System.Drawing.Point(16, 10)
        Me.InitialsLabel.Name = "lblTitLogin"
        Me.InitialsLabel.Size = New System.Drawing.Size(61, 17)
        Me.InitialsLabel.TabIndex = 0
        Me.InitialsLabel.Text = "C. Téc."
        '
        'GridTableStyle
        '
        Me.GridTableStyle.AllowSorting = False
        Me.GridTableStyle.DataGrid = Me.PermissionsGrid
        Me.GridTableStyle.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.SystemNameColumn, Me.PermissionNameColumn, Me.UserPermissionColumn, Me.PositionPermissionColumn, Me.GroupPermissionColumn, Me.EffectivePermissionColumn})
        Me.GridTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GridTableStyle.MappingName = ""
        Me.GridTableStyle.ReadOnly = True
        Me.GridTableStyle.RowHeadersVisible = False
        '
        'SystemNameColumn
        '
        Me.SystemNameColumn.Format = ""
        Me.SystemNameColumn.FormatInfo = Nothing
        Me.SystemNameColumn.HeaderText = "Sistema"
        Me.SystemNameColumn.MappingName = "Sistema"
        Me.SystemNameColumn.NullText = ""
        Me.SystemNameColumn.Width = 75
        '
        'PermissionNameColumn
        '
        Me.PermissionNameColumn.Format = ""
        Me.PermissionNameColumn.FormatInfo = Nothing
        Me.PermissionNameColumn.HeaderText = "Permisos"
        Me.PermissionNameColumn.MappingName = "Permisos"
        Me.PermissionNameColumn.NullText = ""
        Me.PermissionNameColumn.Width = 200
        '
        'UserPermissionColumn
        '
        Me.UserPermissionColumn.Format = ""
        Me.UserPermissionColumn.FormatInfo = Nothing
        Me.UserPermissionColumn.HeaderText = "Usuario"
        Me.UserPermissionColumn.MappingName = "Usuario"
        Me.UserPermissionColumn.NullText = ""
        Me.UserPermissionColumn.Width = 75
        '
        'PositionPermissionColumn
        '
        Me.PositionPermissionColumn.Format = ""
        Me.PositionPermissionColumn.FormatInfo = Nothing
        Me.PositionPermissionColumn.HeaderText = "Puesto"
        Me.PositionPermissionColumn.MappingName = "Puesto"
        Me.PositionPermissionColumn.NullText = ""
        Me.PositionPermissionColumn.Width = 75
        '
        'GroupPermissionColumn
        '
        Me.GroupPermissionColumn.Format = ""
        Me.GroupPermissionColumn.FormatInfo = Nothing
        Me.GroupPermissionColumn.HeaderText = "Grupo"
        Me.GroupPermissionColumn.MappingName = "Grupo"
        Me.GroupPermissionColumn.NullText = ""
        Me.GroupPermissionColumn.Width = 75
        '
        'EffectivePermissionColumn
        '
        Me.EffectivePermissionColumn.Format = ""
        Me.EffectivePermissionColumn.FormatInfo = Nothing
        Me.EffectivePermissionColumn.HeaderText = "Samba"
        Me.EffectivePermissionColumn.MappingName = "Samba"
        Me.EffectivePermissionColumn.NullText = ""
        Me.EffectivePermissionColumn.Width = 75
        '
        'UserPermissionsForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(608, 502)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.TopSpacerPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "m"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Permisos de Acceso"
        Me.BottomPanel.ResumeLayout(False)
        CType(Me.LeftStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FillStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.GridPanel.ResumeLayout(False)
        CType(Me.PermissionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.UserInfoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
