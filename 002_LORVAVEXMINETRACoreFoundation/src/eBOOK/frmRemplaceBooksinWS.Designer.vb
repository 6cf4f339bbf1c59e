Namespace eBook
Partial Class frmRemplaceBooksinWS
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    'Invalida el método Dispose del Form para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento.
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRemplaceBooksinWS))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlAreaTrabajo = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTitulo1 = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.grpFiltros = New System.Windows.Forms.GroupBox()
        Me.DataGrid = New System.Windows.Forms.DataGrid()
        Me.DV_Books = New System.Data.DataView()
        Me.TbBook = New System.Data.DataTable()
        Me.Boolean4 = New System.Data.DataColumn()
        Me.BookName = New System.Data.DataColumn()
        Me.Boolean5 = New System.Data.DataColumn()
        Me.Boolean6 = New System.Data.DataColumn()
        Me.TsBook = New System.Windows.Forms.DataGridTableStyle()
        Me.tcBookName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.tcDynmicValue = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.lblSQL = New System.Windows.Forms.Label()
        Me.lblNoSQL = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.DV_DetHD = New System.Data.DataView()
        Me.DtDetHD = New System.Data.DataTable()
        Me.Boolean1 = New System.Data.DataColumn()
        Me.String1 = New System.Data.DataColumn()
        Me.Boolean2 = New System.Data.DataColumn()
        Me.Boolean3 = New System.Data.DataColumn()
        Me.TsDetailHD = New System.Windows.Forms.DataGridTableStyle()
        Me.tcActivoHD = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.tcNombreCampoHD = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DsResult = New System.Data.DataSet()
        Me.BtnHelpSQL = New System.Windows.Forms.Button()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlAreaTrabajo.SuspendLayout()
        Me.grpFiltros.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DV_Books, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DV_DetHD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtDetHD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Reemplazar Libros"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.GroupBox1)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.BtnHelpSQL)
        Me.grpBotones.Controls.Add(Me.Button1)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Controls.SetChildIndex(Me.Button1, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.BtnHelpSQL, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'StaBar
        '
        Me.StaBar.Name = "StaBar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.pnlAreaTrabajo)
        Me.GroupBox1.Controls.Add(Me.grpFiltros)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(752, 432)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'pnlAreaTrabajo
        '
        Me.pnlAreaTrabajo.BackColor = System.Drawing.Color.White
        Me.pnlAreaTrabajo.Controls.Add(Me.PictureBox2)
        Me.pnlAreaTrabajo.Controls.Add(Me.PictureBox1)
        Me.pnlAreaTrabajo.Controls.Add(Me.lblTitulo1)
        Me.pnlAreaTrabajo.Controls.Add(Me.lblDesc)
        Me.pnlAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAreaTrabajo.Location = New System.Drawing.Point(3, 16)
        Me.pnlAreaTrabajo.Name = "pnlAreaTrabajo"
        Me.pnlAreaTrabajo.Size = New System.Drawing.Size(746, 56)
        Me.pnlAreaTrabajo.TabIndex = 18
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(696, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(696, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblTitulo1
        '
        Me.lblTitulo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo1.Location = New System.Drawing.Point(8, 8)
        Me.lblTitulo1.Name = "lblTitulo1"
        Me.lblTitulo1.Size = New System.Drawing.Size(32, 48)
        Me.lblTitulo1.TabIndex = 17
        Me.lblTitulo1.Text = "»"
        '
        'lblDesc
        '
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.Location = New System.Drawing.Point(48, 24)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(632, 24)
        Me.lblDesc.TabIndex = 0
        Me.lblDesc.Text = "Seleccione los libros a reemplazar"
        '
        'grpFiltros
        '
        Me.grpFiltros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.grpFiltros.Controls.Add(Me.DataGrid)
        Me.grpFiltros.Controls.Add(Me.lblSQL)
        Me.grpFiltros.Controls.Add(Me.lblNoSQL)
        Me.grpFiltros.Controls.Add(Me.DataGrid1)
        Me.grpFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFiltros.Location = New System.Drawing.Point(24, 88)
        Me.grpFiltros.Name = "grpFiltros"
        Me.grpFiltros.Size = New System.Drawing.Size(720, 336)
        Me.grpFiltros.TabIndex = 15
        Me.grpFiltros.TabStop = False
        Me.grpFiltros.Text = "Nuevos Libros (Seleccione uno)"
        '
        'DataGrid
        '
        Me.DataGrid.AllowSorting = False
        Me.DataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid.CaptionVisible = False
        Me.DataGrid.DataMember = ""
        Me.DataGrid.DataSource = Me.DV_Books
        Me.DataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid.Location = New System.Drawing.Point(8, 128)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(704, 204)
        Me.DataGrid.TabIndex = 18
        Me.DataGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TsBook})
        '
        'DV_Books
        '
        Me.DV_Books.AllowDelete = False
        Me.DV_Books.AllowNew = False
        Me.DV_Books.Table = Me.TbBook
        '
        'TbBook
        '
        Me.TbBook.Columns.AddRange(New System.Data.DataColumn() {Me.Boolean4, Me.BookName, Me.Boolean5, Me.Boolean6})
        Me.TbBook.TableName = "TbBook"
        '
        'Boolean4
        '
        Me.Boolean4.ColumnName = "idBook"
        Me.Boolean4.DataType = GetType(Integer)
        '
        'BookName
        '
        Me.BookName.ColumnName = "bookName"
        '
        'Boolean5
        '
        Me.Boolean5.ColumnName = "newBookParentId"
        Me.Boolean5.DataType = GetType(Integer)
        '
        'Boolean6
        '
        Me.Boolean6.ColumnName = "dynmicValue"
        '
        'TsBook
        '
        Me.TsBook.DataGrid = Me.DataGrid
        Me.TsBook.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.tcBookName, Me.tcDynmicValue})
        Me.TsBook.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TsBook.MappingName = "TbBook"
        '
        'tcBookName
        '
        Me.tcBookName.Format = ""
        Me.tcBookName.FormatInfo = Nothing
        Me.tcBookName.HeaderText = "Libro"
        Me.tcBookName.MappingName = "bookName"
        Me.tcBookName.NullText = ""
        Me.tcBookName.ReadOnly = True
        Me.tcBookName.Width = 150
        '
        'tcDynmicValue
        '
        Me.tcDynmicValue.Format = ""
        Me.tcDynmicValue.FormatInfo = Nothing
        Me.tcDynmicValue.HeaderText = "Nuevo Libro"
        Me.tcDynmicValue.MappingName = "dynmicValue"
        Me.tcDynmicValue.NullText = ""
        Me.tcDynmicValue.Width = 150
        '
        'lblSQL
        '
        Me.lblSQL.AutoSize = True
        Me.lblSQL.Location = New System.Drawing.Point(16, 104)
        Me.lblSQL.Name = "lblSQL"
        Me.lblSQL.Size = New System.Drawing.Size(150, 17)
        Me.lblSQL.TabIndex = 17
        Me.lblSQL.Text = "Libros de detalle"
        '
        'lblNoSQL
        '
        Me.lblNoSQL.Location = New System.Drawing.Point(16, 24)
        Me.lblNoSQL.Name = "lblNoSQL"
        Me.lblNoSQL.Size = New System.Drawing.Size(128, 16)
        Me.lblNoSQL.TabIndex = 15
        Me.lblNoSQL.Text = "Libro principal"
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.DataSource = Me.DV_DetHD
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 48)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(704, 48)
        Me.DataGrid1.TabIndex = 0
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TsDetailHD})
        '
        'DV_DetHD
        '
        Me.DV_DetHD.AllowDelete = False
        Me.DV_DetHD.AllowNew = False
        Me.DV_DetHD.Table = Me.DtDetHD
        '
        'DtDetHD
        '
        Me.DtDetHD.Columns.AddRange(New System.Data.DataColumn() {Me.Boolean1, Me.String1, Me.Boolean2, Me.Boolean3})
        Me.DtDetHD.TableName = "DtDetHD"
        '
        'Boolean1
        '
        Me.Boolean1.AllowDBNull = False
        Me.Boolean1.ColumnName = "idBook"
        Me.Boolean1.DataType = GetType(Integer)
        '
        'String1
        '
        Me.String1.ColumnName = "bookName"
        '
        'Boolean2
        '
        Me.Boolean2.ColumnName = "newBookParentId"
        Me.Boolean2.DataType = GetType(Integer)
        '
        'Boolean3
        '
        Me.Boolean3.ColumnName = "dynmicValue"
        '
        'TsDetailHD
        '
        Me.TsDetailHD.DataGrid = Me.DataGrid1
        Me.TsDetailHD.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.tcActivoHD, Me.tcNombreCampoHD})
        Me.TsDetailHD.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TsDetailHD.MappingName = "DtDetHD"
        '
        'tcActivoHD
        '
        Me.tcActivoHD.Format = ""
        Me.tcActivoHD.FormatInfo = Nothing
        Me.tcActivoHD.HeaderText = "Libro"
        Me.tcActivoHD.MappingName = "bookName"
        Me.tcActivoHD.NullText = ""
        Me.tcActivoHD.ReadOnly = True
        Me.tcActivoHD.Width = 150
        '
        'tcNombreCampoHD
        '
        Me.tcNombreCampoHD.Format = ""
        Me.tcNombreCampoHD.FormatInfo = Nothing
        Me.tcNombreCampoHD.HeaderText = "Nuevo Libro"
        Me.tcNombreCampoHD.MappingName = "dynmicValue"
        Me.tcNombreCampoHD.NullText = ""
        Me.tcNombreCampoHD.Width = 150
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(528, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Aceptar"
        '
        'DsResult
        '
        Me.DsResult.DataSetName = "DsResult"
        Me.DsResult.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsResult.Tables.AddRange(New System.Data.DataTable() {Me.DtDetHD, Me.TbBook})
        '
        'BtnHelpSQL
        '
        Me.BtnHelpSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelpSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHelpSQL.Location = New System.Drawing.Point(416, 16)
        Me.BtnHelpSQL.Name = "BtnHelpSQL"
        Me.BtnHelpSQL.Size = New System.Drawing.Size(104, 32)
        Me.BtnHelpSQL.TabIndex = 2
        Me.BtnHelpSQL.Text = "Aplicar"
        '
        'frmRemplaceBooksinWS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "frmRemplaceBooksinWS"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlAreaTrabajo.ResumeLayout(False)
        Me.grpFiltros.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DV_Books, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DV_DetHD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtDetHD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAreaTrabajo As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo1 As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents grpFiltros As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblNoSQL As System.Windows.Forms.Label
    Friend WithEvents lblSQL As System.Windows.Forms.Label
    Friend WithEvents DsResult As System.Data.DataSet
    Friend WithEvents DtDetHD As System.Data.DataTable
    Friend WithEvents Boolean1 As System.Data.DataColumn
    Friend WithEvents String1 As System.Data.DataColumn
    Friend WithEvents Boolean2 As System.Data.DataColumn
    Friend WithEvents Boolean3 As System.Data.DataColumn
    Friend WithEvents TbBook As System.Data.DataTable
    Friend WithEvents Boolean4 As System.Data.DataColumn
    Friend WithEvents BookName As System.Data.DataColumn
    Friend WithEvents Boolean5 As System.Data.DataColumn
    Friend WithEvents Boolean6 As System.Data.DataColumn
    Friend WithEvents TsDetailHD As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents tcActivoHD As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tcNombreCampoHD As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents TsBook As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents tcBookName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tcDynmicValue As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DV_DetHD As System.Data.DataView
    Friend WithEvents DV_Books As System.Data.DataView
    Friend WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents BtnHelpSQL As System.Windows.Forms.Button
End Class
End Namespace
