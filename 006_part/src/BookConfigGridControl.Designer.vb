Partial Public NotInheritable Class BookConfigGridControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GridGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Grid As System.Windows.Forms.DataGrid
    Friend WithEvents GridView As System.Data.DataView
    Friend WithEvents ConfigTable As System.Data.DataTable
    Friend WithEvents NumberColumn As System.Data.DataColumn
    Friend WithEvents KeyColumn As System.Data.DataColumn
    Friend WithEvents DescriptionColumn As System.Data.DataColumn
    Friend WithEvents FlagColumn As System.Data.DataColumn
    Friend WithEvents ConfigDataSet As System.Data.DataSet
    Friend WithEvents GridTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents TitleColumn As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SubtitleColumn As System.Windows.Forms.DataGridTextBoxColumn
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridGroup = New System.Windows.Forms.GroupBox
        Me.Grid = New System.Windows.Forms.DataGrid
        Me.GridView = New System.Data.DataView
        Me.ConfigTable = New System.Data.DataTable
        Me.NumberColumn = New System.Data.DataColumn
        Me.KeyColumn = New System.Data.DataColumn
        Me.DescriptionColumn = New System.Data.DataColumn
        Me.FlagColumn = New System.Data.DataColumn
        Me.ConfigDataSet = New System.Data.DataSet
        Me.GridTableStyle = New System.Windows.Forms.DataGridTableStyle
        Me.TitleColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.SubtitleColumn = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GridGroup.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridGroup
        '
        Me.GridGroup.Controls.Add(Me.Grid)
        Me.GridGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridGroup.Location = New System.Drawing.Point(0, 0)
        Me.GridGroup.Name = "GridGroup"
        Me.GridGroup.Size = New System.Drawing.Size(576, 104)
        Me.GridGroup.TabIndex = 0
        Me.GridGroup.TabStop = False
        '
        'Grid
        '
        Me.Grid.AllowSorting = False
        Me.Grid.CaptionVisible = False
        Me.Grid.DataMember = ""
        Me.Grid.DataSource = Me.GridView
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid.Location = New System.Drawing.Point(3, 16)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(570, 85)
        Me.Grid.TabIndex = 0
        Me.Grid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.GridTableStyle})
        '
        'GridView
        '
        Me.GridView.AllowDelete = False
        Me.GridView.AllowNew = False
        Me.GridView.Table = Me.ConfigTable
        '
        'ConfigTable
        '
        Me.ConfigTable.Columns.AddRange(New System.Data.DataColumn() {Me.NumberColumn, Me.KeyColumn, Me.DescriptionColumn, Me.FlagColumn})
        Me.ConfigTable.TableName = "Table_Config"
        '
        'NumberColumn
        '
        Me.NumberColumn.ColumnName = "ID_Field"
        Me.NumberColumn.DataType = GetType(System.Int32)
        '
        'KeyColumn
        '
        Me.KeyColumn.ColumnName = "Name_Field"
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.ColumnName = "Text_Field"
        Me.DescriptionColumn.DefaultValue = ""
        Me.DescriptionColumn.MaxLength = 100
        '
        'FlagColumn
        '
        Me.FlagColumn.ColumnName = "State_Field"
        Me.FlagColumn.DataType = GetType(System.Boolean)
        Me.FlagColumn.DefaultValue = False
        '
        'ConfigDataSet
        '
        Me.ConfigDataSet.DataSetName = "Field"
        Me.ConfigDataSet.Locale = New System.Globalization.CultureInfo("es-ES")
        Me.ConfigDataSet.Tables.AddRange(New System.Data.DataTable() {Me.ConfigTable})
        '
        'GridTableStyle
        '
        Me.GridTableStyle.AllowSorting = False
        Me.GridTableStyle.DataGrid = Me.Grid
        Me.GridTableStyle.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.TitleColumn, Me.SubtitleColumn})
        Me.GridTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GridTableStyle.MappingName = "Table_Config"
        '
        'TitleColumn
        '
        Me.TitleColumn.Format = ""
        Me.TitleColumn.FormatInfo = Nothing
        Me.TitleColumn.HeaderText = "Nombre"
        Me.TitleColumn.MappingName = "Name_Field"
        Me.TitleColumn.NullText = ""
        Me.TitleColumn.ReadOnly = True
        Me.TitleColumn.Width = 150
        '
        'SubtitleColumn
        '
        Me.SubtitleColumn.Format = ""
        Me.SubtitleColumn.FormatInfo = Nothing
        Me.SubtitleColumn.HeaderText = "Texto"
        Me.SubtitleColumn.MappingName = "Text_Field"
        Me.SubtitleColumn.NullText = ""
        Me.SubtitleColumn.Width = 150
        '
        'TabConfiguration_Temp
        '
        Me.Controls.Add(Me.GridGroup)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "TabConfiguration_Temp"
        Me.Size = New System.Drawing.Size(576, 104)
        Me.GridGroup.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
