Partial Class RecordEditorForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusBar As StatusBar
    Friend WithEvents StatusBarPanel1 As StatusBarPanel
    Friend WithEvents StatusBarPanel2 As StatusBarPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CmdGrabar As Button
    Friend WithEvents CmdNuevo As Button
    Friend WithEvents CmdCancelar As Button
    Friend WithEvents CmdEliminar As Button
    Friend WithEvents txtOBSERVACIONES As TextBox
    Friend WithEvents txtNOM_CLIPRV As TextBox
    Friend WithEvents txtCOD_CLIPRV As TextBox

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RecordEditorForm))
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtOBSERVACIONES = New System.Windows.Forms.TextBox()
        Me.txtNOM_CLIPRV = New System.Windows.Forms.TextBox()
        Me.txtCOD_CLIPRV = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmdGrabar = New System.Windows.Forms.Button()
        Me.CmdNuevo = New System.Windows.Forms.Button()
        Me.CmdCancelar = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 174)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(520, 24)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "StatusBar"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Text = "Mensajes:"
        Me.StatusBarPanel1.Width = 136
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Width = 384
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOBSERVACIONES)
        Me.GroupBox1.Controls.Add(Me.txtNOM_CLIPRV)
        Me.GroupBox1.Controls.Add(Me.txtCOD_CLIPRV)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 112)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtOBSERVACIONES
        '
        Me.txtOBSERVACIONES.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOBSERVACIONES.Location = New System.Drawing.Point(112, 75)
        Me.txtOBSERVACIONES.MaxLength = 80
        Me.txtOBSERVACIONES.Name = "txtOBSERVACIONES"
        Me.txtOBSERVACIONES.Size = New System.Drawing.Size(376, 21)
        Me.txtOBSERVACIONES.TabIndex = 3
        Me.txtOBSERVACIONES.Text = ""
        '
        'txtNOM_CLIPRV
        '
        Me.txtNOM_CLIPRV.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNOM_CLIPRV.Location = New System.Drawing.Point(112, 50)
        Me.txtNOM_CLIPRV.MaxLength = 30
        Me.txtNOM_CLIPRV.Name = "txtNOM_CLIPRV"
        Me.txtNOM_CLIPRV.Size = New System.Drawing.Size(376, 21)
        Me.txtNOM_CLIPRV.TabIndex = 2
        Me.txtNOM_CLIPRV.Text = ""
        '
        'txtCOD_CLIPRV
        '
        Me.txtCOD_CLIPRV.Location = New System.Drawing.Point(112, 24)
        Me.txtCOD_CLIPRV.MaxLength = 10
        Me.txtCOD_CLIPRV.Name = "txtCOD_CLIPRV"
        Me.txtCOD_CLIPRV.Size = New System.Drawing.Size(112, 21)
        Me.txtCOD_CLIPRV.TabIndex = 1
        Me.txtCOD_CLIPRV.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Observación:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CmdGrabar)
        Me.GroupBox2.Controls.Add(Me.CmdNuevo)
        Me.GroupBox2.Controls.Add(Me.CmdCancelar)
        Me.GroupBox2.Controls.Add(Me.CmdEliminar)
        Me.GroupBox2.Location = New System.Drawing.Point(152, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 48)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'CmdGrabar
        '
        Me.CmdGrabar.Location = New System.Drawing.Point(96, 16)
        Me.CmdGrabar.Name = "CmdGrabar"
        Me.CmdGrabar.Size = New System.Drawing.Size(80, 24)
        Me.CmdGrabar.TabIndex = 6
        Me.CmdGrabar.Text = "&Grabar"
        '
        'CmdNuevo
        '
        Me.CmdNuevo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdNuevo.Location = New System.Drawing.Point(272, 16)
        Me.CmdNuevo.Name = "CmdNuevo"
        Me.CmdNuevo.Size = New System.Drawing.Size(80, 24)
        Me.CmdNuevo.TabIndex = 8
        Me.CmdNuevo.Text = "&Cancelar"
        '
        'CmdCancelar
        '
        Me.CmdCancelar.Location = New System.Drawing.Point(184, 16)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(80, 24)
        Me.CmdCancelar.TabIndex = 7
        Me.CmdCancelar.Text = "&Nuevo"
        '
        'CmdEliminar
        '
        Me.CmdEliminar.Location = New System.Drawing.Point(8, 17)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(80, 24)
        Me.CmdEliminar.TabIndex = 5
        Me.CmdEliminar.Text = "&Eliminar"
        '
        'RecordEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.CmdNuevo
        Me.ClientSize = New System.Drawing.Size(520, 198)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusBar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UPL_PV"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ultimo Precio de Venta"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
