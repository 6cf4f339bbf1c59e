Namespace eBook
Partial Class CTRL_FILTRO
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.EnvironmentVariablesComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboConcatena = New System.Windows.Forms.ComboBox()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.prilazaPreguntar = New System.Windows.Forms.CheckBox()
        Me.dtpFiltro = New System.Windows.Forms.DateTimePicker()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.cboOperador = New System.Windows.Forms.ComboBox()
        Me.dtOperadores = New System.Data.DataTable()
        Me.oper_Clave = New System.Data.DataColumn()
        Me.oper_Descripcion = New System.Data.DataColumn()
        Me.txtCampo = New System.Windows.Forms.TextBox()
        Me.ds = New System.Data.DataSet()
        Me.GroupBox1.SuspendLayout()
        CType(Me.EnvironmentVariablesComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.EnvironmentVariablesComboBoxEdit)
        Me.GroupBox1.Controls.Add(Me.cboConcatena)
        Me.GroupBox1.Controls.Add(Me.btnCerrar)
        Me.GroupBox1.Controls.Add(Me.prilazaPreguntar)
        Me.GroupBox1.Controls.Add(Me.dtpFiltro)
        Me.GroupBox1.Controls.Add(Me.txtFiltro)
        Me.GroupBox1.Controls.Add(Me.cboOperador)
        Me.GroupBox1.Controls.Add(Me.txtCampo)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'EnvironmentVariablesComboBoxEdit
        '
        Me.EnvironmentVariablesComboBoxEdit.Location = New System.Drawing.Point(294, 16)
        Me.EnvironmentVariablesComboBoxEdit.Name = "EnvironmentVariablesComboBoxEdit"
        Me.EnvironmentVariablesComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesComboBoxEdit.Size = New System.Drawing.Size(104, 20)
        Me.EnvironmentVariablesComboBoxEdit.TabIndex = 8
        Me.EnvironmentVariablesComboBoxEdit.Visible = False
        '
        'cboConcatena
        '
        Me.cboConcatena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConcatena.Items.AddRange(New Object() {"AND", "OR"})
        Me.cboConcatena.Location = New System.Drawing.Point(8, 16)
        Me.cboConcatena.Name = "cboConcatena"
        Me.cboConcatena.Size = New System.Drawing.Size(48, 22)
        Me.cboConcatena.TabIndex = 7
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(474, 16)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(20, 20)
        Me.btnCerrar.TabIndex = 6
        Me.btnCerrar.Text = "X"
        '
        'prilazaPreguntar
        '
        Me.prilazaPreguntar.Location = New System.Drawing.Point(404, 16)
        Me.prilazaPreguntar.Name = "prilazaPreguntar"
        Me.prilazaPreguntar.Size = New System.Drawing.Size(80, 24)
        Me.prilazaPreguntar.TabIndex = 5
        Me.prilazaPreguntar.Text = "Preguntar"
        '
        'dtpFiltro
        '
        Me.dtpFiltro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFiltro.Location = New System.Drawing.Point(294, 16)
        Me.dtpFiltro.Name = "dtpFiltro"
        Me.dtpFiltro.Size = New System.Drawing.Size(104, 20)
        Me.dtpFiltro.TabIndex = 4
        Me.dtpFiltro.Visible = False
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(294, 16)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(104, 20)
        Me.txtFiltro.TabIndex = 3
        '
        'cboOperador
        '
        Me.cboOperador.DataSource = Me.dtOperadores
        Me.cboOperador.DisplayMember = "oper_Descripcion"
        Me.cboOperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperador.Location = New System.Drawing.Point(224, 16)
        Me.cboOperador.Name = "cboOperador"
        Me.cboOperador.Size = New System.Drawing.Size(64, 22)
        Me.cboOperador.TabIndex = 2
        Me.cboOperador.ValueMember = "oper_Clave"
        '
        'dtOperadores
        '
        Me.dtOperadores.Columns.AddRange(New System.Data.DataColumn() {Me.oper_Clave, Me.oper_Descripcion})
        Me.dtOperadores.TableName = "Operadores"
        '
        'oper_Clave
        '
        Me.oper_Clave.ColumnName = "oper_Clave"
        '
        'oper_Descripcion
        '
        Me.oper_Descripcion.ColumnName = "oper_Descripcion"
        '
        'txtCampo
        '
        Me.txtCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCampo.Location = New System.Drawing.Point(56, 16)
        Me.txtCampo.Name = "txtCampo"
        Me.txtCampo.Size = New System.Drawing.Size(168, 20)
        Me.txtCampo.TabIndex = 0
        Me.txtCampo.Text = "Campo"
        Me.txtCampo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ds
        '
        Me.ds.DataSetName = "DataSet1"
        Me.ds.Locale = New System.Globalization.CultureInfo("es-MX")
        Me.ds.Tables.AddRange(New System.Data.DataTable() {Me.dtOperadores})
        '
        'CTRL_FILTRO
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_FILTRO"
        Me.Size = New System.Drawing.Size(504, 48)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.EnvironmentVariablesComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtCampo As System.Windows.Forms.TextBox
    Public WithEvents cboOperador As System.Windows.Forms.ComboBox
    Public WithEvents txtFiltro As System.Windows.Forms.TextBox
    Public WithEvents dtpFiltro As System.Windows.Forms.DateTimePicker
    Public WithEvents prilazaPreguntar As System.Windows.Forms.CheckBox
    Public WithEvents btnCerrar As System.Windows.Forms.Button
    Public WithEvents cboConcatena As System.Windows.Forms.ComboBox
    Public WithEvents ds As System.Data.DataSet
    Public WithEvents dtOperadores As System.Data.DataTable
    Friend WithEvents oper_Descripcion As System.Data.DataColumn
    Public WithEvents EnvironmentVariablesComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents oper_Clave As System.Data.DataColumn
End Class
End Namespace
