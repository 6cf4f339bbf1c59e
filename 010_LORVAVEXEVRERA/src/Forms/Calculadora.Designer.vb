Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Calculadora
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Calculadora))
        Me.Display = New System.Windows.Forms.TextBox
        Me.btnSiete = New System.Windows.Forms.Button
        Me.btnCero = New System.Windows.Forms.Button
        Me.btnTres = New System.Windows.Forms.Button
        Me.btnDos = New System.Windows.Forms.Button
        Me.btnUno = New System.Windows.Forms.Button
        Me.btnSeis = New System.Windows.Forms.Button
        Me.btnCinco = New System.Windows.Forms.Button
        Me.btnCuatro = New System.Windows.Forms.Button
        Me.btnNueve = New System.Windows.Forms.Button
        Me.btnOcho = New System.Windows.Forms.Button
        Me.btnTodoCero = New System.Windows.Forms.Button
        Me.btnIgual = New System.Windows.Forms.Button
        Me.btnMasMenos = New System.Windows.Forms.Button
        Me.btnMenos = New System.Windows.Forms.Button
        Me.btnPor = New System.Windows.Forms.Button
        Me.btnDividido = New System.Windows.Forms.Button
        Me.btnPunto = New System.Windows.Forms.Button
        Me.btnInvertir = New System.Windows.Forms.Button
        Me.btnRaiz = New System.Windows.Forms.Button
        Me.btnBarraInv = New System.Windows.Forms.Button
        Me.btnLog = New System.Windows.Forms.Button
        Me.btnLimpiar = New System.Windows.Forms.Button
        Me.btnCE = New System.Windows.Forms.Button
        Me.btnMMas = New System.Windows.Forms.Button
        Me.btnMMenos = New System.Windows.Forms.Button
        Me.btnMC = New System.Windows.Forms.Button
        Me.btnMR = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Display
        '
        Me.Display.BackColor = System.Drawing.Color.White
        Me.Display.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Display.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Display.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Display.Location = New System.Drawing.Point(8, 16)
        Me.Display.MaxLength = 25
        Me.Display.Name = "Display"
        Me.Display.Size = New System.Drawing.Size(232, 22)
        Me.Display.TabIndex = 0
        Me.Display.Text = ""
        Me.Display.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSiete
        '
        Me.btnSiete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSiete.ForeColor = System.Drawing.Color.Navy
        Me.btnSiete.Location = New System.Drawing.Point(48, 96)
        Me.btnSiete.Name = "btnSiete"
        Me.btnSiete.Size = New System.Drawing.Size(32, 32)
        Me.btnSiete.TabIndex = 1
        Me.btnSiete.Text = "7"
        '
        'btnCero
        '
        Me.btnCero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCero.ForeColor = System.Drawing.Color.Navy
        Me.btnCero.Location = New System.Drawing.Point(48, 216)
        Me.btnCero.Name = "btnCero"
        Me.btnCero.Size = New System.Drawing.Size(32, 32)
        Me.btnCero.TabIndex = 2
        Me.btnCero.Text = "0"
        '
        'btnTres
        '
        Me.btnTres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTres.ForeColor = System.Drawing.Color.Navy
        Me.btnTres.Location = New System.Drawing.Point(128, 176)
        Me.btnTres.Name = "btnTres"
        Me.btnTres.Size = New System.Drawing.Size(32, 32)
        Me.btnTres.TabIndex = 3
        Me.btnTres.Text = "3"
        '
        'btnDos
        '
        Me.btnDos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDos.ForeColor = System.Drawing.Color.Navy
        Me.btnDos.Location = New System.Drawing.Point(88, 176)
        Me.btnDos.Name = "btnDos"
        Me.btnDos.Size = New System.Drawing.Size(32, 32)
        Me.btnDos.TabIndex = 4
        Me.btnDos.Text = "2"
        '
        'btnUno
        '
        Me.btnUno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUno.ForeColor = System.Drawing.Color.Navy
        Me.btnUno.Location = New System.Drawing.Point(48, 176)
        Me.btnUno.Name = "btnUno"
        Me.btnUno.Size = New System.Drawing.Size(32, 32)
        Me.btnUno.TabIndex = 5
        Me.btnUno.Text = "1"
        '
        'btnSeis
        '
        Me.btnSeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeis.ForeColor = System.Drawing.Color.Navy
        Me.btnSeis.Location = New System.Drawing.Point(128, 136)
        Me.btnSeis.Name = "btnSeis"
        Me.btnSeis.Size = New System.Drawing.Size(32, 32)
        Me.btnSeis.TabIndex = 6
        Me.btnSeis.Text = "6"
        '
        'btnCinco
        '
        Me.btnCinco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCinco.ForeColor = System.Drawing.Color.Navy
        Me.btnCinco.Location = New System.Drawing.Point(88, 136)
        Me.btnCinco.Name = "btnCinco"
        Me.btnCinco.Size = New System.Drawing.Size(32, 32)
        Me.btnCinco.TabIndex = 7
        Me.btnCinco.Text = "5"
        '
        'btnCuatro
        '
        Me.btnCuatro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCuatro.ForeColor = System.Drawing.Color.Navy
        Me.btnCuatro.Location = New System.Drawing.Point(48, 136)
        Me.btnCuatro.Name = "btnCuatro"
        Me.btnCuatro.Size = New System.Drawing.Size(32, 32)
        Me.btnCuatro.TabIndex = 8
        Me.btnCuatro.Text = "4"
        '
        'btnNueve
        '
        Me.btnNueve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNueve.ForeColor = System.Drawing.Color.Navy
        Me.btnNueve.Location = New System.Drawing.Point(128, 96)
        Me.btnNueve.Name = "btnNueve"
        Me.btnNueve.Size = New System.Drawing.Size(32, 32)
        Me.btnNueve.TabIndex = 9
        Me.btnNueve.Text = "9"
        '
        'btnOcho
        '
        Me.btnOcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOcho.ForeColor = System.Drawing.Color.Navy
        Me.btnOcho.Location = New System.Drawing.Point(88, 96)
        Me.btnOcho.Name = "btnOcho"
        Me.btnOcho.Size = New System.Drawing.Size(32, 32)
        Me.btnOcho.TabIndex = 10
        Me.btnOcho.Text = "8"
        '
        'btnTodoCero
        '
        Me.btnTodoCero.BackColor = System.Drawing.SystemColors.Control
        Me.btnTodoCero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTodoCero.ForeColor = System.Drawing.Color.DarkRed
        Me.btnTodoCero.Location = New System.Drawing.Point(168, 56)
        Me.btnTodoCero.Name = "btnTodoCero"
        Me.btnTodoCero.Size = New System.Drawing.Size(72, 32)
        Me.btnTodoCero.TabIndex = 11
        Me.btnTodoCero.Text = "C"
        '
        'btnIgual
        '
        Me.btnIgual.BackColor = System.Drawing.SystemColors.Control
        Me.btnIgual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgual.ForeColor = System.Drawing.Color.DarkRed
        Me.btnIgual.Location = New System.Drawing.Point(208, 216)
        Me.btnIgual.Name = "btnIgual"
        Me.btnIgual.Size = New System.Drawing.Size(32, 32)
        Me.btnIgual.TabIndex = 12
        Me.btnIgual.Text = "="
        '
        'btnMasMenos
        '
        Me.btnMasMenos.BackColor = System.Drawing.SystemColors.Control
        Me.btnMasMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMasMenos.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMasMenos.Location = New System.Drawing.Point(168, 216)
        Me.btnMasMenos.Name = "btnMasMenos"
        Me.btnMasMenos.Size = New System.Drawing.Size(32, 32)
        Me.btnMasMenos.TabIndex = 13
        Me.btnMasMenos.Text = "+"
        '
        'btnMenos
        '
        Me.btnMenos.BackColor = System.Drawing.SystemColors.Control
        Me.btnMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenos.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMenos.Location = New System.Drawing.Point(168, 176)
        Me.btnMenos.Name = "btnMenos"
        Me.btnMenos.Size = New System.Drawing.Size(32, 32)
        Me.btnMenos.TabIndex = 14
        Me.btnMenos.Text = "-"
        '
        'btnPor
        '
        Me.btnPor.BackColor = System.Drawing.SystemColors.Control
        Me.btnPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPor.ForeColor = System.Drawing.Color.DarkRed
        Me.btnPor.Location = New System.Drawing.Point(168, 136)
        Me.btnPor.Name = "btnPor"
        Me.btnPor.Size = New System.Drawing.Size(32, 32)
        Me.btnPor.TabIndex = 15
        Me.btnPor.Text = "*"
        '
        'btnDividido
        '
        Me.btnDividido.BackColor = System.Drawing.SystemColors.Control
        Me.btnDividido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDividido.ForeColor = System.Drawing.Color.DarkRed
        Me.btnDividido.Location = New System.Drawing.Point(168, 96)
        Me.btnDividido.Name = "btnDividido"
        Me.btnDividido.Size = New System.Drawing.Size(32, 32)
        Me.btnDividido.TabIndex = 16
        Me.btnDividido.Text = "/"
        '
        'btnPunto
        '
        Me.btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.ForeColor = System.Drawing.Color.Navy
        Me.btnPunto.Location = New System.Drawing.Point(128, 216)
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.Size = New System.Drawing.Size(32, 32)
        Me.btnPunto.TabIndex = 17
        Me.btnPunto.Text = "."
        '
        'btnInvertir
        '
        Me.btnInvertir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvertir.ForeColor = System.Drawing.Color.Navy
        Me.btnInvertir.Location = New System.Drawing.Point(88, 216)
        Me.btnInvertir.Name = "btnInvertir"
        Me.btnInvertir.Size = New System.Drawing.Size(32, 32)
        Me.btnInvertir.TabIndex = 18
        Me.btnInvertir.Text = "+/-"
        '
        'btnRaiz
        '
        Me.btnRaiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRaiz.ForeColor = System.Drawing.Color.Navy
        Me.btnRaiz.Location = New System.Drawing.Point(208, 96)
        Me.btnRaiz.Name = "btnRaiz"
        Me.btnRaiz.Size = New System.Drawing.Size(32, 32)
        Me.btnRaiz.TabIndex = 19
        Me.btnRaiz.Text = "sqrt"
        '
        'btnBarraInv
        '
        Me.btnBarraInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarraInv.ForeColor = System.Drawing.Color.Navy
        Me.btnBarraInv.Location = New System.Drawing.Point(208, 176)
        Me.btnBarraInv.Name = "btnBarraInv"
        Me.btnBarraInv.Size = New System.Drawing.Size(32, 32)
        Me.btnBarraInv.TabIndex = 20
        Me.btnBarraInv.Text = "1/x"
        '
        'btnLog
        '
        Me.btnLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLog.ForeColor = System.Drawing.Color.Navy
        Me.btnLog.Location = New System.Drawing.Point(208, 136)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(32, 32)
        Me.btnLog.TabIndex = 21
        Me.btnLog.Text = "log"
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.SystemColors.Control
        Me.btnLimpiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiar.ForeColor = System.Drawing.Color.DarkRed
        Me.btnLimpiar.Location = New System.Drawing.Point(8, 56)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(88, 32)
        Me.btnLimpiar.TabIndex = 22
        Me.btnLimpiar.Text = "Retroceso"
        '
        'btnCE
        '
        Me.btnCE.BackColor = System.Drawing.SystemColors.Control
        Me.btnCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCE.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCE.Location = New System.Drawing.Point(96, 56)
        Me.btnCE.Name = "btnCE"
        Me.btnCE.Size = New System.Drawing.Size(72, 32)
        Me.btnCE.TabIndex = 23
        Me.btnCE.Text = "CE"
        '
        'btnMMas
        '
        Me.btnMMas.BackColor = System.Drawing.SystemColors.Control
        Me.btnMMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMMas.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMMas.Location = New System.Drawing.Point(8, 96)
        Me.btnMMas.Name = "btnMMas"
        Me.btnMMas.Size = New System.Drawing.Size(32, 32)
        Me.btnMMas.TabIndex = 27
        Me.btnMMas.Text = "M+"
        '
        'btnMMenos
        '
        Me.btnMMenos.BackColor = System.Drawing.SystemColors.Control
        Me.btnMMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMMenos.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMMenos.Location = New System.Drawing.Point(8, 136)
        Me.btnMMenos.Name = "btnMMenos"
        Me.btnMMenos.Size = New System.Drawing.Size(32, 32)
        Me.btnMMenos.TabIndex = 26
        Me.btnMMenos.Text = "M-"
        '
        'btnMC
        '
        Me.btnMC.BackColor = System.Drawing.SystemColors.Control
        Me.btnMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMC.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMC.Location = New System.Drawing.Point(8, 176)
        Me.btnMC.Name = "btnMC"
        Me.btnMC.Size = New System.Drawing.Size(32, 32)
        Me.btnMC.TabIndex = 25
        Me.btnMC.Text = "MC"
        '
        'btnMR
        '
        Me.btnMR.BackColor = System.Drawing.SystemColors.Control
        Me.btnMR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMR.ForeColor = System.Drawing.Color.DarkRed
        Me.btnMR.Location = New System.Drawing.Point(8, 216)
        Me.btnMR.Name = "btnMR"
        Me.btnMR.Size = New System.Drawing.Size(32, 32)
        Me.btnMR.TabIndex = 24
        Me.btnMR.Text = "MR"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(32, 288)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 24)
        Me.btnAceptar.TabIndex = 28
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(128, 288)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 24)
        Me.btnCancelar.TabIndex = 29
        Me.btnCancelar.Text = "Cancelar"
        '
        'Calculadora
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(248, 254)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnMMas)
        Me.Controls.Add(Me.btnMMenos)
        Me.Controls.Add(Me.btnMC)
        Me.Controls.Add(Me.btnMR)
        Me.Controls.Add(Me.btnCE)
        Me.Controls.Add(Me.btnLimpiar)
        Me.Controls.Add(Me.btnLog)
        Me.Controls.Add(Me.btnBarraInv)
        Me.Controls.Add(Me.btnRaiz)
        Me.Controls.Add(Me.btnInvertir)
        Me.Controls.Add(Me.btnPunto)
        Me.Controls.Add(Me.btnDividido)
        Me.Controls.Add(Me.btnPor)
        Me.Controls.Add(Me.btnMenos)
        Me.Controls.Add(Me.btnMasMenos)
        Me.Controls.Add(Me.btnIgual)
        Me.Controls.Add(Me.btnTodoCero)
        Me.Controls.Add(Me.btnOcho)
        Me.Controls.Add(Me.btnNueve)
        Me.Controls.Add(Me.btnCuatro)
        Me.Controls.Add(Me.btnCinco)
        Me.Controls.Add(Me.btnSeis)
        Me.Controls.Add(Me.btnUno)
        Me.Controls.Add(Me.btnDos)
        Me.Controls.Add(Me.btnTres)
        Me.Controls.Add(Me.btnCero)
        Me.Controls.Add(Me.btnSiete)
        Me.Controls.Add(Me.Display)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calculadora"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculadora"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSeis As System.Windows.Forms.Button
    Friend WithEvents btnCinco As System.Windows.Forms.Button
    Friend WithEvents btnCuatro As System.Windows.Forms.Button
    Friend WithEvents Display As System.Windows.Forms.TextBox
    Friend WithEvents btnCero As System.Windows.Forms.Button
    Friend WithEvents btnTodoCero As System.Windows.Forms.Button
    Friend WithEvents btnIgual As System.Windows.Forms.Button
    Friend WithEvents btnPunto As System.Windows.Forms.Button
    Friend WithEvents btnInvertir As System.Windows.Forms.Button
    Friend WithEvents btnRaiz As System.Windows.Forms.Button
    Friend WithEvents btnBarraInv As System.Windows.Forms.Button
    Friend WithEvents btnLog As System.Windows.Forms.Button
    Friend WithEvents btnCE As System.Windows.Forms.Button
    Friend WithEvents btnMMas As System.Windows.Forms.Button
    Friend WithEvents btnMMenos As System.Windows.Forms.Button
    Friend WithEvents btnMC As System.Windows.Forms.Button
    Friend WithEvents btnMR As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSiete As System.Windows.Forms.Button
    Friend WithEvents btnTres As System.Windows.Forms.Button
    Friend WithEvents btnDos As System.Windows.Forms.Button
    Friend WithEvents btnUno As System.Windows.Forms.Button
    Friend WithEvents btnNueve As System.Windows.Forms.Button
    Friend WithEvents btnOcho As System.Windows.Forms.Button
    Friend WithEvents btnMasMenos As System.Windows.Forms.Button
    Friend WithEvents btnMenos As System.Windows.Forms.Button
    Friend WithEvents btnPor As System.Windows.Forms.Button
    Friend WithEvents btnDividido As System.Windows.Forms.Button
End Class
End Namespace
