<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC540011
    Inherits frm_eBook_Grl2

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC540011))
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.gbFechas = New System.Windows.Forms.GroupBox
        Me.lblPeriodoDesc = New System.Windows.Forms.Label
        Me.cmdPeriodo = New System.Windows.Forms.ComboBox
        Me.lblPeriodo = New System.Windows.Forms.Label
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox
        Me.gbPaso = New System.Windows.Forms.GroupBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.cmbPaso = New System.Windows.Forms.ComboBox
        Me.lblNumero = New System.Windows.Forms.Label
        Me.lblPaso = New System.Windows.Forms.Label
        Me.pnlOrigenDestino = New System.Windows.Forms.Panel
        Me.gbResultado = New System.Windows.Forms.GroupBox
        Me.dgvParametros = New System.Windows.Forms.DataGridView
        Me.ParametroNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ParametroValue = New System.Windows.Forms.DataGridViewImageColumn
        Me.ParametroCtaId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSet = New System.Data.DataSet
        Me.DTParametro = New System.Data.DataTable
        Me.ParametroNombre2 = New System.Data.DataColumn
        Me.ParametroValue2 = New System.Data.DataColumn
        Me.DTCuenta = New System.Data.DataTable
        Me.CodAvenida = New System.Data.DataColumn
        Me.NombreAvenida = New System.Data.DataColumn
        Me.pnlEncabezado = New System.Windows.Forms.Panel
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.lblNombre = New System.Windows.Forms.Label
        Me.pbPolizaIcon = New System.Windows.Forms.PictureBox
        Me.gbFlecha = New System.Windows.Forms.GroupBox
        Me.uxOrigen = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.cmdSiguiente = New System.Windows.Forms.Button
        Me.cmdRegresar = New System.Windows.Forms.Button
        Me.gbCriterios = New System.Windows.Forms.GroupBox
        Me.uxDestino = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.pnlPaso1 = New System.Windows.Forms.Panel
        Me.gbResultadoInfo = New System.Windows.Forms.GroupBox
        Me.DGVList = New System.Windows.Forms.DataGridView
        Me.ParametroCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ParametroCtaAccion = New System.Windows.Forms.DataGridViewImageColumn
        Me.ParametroCuentaValor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlEncabezadoInfo = New System.Windows.Forms.Panel
        Me.lblDescripcionInfo = New System.Windows.Forms.Label
        Me.lblNombreInfo = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.gbFlechaInfo = New System.Windows.Forms.GroupBox
        Me.uxP1Info = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSubs = New System.Windows.Forms.Button
        Me.gbFechasInfo = New System.Windows.Forms.GroupBox
        Me.uxP2Info = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.lblDescrPnalDatos = New System.Windows.Forms.Label
        Me.lblFiltro = New System.Windows.Forms.Label
        Me.pnlFiltro = New System.Windows.Forms.Panel
        Me.gbParamsList = New System.Windows.Forms.GroupBox
        Me.dgvParams = New System.Windows.Forms.DataGridView
        Me.pnlHeaderUsrFields = New System.Windows.Forms.Panel
        Me.lblField2 = New System.Windows.Forms.Label
        Me.lblField1 = New System.Windows.Forms.Label
        Me.uxParams = New System.Windows.Forms.PictureBox
        Me.cmdRegresarM = New System.Windows.Forms.Button
        Me.cmdSiguienteM = New System.Windows.Forms.Button
        Me.gbGridListData = New System.Windows.Forms.GroupBox
        Me.uxDepenM = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.uxPeriodoM = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
        Me.lblFiltroDesc = New System.Windows.Forms.Label
        Me.lblNombrePnlDatos = New System.Windows.Forms.Label
        Me.DataTable3 = New System.Data.DataTable
        Me.ParametroCriterio = New System.Data.DataColumn
        Me.ParametroCuenta2 = New System.Data.DataColumn
        Me.ParamsNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ParamsValue = New System.Windows.Forms.DataGridViewImageColumn
        Me.ParametroCta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlPantalla.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.gbFechas.SuspendLayout()
        Me.gbPaso.SuspendLayout()
        Me.pnlOrigenDestino.SuspendLayout()
        Me.gbResultado.SuspendLayout()
        ' The tables are named and in the set before the set's BeginInit and the grids' bindings: Mono's DataGridView binds at once.
        Me.DTParametro.TableName = "Parametros"
        Me.DTCuenta.TableName = "Cuentas"
        Me.DataTable3.TableName = "Filtros"
        Me.DataSet.Tables.AddRange(New System.Data.DataTable() {Me.DTParametro, Me.DTCuenta, Me.DataTable3})
        CType(Me.dgvParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTParametro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEncabezado.SuspendLayout()
        CType(Me.pbPolizaIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFlecha.SuspendLayout()
        Me.gbCriterios.SuspendLayout()
        Me.pnlPaso1.SuspendLayout()
        Me.gbResultadoInfo.SuspendLayout()
        CType(Me.DGVList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEncabezadoInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFlechaInfo.SuspendLayout()
        Me.gbFechasInfo.SuspendLayout()
        Me.pnlFiltro.SuspendLayout()
        Me.gbParamsList.SuspendLayout()
        CType(Me.dgvParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeaderUsrFields.SuspendLayout()
        CType(Me.uxParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGridListData.SuspendLayout()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = Global.Resources.Resource.Label7
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.pnlFiltro)
        Me.pnlPantalla.Controls.Add(Me.pnlPaso1)
        Me.pnlPantalla.Controls.Add(Me.pnlOrigenDestino)
        Me.pnlPantalla.Controls.Add(Me.pnlContent)
        '
        'pnlContent
        '
        Me.pnlContent.Controls.Add(Me.cmdCancel)
        Me.pnlContent.Controls.Add(Me.cmdOk)
        Me.pnlContent.Controls.Add(Me.gbFechas)
        Me.pnlContent.Controls.Add(Me.gbPaso)
        Me.pnlContent.Controls.Add(Me.lblNumero)
        Me.pnlContent.Controls.Add(Me.lblPaso)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(773, 466)
        Me.pnlContent.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Cancelar01
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(654, 418)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(108, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = Global.Resources.Resource.Cancelar
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(540, 418)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(108, 33)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Text = Global.Resources.Resource.Aceptar
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'gbFechas
        '
        Me.gbFechas.Controls.Add(Me.lblPeriodoDesc)
        Me.gbFechas.Controls.Add(Me.cmdPeriodo)
        Me.gbFechas.Controls.Add(Me.lblPeriodo)
        Me.gbFechas.Controls.Add(Me.cmbPeriodo)
        Me.gbFechas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFechas.Location = New System.Drawing.Point(91, 78)
        Me.gbFechas.Name = "gbFechas"
        Me.gbFechas.Size = New System.Drawing.Size(241, 296)
        Me.gbFechas.TabIndex = 6
        Me.gbFechas.TabStop = False
        Me.gbFechas.Text = Global.Resources.Resource.Fechas
        '
        'lblPeriodoDesc
        '
        Me.lblPeriodoDesc.AutoSize = True
        Me.lblPeriodoDesc.Location = New System.Drawing.Point(28, 156)
        Me.lblPeriodoDesc.Name = "lblPeriodoDesc"
        Me.lblPeriodoDesc.Size = New System.Drawing.Size(105, 14)
        Me.lblPeriodoDesc.TabIndex = 3
        Me.lblPeriodoDesc.Text = Global.Resources.Resource.PeriodoVigente
        '
        'cmdPeriodo
        '
        Me.cmdPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdPeriodo.FormattingEnabled = True
        Me.cmdPeriodo.Location = New System.Drawing.Point(31, 173)
        Me.cmdPeriodo.Name = "cmdPeriodo"
        Me.cmdPeriodo.Size = New System.Drawing.Size(183, 22)
        Me.cmdPeriodo.TabIndex = 2
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(27, 63)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(134, 14)
        Me.lblPeriodo.TabIndex = 1
        Me.lblPeriodo.Text = Global.Resources.Resource.Periodo
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.Location = New System.Drawing.Point(30, 80)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(183, 22)
        Me.cmbPeriodo.TabIndex = 0
        '
        'gbPaso
        '
        Me.gbPaso.Controls.Add(Me.lblDesc)
        Me.gbPaso.Controls.Add(Me.cmbPaso)
        Me.gbPaso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPaso.Location = New System.Drawing.Point(441, 78)
        Me.gbPaso.Name = "gbPaso"
        Me.gbPaso.Size = New System.Drawing.Size(241, 296)
        Me.gbPaso.TabIndex = 5
        Me.gbPaso.TabStop = False
        Me.gbPaso.Text = Global.Resources.Resource.ListaPasosPoliza
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(27, 112)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(179, 14)
        Me.lblDesc.TabIndex = 3
        Me.lblDesc.Text = Global.Resources.Resource.PasoDescripcion
        '
        'cmbPaso
        '
        Me.cmbPaso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaso.FormattingEnabled = True
        Me.cmbPaso.Location = New System.Drawing.Point(30, 129)
        Me.cmbPaso.Name = "cmbPaso"
        Me.cmbPaso.Size = New System.Drawing.Size(183, 22)
        Me.cmbPaso.TabIndex = 2
        '
        'lblNumero
        '
        Me.lblNumero.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.Location = New System.Drawing.Point(48, 48)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(678, 27)
        Me.lblNumero.TabIndex = 3
        Me.lblNumero.Text = Global.Resources.Resource.ListaPasos2
        '
        'lblPaso
        '
        Me.lblPaso.AutoSize = True
        Me.lblPaso.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaso.Location = New System.Drawing.Point(23, 17)
        Me.lblPaso.Name = "lblPaso"
        Me.lblPaso.Size = New System.Drawing.Size(383, 22)
        Me.lblPaso.TabIndex = 2
        Me.lblPaso.Text = Global.Resources.Resource.TituloCierreIngresos
        '
        'pnlOrigenDestino
        '
        Me.pnlOrigenDestino.Controls.Add(Me.gbResultado)
        Me.pnlOrigenDestino.Controls.Add(Me.gbFlecha)
        Me.pnlOrigenDestino.Controls.Add(Me.cmdSiguiente)
        Me.pnlOrigenDestino.Controls.Add(Me.cmdRegresar)
        Me.pnlOrigenDestino.Controls.Add(Me.gbCriterios)
        Me.pnlOrigenDestino.Controls.Add(Me.lblFrom)
        Me.pnlOrigenDestino.Controls.Add(Me.lblTo)
        Me.pnlOrigenDestino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOrigenDestino.Location = New System.Drawing.Point(0, 0)
        Me.pnlOrigenDestino.Name = "pnlOrigenDestino"
        Me.pnlOrigenDestino.Size = New System.Drawing.Size(773, 466)
        Me.pnlOrigenDestino.TabIndex = 2
        '
        'gbResultado
        '
        Me.gbResultado.Controls.Add(Me.dgvParametros)
        Me.gbResultado.Controls.Add(Me.pnlEncabezado)
        Me.gbResultado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbResultado.Location = New System.Drawing.Point(118, 254)
        Me.gbResultado.Name = "gbResultado"
        Me.gbResultado.Size = New System.Drawing.Size(530, 153)
        Me.gbResultado.TabIndex = 16
        Me.gbResultado.TabStop = False
        Me.gbResultado.Text = Global.Resources.Resource.ListaParametros
        '
        'dgvParametros
        '
        Me.dgvParametros.AllowUserToAddRows = False
        Me.dgvParametros.AutoGenerateColumns = False
        Me.dgvParametros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvParametros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvParametros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ParametroNombre, Me.ParametroValue, Me.ParametroCtaId})
        Me.dgvParametros.DataMember = "Parametros"
        Me.dgvParametros.DataSource = Me.DataSet
        Me.dgvParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvParametros.Location = New System.Drawing.Point(3, 53)
        Me.dgvParametros.Name = "dgvParametros"
        Me.dgvParametros.ReadOnly = True
        Me.dgvParametros.Size = New System.Drawing.Size(524, 97)
        Me.dgvParametros.TabIndex = 0
        '
        'ParametroNombre
        '
        Me.ParametroNombre.DataPropertyName = "Parametro"
        Me.ParametroNombre.HeaderText = Global.Resources.Resource.Parametro
        Me.ParametroNombre.Name = "ParametroNombre"
        Me.ParametroNombre.ReadOnly = True
        Me.ParametroNombre.Width = 111
        '
        'ParametroValue
        '
        Me.ParametroValue.HeaderText = ""
        Me.ParametroValue.Image = CType(resources.GetObject("ParametroValue.Image"), System.Drawing.Image)
        Me.ParametroValue.Name = "ParametroValue"
        Me.ParametroValue.ReadOnly = True
        Me.ParametroValue.ToolTipText = "Abrir"
        Me.ParametroValue.Width = 5
        '
        'ParametroCtaId
        '
        Me.ParametroCtaId.DataPropertyName = "Valor"
        Me.ParametroCtaId.HeaderText = Global.Resources.Resource.Valor
        Me.ParametroCtaId.Name = "ParametroCtaId"
        Me.ParametroCtaId.ReadOnly = True
        Me.ParametroCtaId.Width = 116
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "DataSet"
        '
        'DTParametro
        '
        Me.DTParametro.Columns.AddRange(New System.Data.DataColumn() {Me.ParametroNombre2, Me.ParametroValue2})
        '
        'ParametroNombre2
        '
        Me.ParametroNombre2.Caption = "Parametro"
        Me.ParametroNombre2.ColumnName = "Parametro"
        Me.ParametroNombre2.DefaultValue = ""
        Me.ParametroNombre2.MaxLength = 50
        '
        'ParametroValue2
        '
        Me.ParametroValue2.Caption = "Valor"
        Me.ParametroValue2.ColumnName = "Valor"
        Me.ParametroValue2.DefaultValue = ""
        Me.ParametroValue2.MaxLength = 50
        '
        'DTCuenta
        '
        Me.DTCuenta.Columns.AddRange(New System.Data.DataColumn() {Me.CodAvenida, Me.NombreAvenida})
        '
        'CodAvenida
        '
        Me.CodAvenida.ColumnName = "Col1"
        Me.CodAvenida.DefaultValue = ""
        '
        'NombreAvenida
        '
        Me.NombreAvenida.ColumnName = "Col2"
        Me.NombreAvenida.DefaultValue = ""
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.Controls.Add(Me.lblDescripcion)
        Me.pnlEncabezado.Controls.Add(Me.lblNombre)
        Me.pnlEncabezado.Controls.Add(Me.pbPolizaIcon)
        Me.pnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezado.Location = New System.Drawing.Point(3, 16)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(524, 37)
        Me.pnlEncabezado.TabIndex = 1
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Location = New System.Drawing.Point(286, 11)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(208, 20)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNombre
        '
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombre.Location = New System.Drawing.Point(24, 11)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(208, 20)
        Me.lblNombre.TabIndex = 1
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPolizaIcon
        '
        Me.pbPolizaIcon.Image = CType(resources.GetObject("pbPolizaIcon.Image"), System.Drawing.Image)
        Me.pbPolizaIcon.Location = New System.Drawing.Point(247, 8)
        Me.pbPolizaIcon.Name = "pbPolizaIcon"
        Me.pbPolizaIcon.Size = New System.Drawing.Size(27, 28)
        Me.pbPolizaIcon.TabIndex = 0
        Me.pbPolizaIcon.TabStop = False
        '
        'gbFlecha
        '
        Me.gbFlecha.Controls.Add(Me.uxOrigen)
        Me.gbFlecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFlecha.Location = New System.Drawing.Point(410, 58)
        Me.gbFlecha.Name = "gbFlecha"
        Me.gbFlecha.Size = New System.Drawing.Size(238, 190)
        Me.gbFlecha.TabIndex = 15
        Me.gbFlecha.TabStop = False
        Me.gbFlecha.Text = Global.Resources.Resource.MsgOrigen
        '
        'uxOrigen
        '
        Me.uxOrigen.AllowDrop = True
        Me.uxOrigen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxOrigen.Book = Nothing
        Me.uxOrigen.BookId = 0
        Me.uxOrigen.EnableCheck = False
        Me.uxOrigen.Fields = Nothing
        Me.uxOrigen.isMasterBook = False
        Me.uxOrigen.Location = New System.Drawing.Point(6, 13)
        Me.uxOrigen.Name = "uxOrigen"
        Me.uxOrigen.Size = New System.Drawing.Size(226, 166)
        Me.uxOrigen.TabIndex = 0
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSiguiente.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSiguiente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSiguiente.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Cancelar01
        Me.cmdSiguiente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSiguiente.Location = New System.Drawing.Point(654, 418)
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.Size = New System.Drawing.Size(108, 33)
        Me.cmdSiguiente.TabIndex = 14
        Me.cmdSiguiente.Text = Global.Resources.Resource.Cancelar
        Me.cmdSiguiente.UseVisualStyleBackColor = True
        '
        'cmdRegresar
        '
        Me.cmdRegresar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRegresar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegresar.Image = CType(resources.GetObject("cmdRegresar.Image"), System.Drawing.Image)
        Me.cmdRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRegresar.Location = New System.Drawing.Point(540, 418)
        Me.cmdRegresar.Name = "cmdRegresar"
        Me.cmdRegresar.Size = New System.Drawing.Size(108, 33)
        Me.cmdRegresar.TabIndex = 13
        Me.cmdRegresar.Text = Global.Resources.Resource.Aceptar
        Me.cmdRegresar.UseVisualStyleBackColor = True
        '
        'gbCriterios
        '
        Me.gbCriterios.Controls.Add(Me.uxDestino)
        Me.gbCriterios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCriterios.Location = New System.Drawing.Point(118, 58)
        Me.gbCriterios.Name = "gbCriterios"
        Me.gbCriterios.Size = New System.Drawing.Size(235, 190)
        Me.gbCriterios.TabIndex = 12
        Me.gbCriterios.TabStop = False
        Me.gbCriterios.Text = Global.Resources.Resource.MsgDestino
        '
        'uxDestino
        '
        Me.uxDestino.AllowDrop = True
        Me.uxDestino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDestino.Book = Nothing
        Me.uxDestino.BookId = 0
        Me.uxDestino.EnableCheck = False
        Me.uxDestino.Fields = Nothing
        Me.uxDestino.isMasterBook = False
        Me.uxDestino.Location = New System.Drawing.Point(6, 13)
        Me.uxDestino.Name = "uxDestino"
        Me.uxDestino.Size = New System.Drawing.Size(223, 163)
        Me.uxDestino.TabIndex = 0
        '
        'lblFrom
        '
        Me.lblFrom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(48, 39)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(678, 16)
        Me.lblFrom.TabIndex = 10
        Me.lblFrom.Text = Global.Resources.Resource.MsgPaso1Acc
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(22, 17)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(524, 22)
        Me.lblTo.TabIndex = 9
        Me.lblTo.Text = Global.Resources.Resource.MsgApartados
        '
        'pnlPaso1
        '
        Me.pnlPaso1.Controls.Add(Me.gbResultadoInfo)
        Me.pnlPaso1.Controls.Add(Me.gbFlechaInfo)
        Me.pnlPaso1.Controls.Add(Me.btnAdd)
        Me.pnlPaso1.Controls.Add(Me.btnSubs)
        Me.pnlPaso1.Controls.Add(Me.gbFechasInfo)
        Me.pnlPaso1.Controls.Add(Me.lblDescrPnalDatos)
        Me.pnlPaso1.Controls.Add(Me.lblFiltro)
        Me.pnlPaso1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPaso1.Location = New System.Drawing.Point(0, 0)
        Me.pnlPaso1.Name = "pnlPaso1"
        Me.pnlPaso1.Size = New System.Drawing.Size(773, 466)
        Me.pnlPaso1.TabIndex = 3
        '
        'gbResultadoInfo
        '
        Me.gbResultadoInfo.Controls.Add(Me.DGVList)
        Me.gbResultadoInfo.Controls.Add(Me.pnlEncabezadoInfo)
        Me.gbResultadoInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbResultadoInfo.Location = New System.Drawing.Point(118, 254)
        Me.gbResultadoInfo.Name = "gbResultadoInfo"
        Me.gbResultadoInfo.Size = New System.Drawing.Size(530, 153)
        Me.gbResultadoInfo.TabIndex = 16
        Me.gbResultadoInfo.TabStop = False
        Me.gbResultadoInfo.Text = Global.Resources.Resource.ListaParametros
        '
        'DGVList
        '
        Me.DGVList.AllowUserToAddRows = False
        Me.DGVList.AutoGenerateColumns = False
        Me.DGVList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DGVList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ParametroCuenta, Me.ParametroCtaAccion, Me.ParametroCuentaValor})
        Me.DGVList.DataMember = "Cuentas"
        Me.DGVList.DataSource = Me.DataSet
        Me.DGVList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVList.Location = New System.Drawing.Point(3, 53)
        Me.DGVList.Name = "DGVList"
        Me.DGVList.ReadOnly = True
        Me.DGVList.Size = New System.Drawing.Size(524, 97)
        Me.DGVList.TabIndex = 0
        '
        'ParametroCuenta
        '
        Me.ParametroCuenta.DataPropertyName = "Col1"
        Me.ParametroCuenta.HeaderText = Global.Resources.Resource.Parametro
        Me.ParametroCuenta.Name = "ParametroCuenta"
        Me.ParametroCuenta.ReadOnly = True
        Me.ParametroCuenta.ToolTipText = "Cargar archivo"
        Me.ParametroCuenta.Width = 111
        '
        'ParametroCtaAccion
        '
        Me.ParametroCtaAccion.HeaderText = ""
        Me.ParametroCtaAccion.Image = CType(resources.GetObject("ParametroCtaAccion.Image"), System.Drawing.Image)
        Me.ParametroCtaAccion.Name = "ParametroCtaAccion"
        Me.ParametroCtaAccion.ReadOnly = True
        Me.ParametroCtaAccion.ToolTipText = "Abrir"
        Me.ParametroCtaAccion.Width = 5
        '
        'ParametroCuentaValor
        '
        Me.ParametroCuentaValor.DataPropertyName = "Col2"
        Me.ParametroCuentaValor.HeaderText = Global.Resources.Resource.Valor
        Me.ParametroCuentaValor.Name = "ParametroCuentaValor"
        Me.ParametroCuentaValor.ReadOnly = True
        Me.ParametroCuentaValor.ToolTipText = "Cargar archivo"
        Me.ParametroCuentaValor.Width = 116
        '
        'pnlEncabezadoInfo
        '
        Me.pnlEncabezadoInfo.Controls.Add(Me.lblDescripcionInfo)
        Me.pnlEncabezadoInfo.Controls.Add(Me.lblNombreInfo)
        Me.pnlEncabezadoInfo.Controls.Add(Me.PictureBox2)
        Me.pnlEncabezadoInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezadoInfo.Location = New System.Drawing.Point(3, 16)
        Me.pnlEncabezadoInfo.Name = "pnlEncabezadoInfo"
        Me.pnlEncabezadoInfo.Size = New System.Drawing.Size(524, 37)
        Me.pnlEncabezadoInfo.TabIndex = 1
        '
        'lblDescripcionInfo
        '
        Me.lblDescripcionInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcionInfo.Location = New System.Drawing.Point(286, 11)
        Me.lblDescripcionInfo.Name = "lblDescripcionInfo"
        Me.lblDescripcionInfo.Size = New System.Drawing.Size(208, 20)
        Me.lblDescripcionInfo.TabIndex = 2
        Me.lblDescripcionInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNombreInfo
        '
        Me.lblNombreInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombreInfo.Location = New System.Drawing.Point(24, 11)
        Me.lblNombreInfo.Name = "lblNombreInfo"
        Me.lblNombreInfo.Size = New System.Drawing.Size(208, 20)
        Me.lblNombreInfo.TabIndex = 1
        Me.lblNombreInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(247, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 28)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'gbFlechaInfo
        '
        Me.gbFlechaInfo.Controls.Add(Me.uxP1Info)
        Me.gbFlechaInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFlechaInfo.Location = New System.Drawing.Point(410, 58)
        Me.gbFlechaInfo.Name = "gbFlechaInfo"
        Me.gbFlechaInfo.Size = New System.Drawing.Size(238, 190)
        Me.gbFlechaInfo.TabIndex = 15
        Me.gbFlechaInfo.TabStop = False
        Me.gbFlechaInfo.Text = Global.Resources.Resource.MsgOrigen
        '
        'uxP1Info
        '
        Me.uxP1Info.AllowDrop = True
        Me.uxP1Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxP1Info.Book = Nothing
        Me.uxP1Info.BookId = 0
        Me.uxP1Info.EnableCheck = False
        Me.uxP1Info.Fields = Nothing
        Me.uxP1Info.isMasterBook = False
        Me.uxP1Info.Location = New System.Drawing.Point(6, 13)
        Me.uxP1Info.Name = "uxP1Info"
        Me.uxP1Info.Size = New System.Drawing.Size(226, 166)
        Me.uxP1Info.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Cancelar01
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(654, 418)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(108, 33)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = Global.Resources.Resource.Cancelar
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnSubs
        '
        Me.btnSubs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubs.Image = CType(resources.GetObject("btnSubs.Image"), System.Drawing.Image)
        Me.btnSubs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubs.Location = New System.Drawing.Point(540, 418)
        Me.btnSubs.Name = "btnSubs"
        Me.btnSubs.Size = New System.Drawing.Size(108, 33)
        Me.btnSubs.TabIndex = 13
        Me.btnSubs.Text = Global.Resources.Resource.Aceptar
        Me.btnSubs.UseVisualStyleBackColor = True
        '
        'gbFechasInfo
        '
        Me.gbFechasInfo.Controls.Add(Me.uxP2Info)
        Me.gbFechasInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFechasInfo.Location = New System.Drawing.Point(118, 58)
        Me.gbFechasInfo.Name = "gbFechasInfo"
        Me.gbFechasInfo.Size = New System.Drawing.Size(235, 190)
        Me.gbFechasInfo.TabIndex = 12
        Me.gbFechasInfo.TabStop = False
        Me.gbFechasInfo.Text = Global.Resources.Resource.Fechas
        '
        'uxP2Info
        '
        Me.uxP2Info.AllowDrop = True
        Me.uxP2Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxP2Info.Book = Nothing
        Me.uxP2Info.BookId = 0
        Me.uxP2Info.EnableCheck = False
        Me.uxP2Info.Fields = Nothing
        Me.uxP2Info.isMasterBook = False
        Me.uxP2Info.Location = New System.Drawing.Point(6, 13)
        Me.uxP2Info.Name = "uxP2Info"
        Me.uxP2Info.Size = New System.Drawing.Size(223, 163)
        Me.uxP2Info.TabIndex = 0
        '
        'lblDescrPnalDatos
        '
        Me.lblDescrPnalDatos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrPnalDatos.Location = New System.Drawing.Point(48, 39)
        Me.lblDescrPnalDatos.Name = "lblDescrPnalDatos"
        Me.lblDescrPnalDatos.Size = New System.Drawing.Size(678, 16)
        Me.lblDescrPnalDatos.TabIndex = 10
        Me.lblDescrPnalDatos.Text = Global.Resources.Resource.MsgPaso1Acc
        '
        'lblFiltro
        '
        Me.lblFiltro.AutoSize = True
        Me.lblFiltro.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltro.Location = New System.Drawing.Point(22, 17)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(491, 22)
        Me.lblFiltro.TabIndex = 9
        Me.lblFiltro.Text = Global.Resources.Resource.MsgPaso1Descrip
        '
        'pnlFiltro
        '
        Me.pnlFiltro.Controls.Add(Me.gbParamsList)
        Me.pnlFiltro.Controls.Add(Me.cmdRegresarM)
        Me.pnlFiltro.Controls.Add(Me.cmdSiguienteM)
        Me.pnlFiltro.Controls.Add(Me.gbGridListData)
        Me.pnlFiltro.Controls.Add(Me.lblFiltroDesc)
        Me.pnlFiltro.Controls.Add(Me.lblNombrePnlDatos)
        Me.pnlFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFiltro.Location = New System.Drawing.Point(0, 0)
        Me.pnlFiltro.Name = "pnlFiltro"
        Me.pnlFiltro.Size = New System.Drawing.Size(773, 466)
        Me.pnlFiltro.TabIndex = 4
        '
        'gbParamsList
        '
        Me.gbParamsList.Controls.Add(Me.dgvParams)
        Me.gbParamsList.Controls.Add(Me.pnlHeaderUsrFields)
        Me.gbParamsList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbParamsList.Location = New System.Drawing.Point(322, 58)
        Me.gbParamsList.Name = "gbParamsList"
        Me.gbParamsList.Size = New System.Drawing.Size(395, 346)
        Me.gbParamsList.TabIndex = 16
        Me.gbParamsList.TabStop = False
        Me.gbParamsList.Text = Global.Resources.Resource.ParametrosTitulo
        '
        'dgvParams
        '
        Me.dgvParams.AllowUserToAddRows = False
        Me.dgvParams.AutoGenerateColumns = False
        Me.dgvParams.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvParams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvParams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ParamsNombre, Me.ParamsValue, Me.ParametroCta})
        Me.dgvParams.DataMember = "Filtros"
        Me.dgvParams.DataSource = Me.DataSet
        Me.dgvParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvParams.Location = New System.Drawing.Point(3, 53)
        Me.dgvParams.Name = "dgvParams"
        Me.dgvParams.ReadOnly = True
        Me.dgvParams.Size = New System.Drawing.Size(389, 290)
        Me.dgvParams.TabIndex = 0
        '
        'pnlHeaderUsrFields
        '
        Me.pnlHeaderUsrFields.Controls.Add(Me.lblField2)
        Me.pnlHeaderUsrFields.Controls.Add(Me.lblField1)
        Me.pnlHeaderUsrFields.Controls.Add(Me.uxParams)
        Me.pnlHeaderUsrFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderUsrFields.Location = New System.Drawing.Point(3, 16)
        Me.pnlHeaderUsrFields.Name = "pnlHeaderUsrFields"
        Me.pnlHeaderUsrFields.Size = New System.Drawing.Size(389, 37)
        Me.pnlHeaderUsrFields.TabIndex = 1
        '
        'lblField2
        '
        Me.lblField2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblField2.Location = New System.Drawing.Point(215, 11)
        Me.lblField2.Name = "lblField2"
        Me.lblField2.Size = New System.Drawing.Size(152, 20)
        Me.lblField2.TabIndex = 2
        Me.lblField2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblField1
        '
        Me.lblField1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblField1.Location = New System.Drawing.Point(24, 11)
        Me.lblField1.Name = "lblField1"
        Me.lblField1.Size = New System.Drawing.Size(150, 20)
        Me.lblField1.TabIndex = 1
        Me.lblField1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxParams
        '
        Me.uxParams.Image = CType(resources.GetObject("uxParams.Image"), System.Drawing.Image)
        Me.uxParams.Location = New System.Drawing.Point(180, 6)
        Me.uxParams.Name = "uxParams"
        Me.uxParams.Size = New System.Drawing.Size(27, 28)
        Me.uxParams.TabIndex = 0
        Me.uxParams.TabStop = False
        '
        'cmdRegresarM
        '
        Me.cmdRegresarM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRegresarM.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdRegresarM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegresarM.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Cancelar01
        Me.cmdRegresarM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRegresarM.Location = New System.Drawing.Point(654, 418)
        Me.cmdRegresarM.Name = "cmdRegresarM"
        Me.cmdRegresarM.Size = New System.Drawing.Size(108, 33)
        Me.cmdRegresarM.TabIndex = 14
        Me.cmdRegresarM.Text = Global.Resources.Resource.Cancelar
        Me.cmdRegresarM.UseVisualStyleBackColor = True
        '
        'cmdSiguienteM
        '
        Me.cmdSiguienteM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSiguienteM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSiguienteM.Image = CType(resources.GetObject("cmdSiguienteM.Image"), System.Drawing.Image)
        Me.cmdSiguienteM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSiguienteM.Location = New System.Drawing.Point(540, 418)
        Me.cmdSiguienteM.Name = "cmdSiguienteM"
        Me.cmdSiguienteM.Size = New System.Drawing.Size(108, 33)
        Me.cmdSiguienteM.TabIndex = 13
        Me.cmdSiguienteM.Text = Global.Resources.Resource.Aceptar
        Me.cmdSiguienteM.UseVisualStyleBackColor = True
        '
        'gbGridListData
        '
        Me.gbGridListData.Controls.Add(Me.uxDepenM)
        Me.gbGridListData.Controls.Add(Me.uxPeriodoM)
        Me.gbGridListData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGridListData.Location = New System.Drawing.Point(51, 58)
        Me.gbGridListData.Name = "gbGridListData"
        Me.gbGridListData.Size = New System.Drawing.Size(235, 349)
        Me.gbGridListData.TabIndex = 12
        Me.gbGridListData.TabStop = False
        Me.gbGridListData.Text = Global.Resources.Resource.Fechas
        '
        'uxDepenM
        '
        Me.uxDepenM.AllowDrop = True
        Me.uxDepenM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDepenM.Book = Nothing
        Me.uxDepenM.BookId = 0
        Me.uxDepenM.EnableCheck = False
        Me.uxDepenM.Fields = Nothing
        Me.uxDepenM.isMasterBook = False
        Me.uxDepenM.Location = New System.Drawing.Point(6, 180)
        Me.uxDepenM.Name = "uxDepenM"
        Me.uxDepenM.Size = New System.Drawing.Size(223, 163)
        Me.uxDepenM.TabIndex = 1
        '
        'uxPeriodoM
        '
        Me.uxPeriodoM.AllowDrop = True
        Me.uxPeriodoM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxPeriodoM.Book = Nothing
        Me.uxPeriodoM.BookId = 0
        Me.uxPeriodoM.EnableCheck = False
        Me.uxPeriodoM.Fields = Nothing
        Me.uxPeriodoM.isMasterBook = False
        Me.uxPeriodoM.Location = New System.Drawing.Point(6, 13)
        Me.uxPeriodoM.Name = "uxPeriodoM"
        Me.uxPeriodoM.Size = New System.Drawing.Size(223, 163)
        Me.uxPeriodoM.TabIndex = 0
        '
        'lblFiltroDesc
        '
        Me.lblFiltroDesc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltroDesc.Location = New System.Drawing.Point(48, 39)
        Me.lblFiltroDesc.Name = "lblFiltroDesc"
        Me.lblFiltroDesc.Size = New System.Drawing.Size(678, 16)
        Me.lblFiltroDesc.TabIndex = 10
        Me.lblFiltroDesc.Text = Global.Resources.Resource.MsgPaso1
        '
        'lblNombrePnlDatos
        '
        Me.lblNombrePnlDatos.AutoSize = True
        Me.lblNombrePnlDatos.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombrePnlDatos.Location = New System.Drawing.Point(22, 17)
        Me.lblNombrePnlDatos.Name = "lblNombrePnlDatos"
        Me.lblNombrePnlDatos.Size = New System.Drawing.Size(477, 22)
        Me.lblNombrePnlDatos.TabIndex = 9
        Me.lblNombrePnlDatos.Text = Global.Resources.Resource.MsgPaso1
        '
        'DataTable3
        '
        Me.DataTable3.Columns.AddRange(New System.Data.DataColumn() {Me.ParametroCriterio, Me.ParametroCuenta2})
        '
        'ParametroCriterio
        '
        Me.ParametroCriterio.ColumnName = "Parametro"
        Me.ParametroCriterio.DefaultValue = ""
        '
        'ParametroCuenta2
        '
        Me.ParametroCuenta2.ColumnName = "ParametroCta"
        Me.ParametroCuenta2.DefaultValue = ""
        '
        'ParamsNombre
        '
        Me.ParamsNombre.DataPropertyName = "Parametro"
        Me.ParamsNombre.HeaderText = Global.Resources.Resource.Parametro
        Me.ParamsNombre.MaxInputLength = 50
        Me.ParamsNombre.Name = "ParamsNombre"
        Me.ParamsNombre.ReadOnly = True
        Me.ParamsNombre.ToolTipText = "Cargar archivo"
        Me.ParamsNombre.Width = 140
        '
        'ParamsValue
        '
        Me.ParamsValue.HeaderText = ""
        Me.ParamsValue.Image = CType(resources.GetObject("ParamsValue.Image"), System.Drawing.Image)
        Me.ParamsValue.Name = "ParamsValue"
        Me.ParamsValue.ReadOnly = True
        Me.ParamsValue.ToolTipText = "Abrir"
        Me.ParamsValue.Width = 5
        '
        'ParametroCta
        '
        Me.ParametroCta.DataPropertyName = "ParametroCta"
        Me.ParametroCta.HeaderText = Global.Resources.Resource.CuentaContable
        Me.ParametroCta.MaxInputLength = 50
        Me.ParametroCta.Name = "ParametroCta"
        Me.ParametroCta.ReadOnly = True
        Me.ParametroCta.ToolTipText = "Cargar archivo"
        Me.ParametroCta.Width = 111
        '
        'EC540011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.ComboBox_Agrupacion_CFD = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Agrupacion_Monto = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Agrupador_Monto = New System.Windows.Forms.ComboBox()
        Me.cbo_Registro_Ent = New System.Windows.Forms.ComboBox()
        Me.cmb_HeaderBook = New System.Windows.Forms.ComboBox()
        Me.cmb_DetailBook = New System.Windows.Forms.ComboBox()
        Me.txtCampoAgrupacion_CFD = New System.Windows.Forms.TextBox()
        Me.txtCampoAgrupacion_Llave = New System.Windows.Forms.TextBox()
        Me.txtCampoAgrupacion_Monto = New System.Windows.Forms.TextBox()
        Me.txtCampoLlave = New System.Windows.Forms.TextBox()
        Me.txtCampoMontos = New System.Windows.Forms.TextBox()
        Me.txtCampoPedido = New System.Windows.Forms.TextBox()
        Me.txt_selected_column1 = New System.Windows.Forms.TextBox()
        Me.txt_selected_column2 = New System.Windows.Forms.TextBox()
        Me.ucCampos = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposAgrupacion_CFD = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposAgrupacion_Monto = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposLlave_Monto = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposLlave_Pedido = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposMontos = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposPedido = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucDetail = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucDetalleOrigen = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucHeader = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucSource = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.LSV_CFD = New System.Windows.Forms.Panel()
        Me.LSV_Llave = New System.Windows.Forms.Panel()
        Me.LSV_Monto = New System.Windows.Forms.Panel()
        Me.ctlOpcion1 = New System.Windows.Forms.Button()
        Me.ctlOpcion2 = New System.Windows.Forms.Button()
        Me.ctlOpcion3 = New System.Windows.Forms.Button()
        Me.deploy = New System.Windows.Forms.Button()
        Me.LSV_Monto.Controls.AddRange(New System.Windows.Forms.Control() {Me.ucCamposMontos, Me.ucCamposAgrupacion_Monto, Me.txtCampoMontos, Me.txtCampoAgrupacion_Monto})
        Me.LSV_CFD.Controls.AddRange(New System.Windows.Forms.Control() {Me.ucCamposPedido, Me.ucCamposAgrupacion_CFD, Me.txtCampoPedido, Me.txtCampoAgrupacion_CFD})
        Me.LSV_Llave.Controls.AddRange(New System.Windows.Forms.Control() {Me.ucCamposLlave_Monto, Me.ucCamposLlave_Pedido, Me.txtCampoLlave, Me.txtCampoAgrupacion_Llave})
        Me.mdtGrupo_Monto = New System.Data.DataTable("mdtGrupo_Monto")
        Me.mdtGrupo_Monto.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("NOMBRE"), New System.Data.DataColumn("CAMPO")})
        Me.mdtGrupo_CFD = New System.Data.DataTable("mdtGrupo_CFD")
        Me.mdtGrupo_CFD.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("NOMBRE"), New System.Data.DataColumn("CAMPO")})
        Me.dtHeader = New System.Data.DataTable("dtHeader")
        Me.dtHeader.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("Column1"), New System.Data.DataColumn("Column2")})
        Me.dtDetail = New System.Data.DataTable("dtDetail")
        Me.dtDetail.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("Column1"), New System.Data.DataColumn("Column2")})
        Me.dtColumnas = New System.Data.DataTable("dtColumnas")
        Me.dtColumnas.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("Column1"), New System.Data.DataColumn("Column2")})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox_Agrupacion_CFD, Me.ComboBox_Agrupacion_Monto, Me.ComboBox_Agrupador_Monto, Me.cbo_Registro_Ent, Me.cmb_HeaderBook, Me.cmb_DetailBook, Me.txt_selected_column1, Me.txt_selected_column2, Me.ucCampos, Me.ucDetail, Me.ucDetalleOrigen, Me.ucHeader, Me.ucSource, Me.LSV_CFD, Me.LSV_Llave, Me.LSV_Monto, Me.ctlOpcion1, Me.ctlOpcion2, Me.ctlOpcion3, Me.deploy})
        Me.Name = "EC540011"
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.pnlContent.PerformLayout()
        Me.gbFechas.ResumeLayout(False)
        Me.gbFechas.PerformLayout()
        Me.gbPaso.ResumeLayout(False)
        Me.gbPaso.PerformLayout()
        Me.pnlOrigenDestino.ResumeLayout(False)
        Me.pnlOrigenDestino.PerformLayout()
        Me.gbResultado.ResumeLayout(False)
        CType(Me.dgvParametros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTParametro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEncabezado.ResumeLayout(False)
        CType(Me.pbPolizaIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFlecha.ResumeLayout(False)
        Me.gbCriterios.ResumeLayout(False)
        Me.pnlPaso1.ResumeLayout(False)
        Me.pnlPaso1.PerformLayout()
        Me.gbResultadoInfo.ResumeLayout(False)
        CType(Me.DGVList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEncabezadoInfo.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFlechaInfo.ResumeLayout(False)
        Me.gbFechasInfo.ResumeLayout(False)
        Me.pnlFiltro.ResumeLayout(False)
        Me.pnlFiltro.PerformLayout()
        Me.gbParamsList.ResumeLayout(False)
        CType(Me.dgvParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeaderUsrFields.ResumeLayout(False)
        CType(Me.uxParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGridListData.ResumeLayout(False)
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents gbFechas As System.Windows.Forms.GroupBox
    Friend WithEvents lblPeriodoDesc As System.Windows.Forms.Label
    Friend WithEvents cmdPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents gbPaso As System.Windows.Forms.GroupBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents cmbPaso As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents lblPaso As System.Windows.Forms.Label
    Friend WithEvents pnlOrigenDestino As System.Windows.Forms.Panel
    Friend WithEvents gbResultado As System.Windows.Forms.GroupBox
    Friend WithEvents dgvParametros As System.Windows.Forms.DataGridView
    Friend WithEvents ParametroNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParametroValue As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ParametroCtaId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataSet As System.Data.DataSet
    Friend WithEvents DTParametro As System.Data.DataTable
    Friend WithEvents ParametroNombre2 As System.Data.DataColumn
    Friend WithEvents ParametroValue2 As System.Data.DataColumn
    Friend WithEvents DTCuenta As System.Data.DataTable
    Friend WithEvents CodAvenida As System.Data.DataColumn
    Friend WithEvents NombreAvenida As System.Data.DataColumn
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents pbPolizaIcon As System.Windows.Forms.PictureBox
    Friend WithEvents gbFlecha As System.Windows.Forms.GroupBox
    Friend WithEvents uxOrigen As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdRegresar As System.Windows.Forms.Button
    Friend WithEvents gbCriterios As System.Windows.Forms.GroupBox
    Friend WithEvents uxDestino As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents pnlPaso1 As System.Windows.Forms.Panel
    Friend WithEvents gbResultadoInfo As System.Windows.Forms.GroupBox
    Friend WithEvents DGVList As System.Windows.Forms.DataGridView
    Friend WithEvents ParametroCuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParametroCtaAccion As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ParametroCuentaValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlEncabezadoInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDescripcionInfo As System.Windows.Forms.Label
    Friend WithEvents lblNombreInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents gbFlechaInfo As System.Windows.Forms.GroupBox
    Friend WithEvents uxP1Info As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSubs As System.Windows.Forms.Button
    Friend WithEvents gbFechasInfo As System.Windows.Forms.GroupBox
    Friend WithEvents uxP2Info As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents lblDescrPnalDatos As System.Windows.Forms.Label
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents pnlFiltro As System.Windows.Forms.Panel
    Friend WithEvents gbParamsList As System.Windows.Forms.GroupBox
    Friend WithEvents dgvParams As System.Windows.Forms.DataGridView
    Friend WithEvents pnlHeaderUsrFields As System.Windows.Forms.Panel
    Friend WithEvents lblField2 As System.Windows.Forms.Label
    Friend WithEvents lblField1 As System.Windows.Forms.Label
    Friend WithEvents uxParams As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRegresarM As System.Windows.Forms.Button
    Friend WithEvents cmdSiguienteM As System.Windows.Forms.Button
    Friend WithEvents gbGridListData As System.Windows.Forms.GroupBox
    Friend WithEvents uxDepenM As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents uxPeriodoM As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents lblFiltroDesc As System.Windows.Forms.Label
    Friend WithEvents lblNombrePnlDatos As System.Windows.Forms.Label
    Friend WithEvents DataTable3 As System.Data.DataTable
    Friend WithEvents ParametroCriterio As System.Data.DataColumn
    Friend WithEvents ParametroCuenta2 As System.Data.DataColumn
    Friend WithEvents ParamsNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParamsValue As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ParametroCta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBox_Agrupacion_CFD As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Agrupacion_Monto As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Agrupador_Monto As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_Registro_Ent As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_HeaderBook As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_DetailBook As System.Windows.Forms.ComboBox
    Friend WithEvents txtCampoAgrupacion_CFD As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoAgrupacion_Llave As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoAgrupacion_Monto As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoLlave As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoMontos As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoPedido As System.Windows.Forms.TextBox
    Friend WithEvents txt_selected_column1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_selected_column2 As System.Windows.Forms.TextBox
    Friend WithEvents ucCampos As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposAgrupacion_CFD As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposAgrupacion_Monto As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposLlave_Monto As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposLlave_Pedido As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposMontos As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposPedido As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucDetail As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucDetalleOrigen As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucHeader As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucSource As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents LSV_CFD As System.Windows.Forms.Panel
    Friend WithEvents LSV_Llave As System.Windows.Forms.Panel
    Friend WithEvents LSV_Monto As System.Windows.Forms.Panel
    Friend WithEvents ctlOpcion1 As System.Windows.Forms.Button
    Friend WithEvents ctlOpcion2 As System.Windows.Forms.Button
    Friend WithEvents ctlOpcion3 As System.Windows.Forms.Button
    Friend WithEvents deploy As System.Windows.Forms.Button
    Friend mdtGrupo_Monto As System.Data.DataTable
    Friend mdtGrupo_CFD As System.Data.DataTable
    Friend dtHeader As System.Data.DataTable
    Friend dtDetail As System.Data.DataTable
    Friend dtColumnas As System.Data.DataTable
End Class
