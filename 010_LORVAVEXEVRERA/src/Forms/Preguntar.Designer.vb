Namespace Forms
Partial Class Preguntar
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

    Friend WithEvents gbx_BOTONERA As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_no_tema As System.Windows.Forms.Label
    Friend WithEvents lbl_tipo_conf As System.Windows.Forms.Label
    Friend WithEvents lbl_tema As System.Windows.Forms.Label
    Friend WithEvents lbl_comentario As System.Windows.Forms.Label
    Friend WithEvents lbl_respuesta As System.Windows.Forms.Label
    Friend WithEvents lbl_tema2 As System.Windows.Forms.Label
    Friend WithEvents lbl_envia As System.Windows.Forms.Label
    Friend WithEvents lbl_no_tema2 As System.Windows.Forms.Label
    Friend WithEvents lbl_fecha_envio As System.Windows.Forms.Label
    Friend WithEvents lbl_hora_envio As System.Windows.Forms.Label
    Friend WithEvents txt_no_tema As System.Windows.Forms.TextBox
    Friend WithEvents txt_folio As System.Windows.Forms.TextBox
    Friend WithEvents rbtn100Si As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn100No As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn70_100 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn70 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_GUARDAR As System.Windows.Forms.Button
    Friend WithEvents btn_SALIR As System.Windows.Forms.Button
    Friend WithEvents txt_envia_iniciales As System.Windows.Forms.TextBox
    Friend WithEvents txt_no_tema2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_fecha_envio As System.Windows.Forms.TextBox
    Friend WithEvents txt_hora_envio As System.Windows.Forms.TextBox
    Friend WithEvents txt_tema_conf As System.Windows.Forms.TextBox
    Friend WithEvents txt_comentario As System.Windows.Forms.TextBox
    Friend WithEvents lbl_tema_conf As System.Windows.Forms.Label
    Friend WithEvents lbl_envia_nombre As System.Windows.Forms.Label
    Friend WithEvents lbl_tema_conf2 As System.Windows.Forms.Label
    Friend WithEvents gbx_EDICION As System.Windows.Forms.GroupBox
    Friend WithEvents gbx_CAPTURA As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_folio As System.Windows.Forms.Label
    Friend WithEvents txt_respuesta As System.Windows.Forms.TextBox
    Friend WithEvents txt_tema_conf2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_mensaje As System.Windows.Forms.Label
    Friend WithEvents btn_CANCELAR As System.Windows.Forms.Button
    Friend WithEvents lbl_cerrar As System.Windows.Forms.Label
    Friend WithEvents prilaza_cerrar As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_responde As System.Windows.Forms.Label
    Friend WithEvents lbl_responde_nombre As System.Windows.Forms.Label
    Friend WithEvents btn_insertar As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbx_BOTONERA = New System.Windows.Forms.GroupBox()
        Me.btn_SALIR = New System.Windows.Forms.Button()
        Me.btn_CANCELAR = New System.Windows.Forms.Button()
        Me.btn_GUARDAR = New System.Windows.Forms.Button()
        Me.gbx_EDICION = New System.Windows.Forms.GroupBox()
        Me.prilaza_cerrar = New System.Windows.Forms.CheckBox()
        Me.lbl_cerrar = New System.Windows.Forms.Label()
        Me.lbl_tema_conf2 = New System.Windows.Forms.Label()
        Me.lbl_envia_nombre = New System.Windows.Forms.Label()
        Me.txt_respuesta = New System.Windows.Forms.TextBox()
        Me.txt_tema_conf2 = New System.Windows.Forms.TextBox()
        Me.txt_no_tema2 = New System.Windows.Forms.TextBox()
        Me.txt_envia_iniciales = New System.Windows.Forms.TextBox()
        Me.lbl_respuesta = New System.Windows.Forms.Label()
        Me.lbl_tema2 = New System.Windows.Forms.Label()
        Me.lbl_envia = New System.Windows.Forms.Label()
        Me.lbl_no_tema2 = New System.Windows.Forms.Label()
        Me.txt_hora_envio = New System.Windows.Forms.TextBox()
        Me.txt_fecha_envio = New System.Windows.Forms.TextBox()
        Me.lbl_hora_envio = New System.Windows.Forms.Label()
        Me.lbl_fecha_envio = New System.Windows.Forms.Label()
        Me.gbx_CAPTURA = New System.Windows.Forms.GroupBox()
        Me.rbtn70 = New System.Windows.Forms.RadioButton()
        Me.rbtn70_100 = New System.Windows.Forms.RadioButton()
        Me.rbtn100No = New System.Windows.Forms.RadioButton()
        Me.rbtn100Si = New System.Windows.Forms.RadioButton()
        Me.lbl_tema_conf = New System.Windows.Forms.Label()
        Me.txt_comentario = New System.Windows.Forms.TextBox()
        Me.txt_tema_conf = New System.Windows.Forms.TextBox()
        Me.txt_no_tema = New System.Windows.Forms.TextBox()
        Me.lbl_comentario = New System.Windows.Forms.Label()
        Me.lbl_tema = New System.Windows.Forms.Label()
        Me.lbl_tipo_conf = New System.Windows.Forms.Label()
        Me.lbl_no_tema = New System.Windows.Forms.Label()
        Me.lbl_folio = New System.Windows.Forms.Label()
        Me.txt_folio = New System.Windows.Forms.TextBox()
        Me.lbl_mensaje = New System.Windows.Forms.Label()
        Me.lbl_responde = New System.Windows.Forms.Label()
        Me.lbl_responde_nombre = New System.Windows.Forms.Label()
        Me.btn_insertar = New System.Windows.Forms.Button()
        Me.gbx_BOTONERA.SuspendLayout()
        Me.gbx_EDICION.SuspendLayout()
        Me.gbx_CAPTURA.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbx_BOTONERA
        '
        Me.gbx_BOTONERA.Controls.Add(Me.btn_SALIR)
        Me.gbx_BOTONERA.Controls.Add(Me.btn_CANCELAR)
        Me.gbx_BOTONERA.Controls.Add(Me.btn_GUARDAR)
        Me.gbx_BOTONERA.Location = New System.Drawing.Point(379, 509)
        Me.gbx_BOTONERA.Name = "gbx_BOTONERA"
        Me.gbx_BOTONERA.Size = New System.Drawing.Size(248, 44)
        Me.gbx_BOTONERA.TabIndex = 2
        Me.gbx_BOTONERA.TabStop = False
        '
        'btn_SALIR
        '
        Me.btn_SALIR.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_SALIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SALIR.Location = New System.Drawing.Point(165, 12)
        Me.btn_SALIR.Name = "btn_SALIR"
        Me.btn_SALIR.Size = New System.Drawing.Size(80, 24)
        Me.btn_SALIR.TabIndex = 2
        Me.btn_SALIR.Text = "Salir"
        '
        'btn_CANCELAR
        '
        Me.btn_CANCELAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CANCELAR.Location = New System.Drawing.Point(85, 12)
        Me.btn_CANCELAR.Name = "btn_CANCELAR"
        Me.btn_CANCELAR.Size = New System.Drawing.Size(80, 24)
        Me.btn_CANCELAR.TabIndex = 1
        Me.btn_CANCELAR.Text = "Cancelar"
        '
        'btn_GUARDAR
        '
        Me.btn_GUARDAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_GUARDAR.Location = New System.Drawing.Point(5, 12)
        Me.btn_GUARDAR.Name = "btn_GUARDAR"
        Me.btn_GUARDAR.Size = New System.Drawing.Size(80, 24)
        Me.btn_GUARDAR.TabIndex = 0
        Me.btn_GUARDAR.Text = "Guardar"
        '
        'gbx_EDICION
        '
        Me.gbx_EDICION.Controls.Add(Me.prilaza_cerrar)
        Me.gbx_EDICION.Controls.Add(Me.lbl_cerrar)
        Me.gbx_EDICION.Controls.Add(Me.lbl_tema_conf2)
        Me.gbx_EDICION.Controls.Add(Me.lbl_envia_nombre)
        Me.gbx_EDICION.Controls.Add(Me.txt_respuesta)
        Me.gbx_EDICION.Controls.Add(Me.txt_tema_conf2)
        Me.gbx_EDICION.Controls.Add(Me.txt_no_tema2)
        Me.gbx_EDICION.Controls.Add(Me.txt_envia_iniciales)
        Me.gbx_EDICION.Controls.Add(Me.lbl_respuesta)
        Me.gbx_EDICION.Controls.Add(Me.lbl_tema2)
        Me.gbx_EDICION.Controls.Add(Me.lbl_envia)
        Me.gbx_EDICION.Controls.Add(Me.lbl_no_tema2)
        Me.gbx_EDICION.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbx_EDICION.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbx_EDICION.Location = New System.Drawing.Point(3, 270)
        Me.gbx_EDICION.Name = "gbx_EDICION"
        Me.gbx_EDICION.Size = New System.Drawing.Size(624, 240)
        Me.gbx_EDICION.TabIndex = 0
        Me.gbx_EDICION.TabStop = False
        Me.gbx_EDICION.Text = "Edicion"
        '
        'prilaza_cerrar
        '
        Me.prilaza_cerrar.Location = New System.Drawing.Point(117, 206)
        Me.prilaza_cerrar.Name = "prilaza_cerrar"
        Me.prilaza_cerrar.TabIndex = 21
        '
        'lbl_cerrar
        '
        Me.lbl_cerrar.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_cerrar.Location = New System.Drawing.Point(16, 200)
        Me.lbl_cerrar.Name = "lbl_cerrar"
        Me.lbl_cerrar.Size = New System.Drawing.Size(92, 32)
        Me.lbl_cerrar.TabIndex = 20
        Me.lbl_cerrar.Text = "Cerrar Pregunta ?"
        '
        'lbl_tema_conf2
        '
        Me.lbl_tema_conf2.AutoSize = True
        Me.lbl_tema_conf2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_tema_conf2.Location = New System.Drawing.Point(208, 56)
        Me.lbl_tema_conf2.Name = "lbl_tema_conf2"
        Me.lbl_tema_conf2.Size = New System.Drawing.Size(11, 17)
        Me.lbl_tema_conf2.TabIndex = 19
        Me.lbl_tema_conf2.Text = "-"
        '
        'lbl_envia_nombre
        '
        Me.lbl_envia_nombre.AutoSize = True
        Me.lbl_envia_nombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_envia_nombre.Location = New System.Drawing.Point(208, 26)
        Me.lbl_envia_nombre.Name = "lbl_envia_nombre"
        Me.lbl_envia_nombre.Size = New System.Drawing.Size(11, 17)
        Me.lbl_envia_nombre.TabIndex = 18
        Me.lbl_envia_nombre.Text = "-"
        '
        'txt_respuesta
        '
        Me.txt_respuesta.Location = New System.Drawing.Point(117, 111)
        Me.txt_respuesta.MaxLength = 1000
        Me.txt_respuesta.Multiline = True
        Me.txt_respuesta.Name = "txt_respuesta"
        Me.txt_respuesta.Size = New System.Drawing.Size(484, 89)
        Me.txt_respuesta.TabIndex = 2
        Me.txt_respuesta.Text = ""
        '
        'txt_tema_conf2
        '
        Me.txt_tema_conf2.Location = New System.Drawing.Point(117, 81)
        Me.txt_tema_conf2.Name = "txt_tema_conf2"
        Me.txt_tema_conf2.Size = New System.Drawing.Size(484, 21)
        Me.txt_tema_conf2.TabIndex = 1
        Me.txt_tema_conf2.Text = ""
        '
        'txt_no_tema2
        '
        Me.txt_no_tema2.Location = New System.Drawing.Point(117, 54)
        Me.txt_no_tema2.Name = "txt_no_tema2"
        Me.txt_no_tema2.Size = New System.Drawing.Size(80, 21)
        Me.txt_no_tema2.TabIndex = 0
        Me.txt_no_tema2.Text = ""
        '
        'txt_envia_iniciales
        '
        Me.txt_envia_iniciales.Location = New System.Drawing.Point(117, 24)
        Me.txt_envia_iniciales.Name = "txt_envia_iniciales"
        Me.txt_envia_iniciales.Size = New System.Drawing.Size(80, 21)
        Me.txt_envia_iniciales.TabIndex = 12
        Me.txt_envia_iniciales.Text = ""
        '
        'lbl_respuesta
        '
        Me.lbl_respuesta.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_respuesta.Location = New System.Drawing.Point(12, 109)
        Me.lbl_respuesta.Name = "lbl_respuesta"
        Me.lbl_respuesta.Size = New System.Drawing.Size(92, 20)
        Me.lbl_respuesta.TabIndex = 7
        Me.lbl_respuesta.Text = "Comentario"
        '
        'lbl_tema2
        '
        Me.lbl_tema2.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_tema2.Location = New System.Drawing.Point(12, 81)
        Me.lbl_tema2.Name = "lbl_tema2"
        Me.lbl_tema2.Size = New System.Drawing.Size(92, 20)
        Me.lbl_tema2.TabIndex = 6
        Me.lbl_tema2.Text = "Tema"
        '
        'lbl_envia
        '
        Me.lbl_envia.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_envia.Location = New System.Drawing.Point(12, 25)
        Me.lbl_envia.Name = "lbl_envia"
        Me.lbl_envia.Size = New System.Drawing.Size(91, 20)
        Me.lbl_envia.TabIndex = 5
        Me.lbl_envia.Text = "Folio"
        '
        'lbl_no_tema2
        '
        Me.lbl_no_tema2.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_no_tema2.Location = New System.Drawing.Point(12, 53)
        Me.lbl_no_tema2.Name = "lbl_no_tema2"
        Me.lbl_no_tema2.Size = New System.Drawing.Size(92, 20)
        Me.lbl_no_tema2.TabIndex = 4
        Me.lbl_no_tema2.Text = "Pregunta #"
        '
        'txt_hora_envio
        '
        Me.txt_hora_envio.Location = New System.Drawing.Point(543, 207)
        Me.txt_hora_envio.Name = "txt_hora_envio"
        Me.txt_hora_envio.Size = New System.Drawing.Size(56, 21)
        Me.txt_hora_envio.TabIndex = 15
        Me.txt_hora_envio.Text = ""
        '
        'txt_fecha_envio
        '
        Me.txt_fecha_envio.Location = New System.Drawing.Point(407, 207)
        Me.txt_fecha_envio.Name = "txt_fecha_envio"
        Me.txt_fecha_envio.Size = New System.Drawing.Size(80, 21)
        Me.txt_fecha_envio.TabIndex = 14
        Me.txt_fecha_envio.Text = ""
        '
        'lbl_hora_envio
        '
        Me.lbl_hora_envio.AutoSize = True
        Me.lbl_hora_envio.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_hora_envio.Location = New System.Drawing.Point(504, 209)
        Me.lbl_hora_envio.Name = "lbl_hora_envio"
        Me.lbl_hora_envio.Size = New System.Drawing.Size(33, 17)
        Me.lbl_hora_envio.TabIndex = 9
        Me.lbl_hora_envio.Text = "Hora"
        '
        'lbl_fecha_envio
        '
        Me.lbl_fecha_envio.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_fecha_envio.Location = New System.Drawing.Point(359, 207)
        Me.lbl_fecha_envio.Name = "lbl_fecha_envio"
        Me.lbl_fecha_envio.Size = New System.Drawing.Size(46, 20)
        Me.lbl_fecha_envio.TabIndex = 8
        Me.lbl_fecha_envio.Text = "Fecha"
        '
        'gbx_CAPTURA
        '
        Me.gbx_CAPTURA.Controls.Add(Me.rbtn70)
        Me.gbx_CAPTURA.Controls.Add(Me.rbtn70_100)
        Me.gbx_CAPTURA.Controls.Add(Me.rbtn100No)
        Me.gbx_CAPTURA.Controls.Add(Me.rbtn100Si)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_tema_conf)
        Me.gbx_CAPTURA.Controls.Add(Me.txt_comentario)
        Me.gbx_CAPTURA.Controls.Add(Me.txt_tema_conf)
        Me.gbx_CAPTURA.Controls.Add(Me.txt_no_tema)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_comentario)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_tema)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_tipo_conf)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_no_tema)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_fecha_envio)
        Me.gbx_CAPTURA.Controls.Add(Me.lbl_hora_envio)
        Me.gbx_CAPTURA.Controls.Add(Me.txt_hora_envio)
        Me.gbx_CAPTURA.Controls.Add(Me.txt_fecha_envio)
        Me.gbx_CAPTURA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbx_CAPTURA.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbx_CAPTURA.Location = New System.Drawing.Point(4, 34)
        Me.gbx_CAPTURA.Name = "gbx_CAPTURA"
        Me.gbx_CAPTURA.Size = New System.Drawing.Size(623, 232)
        Me.gbx_CAPTURA.TabIndex = 2
        Me.gbx_CAPTURA.TabStop = False
        Me.gbx_CAPTURA.Text = "Captura"
        '
        'rbtn70
        '
        Me.rbtn70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn70.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtn70.Location = New System.Drawing.Point(401, 52)
        Me.rbtn70.Name = "rbtn70"
        Me.rbtn70.Size = New System.Drawing.Size(175, 20)
        Me.rbtn70.TabIndex = 5
        Me.rbtn70.Text = "Muy Estrictamente"
        '
        'rbtn70_100
        '
        Me.rbtn70_100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn70_100.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtn70_100.Location = New System.Drawing.Point(301, 52)
        Me.rbtn70_100.Name = "rbtn70_100"
        Me.rbtn70_100.Size = New System.Drawing.Size(88, 20)
        Me.rbtn70_100.TabIndex = 4
        Me.rbtn70_100.Text = "No"
        '
        'rbtn100No
        '
        Me.rbtn100No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn100No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtn100No.Location = New System.Drawing.Point(204, 52)
        Me.rbtn100No.Name = "rbtn100No"
        Me.rbtn100No.Size = New System.Drawing.Size(92, 20)
        Me.rbtn100No.TabIndex = 2
        Me.rbtn100No.Text = "N/D"
        '
        'rbtn100Si
        '
        Me.rbtn100Si.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn100Si.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtn100Si.Location = New System.Drawing.Point(120, 52)
        Me.rbtn100Si.Name = "rbtn100Si"
        Me.rbtn100Si.Size = New System.Drawing.Size(76, 20)
        Me.rbtn100Si.TabIndex = 1
        Me.rbtn100Si.Text = "Si"
        '
        'lbl_tema_conf
        '
        Me.lbl_tema_conf.AutoSize = True
        Me.lbl_tema_conf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_tema_conf.Location = New System.Drawing.Point(208, 24)
        Me.lbl_tema_conf.Name = "lbl_tema_conf"
        Me.lbl_tema_conf.Size = New System.Drawing.Size(11, 17)
        Me.lbl_tema_conf.TabIndex = 17
        Me.lbl_tema_conf.Text = "-"
        '
        'txt_comentario
        '
        Me.txt_comentario.Location = New System.Drawing.Point(117, 107)
        Me.txt_comentario.MaxLength = 1000
        Me.txt_comentario.Multiline = True
        Me.txt_comentario.Name = "txt_comentario"
        Me.txt_comentario.Size = New System.Drawing.Size(484, 89)
        Me.txt_comentario.TabIndex = 7
        Me.txt_comentario.Text = ""
        '
        'txt_tema_conf
        '
        Me.txt_tema_conf.Location = New System.Drawing.Point(117, 79)
        Me.txt_tema_conf.Name = "txt_tema_conf"
        Me.txt_tema_conf.Size = New System.Drawing.Size(484, 21)
        Me.txt_tema_conf.TabIndex = 6
        Me.txt_tema_conf.Text = ""
        '
        'txt_no_tema
        '
        Me.txt_no_tema.Location = New System.Drawing.Point(117, 22)
        Me.txt_no_tema.Name = "txt_no_tema"
        Me.txt_no_tema.Size = New System.Drawing.Size(80, 21)
        Me.txt_no_tema.TabIndex = 0
        Me.txt_no_tema.Text = ""
        '
        'lbl_comentario
        '
        Me.lbl_comentario.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_comentario.Location = New System.Drawing.Point(12, 108)
        Me.lbl_comentario.Name = "lbl_comentario"
        Me.lbl_comentario.Size = New System.Drawing.Size(92, 20)
        Me.lbl_comentario.TabIndex = 3
        Me.lbl_comentario.Text = "Comentario"
        '
        'lbl_tema
        '
        Me.lbl_tema.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_tema.Location = New System.Drawing.Point(12, 80)
        Me.lbl_tema.Name = "lbl_tema"
        Me.lbl_tema.Size = New System.Drawing.Size(92, 20)
        Me.lbl_tema.TabIndex = 2
        Me.lbl_tema.Text = "Tema"
        '
        'lbl_tipo_conf
        '
        Me.lbl_tipo_conf.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_tipo_conf.Location = New System.Drawing.Point(12, 52)
        Me.lbl_tipo_conf.Name = "lbl_tipo_conf"
        Me.lbl_tipo_conf.Size = New System.Drawing.Size(104, 20)
        Me.lbl_tipo_conf.TabIndex = 1
        Me.lbl_tipo_conf.Text = "Pregunta #"
        '
        'lbl_no_tema
        '
        Me.lbl_no_tema.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_no_tema.Location = New System.Drawing.Point(12, 24)
        Me.lbl_no_tema.Name = "lbl_no_tema"
        Me.lbl_no_tema.Size = New System.Drawing.Size(92, 20)
        Me.lbl_no_tema.TabIndex = 0
        Me.lbl_no_tema.Text = "Pregunta #"
        '
        'lbl_folio
        '
        Me.lbl_folio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_folio.Location = New System.Drawing.Point(18, 12)
        Me.lbl_folio.Name = "lbl_folio"
        Me.lbl_folio.Size = New System.Drawing.Size(44, 20)
        Me.lbl_folio.TabIndex = 3
        Me.lbl_folio.Text = "Fecha"
        '
        'txt_folio
        '
        Me.txt_folio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_folio.Location = New System.Drawing.Point(120, 11)
        Me.txt_folio.Name = "txt_folio"
        Me.txt_folio.Size = New System.Drawing.Size(80, 21)
        Me.txt_folio.TabIndex = 11
        Me.txt_folio.Text = ""
        '
        'lbl_mensaje
        '
        Me.lbl_mensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mensaje.Location = New System.Drawing.Point(7, 520)
        Me.lbl_mensaje.Name = "lbl_mensaje"
        Me.lbl_mensaje.Size = New System.Drawing.Size(263, 23)
        Me.lbl_mensaje.TabIndex = 12
        '
        'lbl_responde
        '
        Me.lbl_responde.AutoSize = True
        Me.lbl_responde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_responde.Location = New System.Drawing.Point(244, 12)
        Me.lbl_responde.Name = "lbl_responde"
        Me.lbl_responde.Size = New System.Drawing.Size(80, 17)
        Me.lbl_responde.TabIndex = 13
        Me.lbl_responde.Text = "Respuesta:"
        '
        'lbl_responde_nombre
        '
        Me.lbl_responde_nombre.AutoSize = True
        Me.lbl_responde_nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_responde_nombre.Location = New System.Drawing.Point(328, 12)
        Me.lbl_responde_nombre.Name = "lbl_responde_nombre"
        Me.lbl_responde_nombre.Size = New System.Drawing.Size(11, 17)
        Me.lbl_responde_nombre.TabIndex = 14
        Me.lbl_responde_nombre.Text = "-"
        '
        'btn_insertar
        '
        Me.btn_insertar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_insertar.Location = New System.Drawing.Point(282, 515)
        Me.btn_insertar.Name = "btn_insertar"
        Me.btn_insertar.Size = New System.Drawing.Size(94, 36)
        Me.btn_insertar.TabIndex = 1
        Me.btn_insertar.Text = "Insertar"
        '
        'Preguntar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btn_SALIR
        Me.ClientSize = New System.Drawing.Size(630, 556)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_insertar)
        Me.Controls.Add(Me.lbl_responde_nombre)
        Me.Controls.Add(Me.lbl_responde)
        Me.Controls.Add(Me.lbl_mensaje)
        Me.Controls.Add(Me.lbl_folio)
        Me.Controls.Add(Me.gbx_EDICION)
        Me.Controls.Add(Me.gbx_BOTONERA)
        Me.Controls.Add(Me.gbx_CAPTURA)
        Me.Controls.Add(Me.txt_folio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Preguntar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preguntar"
        Me.gbx_BOTONERA.ResumeLayout(False)
        Me.gbx_EDICION.ResumeLayout(False)
        Me.gbx_CAPTURA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
