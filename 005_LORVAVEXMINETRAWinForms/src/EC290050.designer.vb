<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EC290050
    Inherits frm_eBook_Grl2

    'Descartar invalidaciones de formularios para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC290050))
        Me.pnlControles = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvGrupos = New System.Windows.Forms.DataGridView()
        Me.dgvcSelec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcNombTab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcPropio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvCampos = New System.Windows.Forms.DataGridView()
        Me.pnlEncabezados = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancela = New System.Windows.Forms.Button()
        Me.pnlBarraEst = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlPantalla.SuspendLayout()
        Me.pnlControles.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCampos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEncabezados.SuspendLayout()
        Me.pnlBarraEst.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Modificacion Masiva - " & Microsoft.VisualBasic.ChrW(252) & "nicamente si tiene 1" &
    "00 de privilegios en el Grupo"
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.pnlControles)
        '
        'pnlControles
        '
        Me.pnlControles.Controls.Add(Me.SplitContainer1)
        Me.pnlControles.Controls.Add(Me.pnlEncabezados)
        Me.pnlControles.Controls.Add(Me.pnlBarraEst)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(773, 466)
        Me.pnlControles.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 66)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvGrupos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(773, 345)
        Me.SplitContainer1.SplitterDistance = 179
        Me.SplitContainer1.TabIndex = 12
        '
        'dgvGrupos
        '
        Me.dgvGrupos.AllowUserToAddRows = False
        Me.dgvGrupos.AllowUserToDeleteRows = False
        Me.dgvGrupos.AutoGenerateColumns = False
        Me.dgvGrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGrupos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvcSelec, Me.dgvcNombre, Me.dgvcDescrip, Me.dgvcNombTab, Me.dgvcPropio})
        Me.dgvGrupos.DataMember = "Table1"
        Me.dgvGrupos.DataSource = Me.DataSet1
        Me.dgvGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrupos.Location = New System.Drawing.Point(0, 0)
        Me.dgvGrupos.Name = "dgvGrupos"
        Me.dgvGrupos.Size = New System.Drawing.Size(773, 179)
        Me.dgvGrupos.TabIndex = 0
        '
        'dgvcSelec
        '
        Me.dgvcSelec.DataPropertyName = "Seleccionado"
        Me.dgvcSelec.HeaderText = "Seleccion"
        Me.dgvcSelec.Name = "dgvcSelec"
        Me.dgvcSelec.Width = 70
        '
        'dgvcNombre
        '
        Me.dgvcNombre.DataPropertyName = "NombreGrupo"
        Me.dgvcNombre.HeaderText = "Nombre"
        Me.dgvcNombre.Name = "dgvcNombre"
        Me.dgvcNombre.ReadOnly = True
        Me.dgvcNombre.Width = 200
        '
        'dgvcDescrip
        '
        Me.dgvcDescrip.DataPropertyName = "Descripcion"
        Me.dgvcDescrip.HeaderText = "Descripción"
        Me.dgvcDescrip.MaxInputLength = 50
        Me.dgvcDescrip.Name = "dgvcDescrip"
        Me.dgvcDescrip.Width = 200
        '
        'dgvcNombTab
        '
        Me.dgvcNombTab.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcNombTab.DataPropertyName = "NombreTab"
        Me.dgvcNombTab.HeaderText = "Tipo"
        Me.dgvcNombTab.Name = "dgvcNombTab"
        Me.dgvcNombTab.ReadOnly = True
        Me.dgvcNombTab.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvcNombTab.Width = 120
        '
        'dgvcPropio
        '
        Me.dgvcPropio.DataPropertyName = "propio_us"
        Me.dgvcPropio.HeaderText = "Propio"
        Me.dgvcPropio.Name = "dgvcPropio"
        Me.dgvcPropio.Width = 70
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "Table1"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Seleccion"
        Me.DataColumn1.ColumnName = "Seleccionado"
        Me.DataColumn1.DataType = GetType(Boolean)
        Me.DataColumn1.DefaultValue = True
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Nombre_Grupo"
        Me.DataColumn2.ColumnName = "NombreGrupo"
        Me.DataColumn2.DefaultValue = ""
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Descripción"
        Me.DataColumn3.ColumnName = "Descripcion"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "Nombre_de_Tabla"
        Me.DataColumn4.ColumnName = "NombreTab"
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "Propio_us"
        Me.DataColumn5.ColumnName = "propio_us"
        Me.DataColumn5.DataType = GetType(Boolean)
        Me.DataColumn5.DefaultValue = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvCampos)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(773, 162)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Campos"
        '
        'dgvCampos
        '
        Me.dgvCampos.AllowUserToAddRows = False
        Me.dgvCampos.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PapayaWhip
        Me.dgvCampos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCampos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvCampos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCampos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCampos.Location = New System.Drawing.Point(3, 16)
        Me.dgvCampos.Name = "dgvCampos"
        Me.dgvCampos.ReadOnly = True
        Me.dgvCampos.Size = New System.Drawing.Size(767, 143)
        Me.dgvCampos.TabIndex = 0
        '
        'pnlEncabezados
        '
        Me.pnlEncabezados.Controls.Add(Me.btnOk)
        Me.pnlEncabezados.Controls.Add(Me.btnCancela)
        Me.pnlEncabezados.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlEncabezados.Location = New System.Drawing.Point(0, 411)
        Me.pnlEncabezados.Name = "pnlEncabezados"
        Me.pnlEncabezados.Size = New System.Drawing.Size(773, 55)
        Me.pnlEncabezados.TabIndex = 11
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(523, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(118, 36)
        Me.btnOk.TabIndex = 9
        Me.btnOk.Text = "&Aceptar"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancela
        '
        Me.btnCancela.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancela.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.MLDEBFCO
        Me.btnCancela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancela.Location = New System.Drawing.Point(647, 6)
        Me.btnCancela.Name = "btnCancela"
        Me.btnCancela.Size = New System.Drawing.Size(118, 36)
        Me.btnCancela.TabIndex = 10
        Me.btnCancela.Text = "&Cancelar"
        Me.btnCancela.UseVisualStyleBackColor = True
        '
        'pnlBarraEst
        '
        Me.pnlBarraEst.BackColor = System.Drawing.Color.White
        Me.pnlBarraEst.Controls.Add(Me.lblTitulo)
        Me.pnlBarraEst.Controls.Add(Me.Label1)
        Me.pnlBarraEst.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBarraEst.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraEst.Name = "pnlBarraEst"
        Me.pnlBarraEst.Size = New System.Drawing.Size(773, 66)
        Me.pnlBarraEst.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(37, 37)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(532, 15)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Seleccione los grupos a actualizar."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Modificación Masiva"
        '
        'EC290050
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "EC290050"
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlControles.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvCampos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEncabezados.ResumeLayout(False)
        Me.pnlBarraEst.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlControles As Panel
    Friend WithEvents btnCancela As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents pnlBarraEst As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlEncabezados As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvCampos As DataGridView
    Friend WithEvents dgvGrupos As DataGridView
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents DataTable1 As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents DataColumn5 As DataColumn
    Friend WithEvents dgvcSelec As DataGridViewCheckBoxColumn
    Friend WithEvents dgvcNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDescrip As DataGridViewTextBoxColumn
    Friend WithEvents dgvcNombTab As DataGridViewTextBoxColumn
    Friend WithEvents dgvcPropio As DataGridViewCheckBoxColumn
End Class
