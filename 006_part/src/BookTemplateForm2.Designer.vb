Partial Class BookTemplateForm2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCancelar2 As System.Windows.Forms.Button
    Friend WithEvents pnlTopHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTopHeader As System.Windows.Forms.Label
    Friend WithEvents pnlHeader1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBuscador1 As System.Windows.Forms.Panel
    Friend WithEvents lblBuscador1 As System.Windows.Forms.Label
    Friend WithEvents lblSubTitulo As System.Windows.Forms.Label
    Friend WithEvents pnlHeader4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgTabla1 As System.Windows.Forms.DataGrid
    Friend WithEvents txtDesc1 As System.Windows.Forms.TextBox
    Friend WithEvents lblOpcional1 As System.Windows.Forms.Label
    Friend WithEvents txtDesc2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre1 As System.Windows.Forms.Label
    Friend WithEvents lblEncabezado As System.Windows.Forms.Label
    Friend WithEvents txtCod2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlPie As System.Windows.Forms.GroupBox
    Friend WithEvents pnlHeader2 As System.Windows.Forms.Panel
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pnlTopHeader2 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBuscador2 As System.Windows.Forms.Panel
    Friend WithEvents lblBuscador2 As System.Windows.Forms.Label
    Friend WithEvents lblSubTitulo2 As System.Windows.Forms.Label
    Friend WithEvents pnlHeader5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblOpcional2 As System.Windows.Forms.Label
    Friend WithEvents lblNombre2 As System.Windows.Forms.Label
    Friend WithEvents lblNombre3 As System.Windows.Forms.Label
    Friend WithEvents pnlPie2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHelp2 As System.Windows.Forms.Label
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnIniciar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents txtCod3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCod4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCod5 As System.Windows.Forms.TextBox
    Friend WithEvents btnActualizar2 As System.Windows.Forms.Button
    Friend WithEvents btnIniciar2 As System.Windows.Forms.Button
    Friend WithEvents btnBorrar2 As System.Windows.Forms.Button
    Friend WithEvents dgTabla2 As System.Windows.Forms.DataGrid

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookTemplateForm2))
        Me.pnlTopHeader = New System.Windows.Forms.Panel
        Me.lblTopHeader = New System.Windows.Forms.Label
        Me.pnlHeader2 = New System.Windows.Forms.Panel
        Me.pnlHeader1 = New System.Windows.Forms.GroupBox
        Me.pnlBuscador1 = New System.Windows.Forms.Panel
        Me.lblBuscador1 = New System.Windows.Forms.Label
        Me.lblSubTitulo = New System.Windows.Forms.Label
        Me.pnlHeader4 = New System.Windows.Forms.GroupBox
        Me.dgTabla1 = New System.Windows.Forms.DataGrid
        Me.txtDesc1 = New System.Windows.Forms.TextBox
        Me.lblOpcional1 = New System.Windows.Forms.Label
        Me.txtDesc2 = New System.Windows.Forms.TextBox
        Me.lblNombre1 = New System.Windows.Forms.Label
        Me.lblEncabezado = New System.Windows.Forms.Label
        Me.txtCod2 = New System.Windows.Forms.TextBox
        Me.pnlPie = New System.Windows.Forms.GroupBox
        Me.lblHelp = New System.Windows.Forms.Label
        Me.btnActualizar = New System.Windows.Forms.Button
        Me.btnIniciar = New System.Windows.Forms.Button
        Me.btnBorrar = New System.Windows.Forms.Button
        Me.pnlTopHeader2 = New System.Windows.Forms.Panel
        Me.pnlHeader3 = New System.Windows.Forms.GroupBox
        Me.pnlBuscador2 = New System.Windows.Forms.Panel
        Me.lblBuscador2 = New System.Windows.Forms.Label
        Me.lblSubTitulo2 = New System.Windows.Forms.Label
        Me.pnlHeader5 = New System.Windows.Forms.GroupBox
        Me.dgTabla2 = New System.Windows.Forms.DataGrid
        Me.txtCod4 = New System.Windows.Forms.TextBox
        Me.lblOpcional2 = New System.Windows.Forms.Label
        Me.txtCod5 = New System.Windows.Forms.TextBox
        Me.lblNombre2 = New System.Windows.Forms.Label
        Me.lblNombre3 = New System.Windows.Forms.Label
        Me.txtCod3 = New System.Windows.Forms.TextBox
        Me.pnlPie2 = New System.Windows.Forms.GroupBox
        Me.lblHelp2 = New System.Windows.Forms.Label
        Me.btnActualizar2 = New System.Windows.Forms.Button
        Me.btnIniciar2 = New System.Windows.Forms.Button
        Me.btnBorrar2 = New System.Windows.Forms.Button
        Me.btnCancelar2 = New System.Windows.Forms.Button
        Me.pnlTopHeader.SuspendLayout()
        Me.pnlHeader2.SuspendLayout()
        Me.pnlHeader1.SuspendLayout()
        Me.pnlBuscador1.SuspendLayout()
        Me.pnlHeader4.SuspendLayout()
        CType(Me.dgTabla1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPie.SuspendLayout()
        Me.pnlTopHeader2.SuspendLayout()
        Me.pnlHeader3.SuspendLayout()
        Me.pnlBuscador2.SuspendLayout()
        Me.pnlHeader5.SuspendLayout()
        CType(Me.dgTabla2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPie2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTopHeader
        '
        Me.pnlTopHeader.BackgroundImage = CType(resources.GetObject("pnlTopHeader.BackgroundImage"), System.Drawing.Image)
        Me.pnlTopHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTopHeader.Controls.Add(Me.lblTopHeader)
        Me.pnlTopHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopHeader.Name = "pnlTopHeader"
        Me.pnlTopHeader.Size = New System.Drawing.Size(774, 32)
        Me.pnlTopHeader.TabIndex = 9
        '
        'lblTopHeader
        '
        Me.lblTopHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblTopHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopHeader.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopHeader.ForeColor = System.Drawing.Color.White
        Me.lblTopHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblTopHeader.Name = "lblTopHeader"
        Me.lblTopHeader.Size = New System.Drawing.Size(772, 30)
        Me.lblTopHeader.TabIndex = 0
        Me.lblTopHeader.Text = "PANTALLA DE TRANSFERENCIA DISCIPLINA"
        Me.lblTopHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHeader2
        '
        Me.pnlHeader2.Controls.Add(Me.pnlHeader1)
        Me.pnlHeader2.Controls.Add(Me.pnlPie)
        Me.pnlHeader2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader2.Location = New System.Drawing.Point(0, 32)
        Me.pnlHeader2.Name = "pnlHeader2"
        Me.pnlHeader2.Size = New System.Drawing.Size(774, 512)
        Me.pnlHeader2.TabIndex = 13
        '
        'pnlHeader1
        '
        Me.pnlHeader1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader1.Controls.Add(Me.pnlBuscador1)
        Me.pnlHeader1.Controls.Add(Me.pnlHeader4)
        Me.pnlHeader1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlHeader1.Location = New System.Drawing.Point(8, 0)
        Me.pnlHeader1.Name = "pnlHeader1"
        Me.pnlHeader1.Size = New System.Drawing.Size(758, 448)
        Me.pnlHeader1.TabIndex = 6
        Me.pnlHeader1.TabStop = False
        '
        'pnlBuscador1
        '
        Me.pnlBuscador1.BackColor = System.Drawing.Color.White
        Me.pnlBuscador1.Controls.Add(Me.lblBuscador1)
        Me.pnlBuscador1.Controls.Add(Me.lblSubTitulo)
        Me.pnlBuscador1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBuscador1.Location = New System.Drawing.Point(3, 16)
        Me.pnlBuscador1.Name = "pnlBuscador1"
        Me.pnlBuscador1.Size = New System.Drawing.Size(752, 56)
        Me.pnlBuscador1.TabIndex = 19
        '
        'lblBuscador1
        '
        Me.lblBuscador1.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuscador1.Location = New System.Drawing.Point(8, 8)
        Me.lblBuscador1.Name = "lblBuscador1"
        Me.lblBuscador1.Size = New System.Drawing.Size(32, 48)
        Me.lblBuscador1.TabIndex = 17
        Me.lblBuscador1.Text = "-"
        '
        'lblSubTitulo
        '
        Me.lblSubTitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTitulo.Location = New System.Drawing.Point(48, 24)
        Me.lblSubTitulo.Name = "lblSubTitulo"
        Me.lblSubTitulo.Size = New System.Drawing.Size(632, 24)
        Me.lblSubTitulo.TabIndex = 0
        Me.lblSubTitulo.Text = "SELECCIONE EL TIPO DE BLOQUE PARA EL CUAL SE EFECTUARA LA TRANSFERENCIA"
        '
        'pnlHeader4
        '
        Me.pnlHeader4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader4.Controls.Add(Me.dgTabla1)
        Me.pnlHeader4.Controls.Add(Me.txtDesc1)
        Me.pnlHeader4.Controls.Add(Me.lblOpcional1)
        Me.pnlHeader4.Controls.Add(Me.txtDesc2)
        Me.pnlHeader4.Controls.Add(Me.lblNombre1)
        Me.pnlHeader4.Controls.Add(Me.lblEncabezado)
        Me.pnlHeader4.Controls.Add(Me.txtCod2)
        Me.pnlHeader4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHeader4.Location = New System.Drawing.Point(14, 86)
        Me.pnlHeader4.Name = "pnlHeader4"
        Me.pnlHeader4.Size = New System.Drawing.Size(732, 355)
        Me.pnlHeader4.TabIndex = 15
        Me.pnlHeader4.TabStop = False
        Me.pnlHeader4.Text = "TIPO DE BLOQUE"
        '
        'dgTabla1
        '
        Me.dgTabla1.CaptionVisible = False
        Me.dgTabla1.DataMember = ""
        Me.dgTabla1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTabla1.Location = New System.Drawing.Point(11, 60)
        Me.dgTabla1.Name = "dgTabla1"
        Me.dgTabla1.ReadOnly = True
        Me.dgTabla1.Size = New System.Drawing.Size(711, 213)
        Me.dgTabla1.TabIndex = 1
        '
        'txtDesc1
        '
        Me.txtDesc1.Location = New System.Drawing.Point(195, 282)
        Me.txtDesc1.MaxLength = 30
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.ReadOnly = True
        Me.txtDesc1.Size = New System.Drawing.Size(411, 21)
        Me.txtDesc1.TabIndex = 2
        '
        'lblOpcional1
        '
        Me.lblOpcional1.AutoSize = True
        Me.lblOpcional1.Location = New System.Drawing.Point(97, 285)
        Me.lblOpcional1.Name = "lblOpcional1"
        Me.lblOpcional1.Size = New System.Drawing.Size(89, 15)
        Me.lblOpcional1.TabIndex = 9
        Me.lblOpcional1.Text = "Descripcion(*)"
        '
        'txtDesc2
        '
        Me.txtDesc2.Location = New System.Drawing.Point(195, 309)
        Me.txtDesc2.MaxLength = 30
        Me.txtDesc2.Name = "txtDesc2"
        Me.txtDesc2.ReadOnly = True
        Me.txtDesc2.Size = New System.Drawing.Size(411, 21)
        Me.txtDesc2.TabIndex = 3
        '
        'lblNombre1
        '
        Me.lblNombre1.AutoSize = True
        Me.lblNombre1.Location = New System.Drawing.Point(88, 312)
        Me.lblNombre1.Name = "lblNombre1"
        Me.lblNombre1.Size = New System.Drawing.Size(97, 15)
        Me.lblNombre1.TabIndex = 7
        Me.lblNombre1.Text = "Nombre Corto(*)"
        '
        'lblEncabezado
        '
        Me.lblEncabezado.AutoSize = True
        Me.lblEncabezado.Location = New System.Drawing.Point(137, 31)
        Me.lblEncabezado.Name = "lblEncabezado"
        Me.lblEncabezado.Size = New System.Drawing.Size(39, 15)
        Me.lblEncabezado.TabIndex = 6
        Me.lblEncabezado.Text = "Codigo"
        '
        'txtCod2
        '
        Me.txtCod2.Location = New System.Drawing.Point(195, 30)
        Me.txtCod2.MaxLength = 50
        Me.txtCod2.Name = "txtCod2"
        Me.txtCod2.ReadOnly = True
        Me.txtCod2.Size = New System.Drawing.Size(411, 21)
        Me.txtCod2.TabIndex = 0
        '
        'pnlPie
        '
        Me.pnlPie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPie.Controls.Add(Me.lblHelp)
        Me.pnlPie.Controls.Add(Me.btnActualizar)
        Me.pnlPie.Controls.Add(Me.btnIniciar)
        Me.pnlPie.Controls.Add(Me.btnBorrar)
        Me.pnlPie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlPie.Location = New System.Drawing.Point(14, 450)
        Me.pnlPie.Name = "pnlPie"
        Me.pnlPie.Size = New System.Drawing.Size(752, 56)
        Me.pnlPie.TabIndex = 7
        Me.pnlPie.TabStop = False
        '
        'lblHelp
        '
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.Location = New System.Drawing.Point(6, 20)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(398, 30)
        Me.lblHelp.TabIndex = 4
        Me.lblHelp.Text = "* = Campos Obligatorios"
        '
        'btnActualizar
        '
        Me.btnActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActualizar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.Image = CType(resources.GetObject("btnActualizar.Image"), System.Drawing.Image)
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.Location = New System.Drawing.Point(528, 16)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(104, 32)
        Me.btnActualizar.TabIndex = 1
        Me.btnActualizar.Text = "&Ejecutar"
        '
        'btnIniciar
        '
        Me.btnIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIniciar.Enabled = False
        Me.btnIniciar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIniciar.Image = CType(resources.GetObject("btnIniciar.Image"), System.Drawing.Image)
        Me.btnIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIniciar.Location = New System.Drawing.Point(416, 16)
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(104, 32)
        Me.btnIniciar.TabIndex = 0
        Me.btnIniciar.Text = "&Siguiente"
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBorrar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Image = CType(resources.GetObject("btnBorrar.Image"), System.Drawing.Image)
        Me.btnBorrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorrar.Location = New System.Drawing.Point(640, 16)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(104, 32)
        Me.btnBorrar.TabIndex = 2
        Me.btnBorrar.Text = "Cance&lar"
        '
        'pnlTopHeader2
        '
        Me.pnlTopHeader2.Controls.Add(Me.pnlHeader3)
        Me.pnlTopHeader2.Controls.Add(Me.pnlPie2)
        Me.pnlTopHeader2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopHeader2.Location = New System.Drawing.Point(0, 32)
        Me.pnlTopHeader2.Name = "pnlTopHeader2"
        Me.pnlTopHeader2.Size = New System.Drawing.Size(774, 512)
        Me.pnlTopHeader2.TabIndex = 14
        '
        'pnlHeader3
        '
        Me.pnlHeader3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader3.Controls.Add(Me.pnlBuscador2)
        Me.pnlHeader3.Controls.Add(Me.pnlHeader5)
        Me.pnlHeader3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlHeader3.Location = New System.Drawing.Point(8, 0)
        Me.pnlHeader3.Name = "pnlHeader3"
        Me.pnlHeader3.Size = New System.Drawing.Size(758, 448)
        Me.pnlHeader3.TabIndex = 6
        Me.pnlHeader3.TabStop = False
        '
        'pnlBuscador2
        '
        Me.pnlBuscador2.BackColor = System.Drawing.Color.White
        Me.pnlBuscador2.Controls.Add(Me.lblBuscador2)
        Me.pnlBuscador2.Controls.Add(Me.lblSubTitulo2)
        Me.pnlBuscador2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBuscador2.Location = New System.Drawing.Point(3, 16)
        Me.pnlBuscador2.Name = "pnlBuscador2"
        Me.pnlBuscador2.Size = New System.Drawing.Size(752, 56)
        Me.pnlBuscador2.TabIndex = 19
        '
        'lblBuscador2
        '
        Me.lblBuscador2.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuscador2.Location = New System.Drawing.Point(8, 8)
        Me.lblBuscador2.Name = "lblBuscador2"
        Me.lblBuscador2.Size = New System.Drawing.Size(32, 48)
        Me.lblBuscador2.TabIndex = 17
        Me.lblBuscador2.Text = "-"
        '
        'lblSubTitulo2
        '
        Me.lblSubTitulo2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTitulo2.Location = New System.Drawing.Point(48, 24)
        Me.lblSubTitulo2.Name = "lblSubTitulo2"
        Me.lblSubTitulo2.Size = New System.Drawing.Size(632, 24)
        Me.lblSubTitulo2.TabIndex = 0
        Me.lblSubTitulo2.Text = "SELECCIONE EL BLOQUE DESTINO DE LA TRANSFERENCIA"
        '
        'pnlHeader5
        '
        Me.pnlHeader5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader5.Controls.Add(Me.dgTabla2)
        Me.pnlHeader5.Controls.Add(Me.txtCod4)
        Me.pnlHeader5.Controls.Add(Me.lblOpcional2)
        Me.pnlHeader5.Controls.Add(Me.txtCod5)
        Me.pnlHeader5.Controls.Add(Me.lblNombre2)
        Me.pnlHeader5.Controls.Add(Me.lblNombre3)
        Me.pnlHeader5.Controls.Add(Me.txtCod3)
        Me.pnlHeader5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHeader5.Location = New System.Drawing.Point(14, 86)
        Me.pnlHeader5.Name = "pnlHeader5"
        Me.pnlHeader5.Size = New System.Drawing.Size(732, 355)
        Me.pnlHeader5.TabIndex = 15
        Me.pnlHeader5.TabStop = False
        Me.pnlHeader5.Text = "BLOQUE DESTINO"
        '
        'dgTabla2
        '
        Me.dgTabla2.CaptionVisible = False
        Me.dgTabla2.DataMember = ""
        Me.dgTabla2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTabla2.Location = New System.Drawing.Point(11, 60)
        Me.dgTabla2.Name = "dgTabla2"
        Me.dgTabla2.ReadOnly = True
        Me.dgTabla2.Size = New System.Drawing.Size(711, 213)
        Me.dgTabla2.TabIndex = 1
        '
        'txtCod4
        '
        Me.txtCod4.Location = New System.Drawing.Point(195, 282)
        Me.txtCod4.MaxLength = 30
        Me.txtCod4.Name = "txtCod4"
        Me.txtCod4.ReadOnly = True
        Me.txtCod4.Size = New System.Drawing.Size(411, 21)
        Me.txtCod4.TabIndex = 2
        '
        'lblOpcional2
        '
        Me.lblOpcional2.AutoSize = True
        Me.lblOpcional2.Location = New System.Drawing.Point(97, 285)
        Me.lblOpcional2.Name = "lblOpcional2"
        Me.lblOpcional2.Size = New System.Drawing.Size(89, 15)
        Me.lblOpcional2.TabIndex = 9
        Me.lblOpcional2.Text = "Descripcion(*)"
        '
        'txtCod5
        '
        Me.txtCod5.Location = New System.Drawing.Point(195, 309)
        Me.txtCod5.MaxLength = 30
        Me.txtCod5.Name = "txtCod5"
        Me.txtCod5.ReadOnly = True
        Me.txtCod5.Size = New System.Drawing.Size(411, 21)
        Me.txtCod5.TabIndex = 3
        '
        'lblNombre2
        '
        Me.lblNombre2.AutoSize = True
        Me.lblNombre2.Location = New System.Drawing.Point(68, 312)
        Me.lblNombre2.Name = "lblNombre2"
        Me.lblNombre2.Size = New System.Drawing.Size(119, 15)
        Me.lblNombre2.TabIndex = 7
        Me.lblNombre2.Text = "Nombre Corto(*)"
        '
        'lblNombre3
        '
        Me.lblNombre3.AutoSize = True
        Me.lblNombre3.Location = New System.Drawing.Point(137, 31)
        Me.lblNombre3.Name = "lblNombre3"
        Me.lblNombre3.Size = New System.Drawing.Size(39, 15)
        Me.lblNombre3.TabIndex = 6
        Me.lblNombre3.Text = "Codigo"
        '
        'txtCod3
        '
        Me.txtCod3.Location = New System.Drawing.Point(195, 30)
        Me.txtCod3.MaxLength = 50
        Me.txtCod3.Name = "txtCod3"
        Me.txtCod3.ReadOnly = True
        Me.txtCod3.Size = New System.Drawing.Size(411, 21)
        Me.txtCod3.TabIndex = 0
        '
        'pnlPie2
        '
        Me.pnlPie2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPie2.Controls.Add(Me.btnCancelar2)
        Me.pnlPie2.Controls.Add(Me.lblHelp2)
        Me.pnlPie2.Controls.Add(Me.btnActualizar2)
        Me.pnlPie2.Controls.Add(Me.btnIniciar2)
        Me.pnlPie2.Controls.Add(Me.btnBorrar2)
        Me.pnlPie2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlPie2.Location = New System.Drawing.Point(14, 450)
        Me.pnlPie2.Name = "pnlPie2"
        Me.pnlPie2.Size = New System.Drawing.Size(752, 56)
        Me.pnlPie2.TabIndex = 7
        Me.pnlPie2.TabStop = False
        '
        'lblHelp2
        '
        Me.lblHelp2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp2.Location = New System.Drawing.Point(6, 20)
        Me.lblHelp2.Name = "lblHelp2"
        Me.lblHelp2.Size = New System.Drawing.Size(337, 30)
        Me.lblHelp2.TabIndex = 4
        Me.lblHelp2.Text = "* = Campos Obligatorios"
        '
        'btnActualizar2
        '
        Me.btnActualizar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActualizar2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar2.Image = CType(resources.GetObject("btnActualizar2.Image"), System.Drawing.Image)
        Me.btnActualizar2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar2.Location = New System.Drawing.Point(528, 16)
        Me.btnActualizar2.Name = "btnActualizar2"
        Me.btnActualizar2.Size = New System.Drawing.Size(104, 32)
        Me.btnActualizar2.TabIndex = 1
        Me.btnActualizar2.Text = "&Ejecutar"
        '
        'btnIniciar2
        '
        Me.btnIniciar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIniciar2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIniciar2.Image = CType(resources.GetObject("btnIniciar2.Image"), System.Drawing.Image)
        Me.btnIniciar2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIniciar2.Location = New System.Drawing.Point(416, 16)
        Me.btnIniciar2.Name = "btnIniciar2"
        Me.btnIniciar2.Size = New System.Drawing.Size(104, 32)
        Me.btnIniciar2.TabIndex = 0
        Me.btnIniciar2.Text = "&Siguiente"
        '
        'btnBorrar2
        '
        Me.btnBorrar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBorrar2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar2.Image = CType(resources.GetObject("btnBorrar2.Image"), System.Drawing.Image)
        Me.btnBorrar2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorrar2.Location = New System.Drawing.Point(640, 16)
        Me.btnBorrar2.Name = "btnBorrar2"
        Me.btnBorrar2.Size = New System.Drawing.Size(104, 32)
        Me.btnBorrar2.TabIndex = 2
        Me.btnBorrar2.Text = "Cance&lar"
        '
        'btnCancelar2
        '
        Me.btnCancelar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar2.Image = CType(resources.GetObject("btnCancelar2.Image"), System.Drawing.Image)
        Me.btnCancelar2.Location = New System.Drawing.Point(349, 8)
        Me.btnCancelar2.Name = "btnCancelar2"
        Me.btnCancelar2.Size = New System.Drawing.Size(55, 48)
        Me.btnCancelar2.TabIndex = 15
        '
        'BookTemplateForm2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.pnlTopHeader2)
        Me.Controls.Add(Me.pnlHeader2)
        Me.Controls.Add(Me.pnlTopHeader)
        Me.KeyPreview = True
        Me.Name = "BookTemplateForm2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferencia de la informacion disciplina"
        Me.pnlTopHeader.ResumeLayout(False)
        Me.pnlHeader2.ResumeLayout(False)
        Me.pnlHeader1.ResumeLayout(False)
        Me.pnlBuscador1.ResumeLayout(False)
        Me.pnlHeader4.ResumeLayout(False)
        Me.pnlHeader4.PerformLayout()
        CType(Me.dgTabla1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPie.ResumeLayout(False)
        Me.pnlTopHeader2.ResumeLayout(False)
        Me.pnlHeader3.ResumeLayout(False)
        Me.pnlBuscador2.ResumeLayout(False)
        Me.pnlHeader5.ResumeLayout(False)
        Me.pnlHeader5.PerformLayout()
        CType(Me.dgTabla2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPie2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
