Partial Class MaintenanceForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents sbRutinas As System.Windows.Forms.StatusBar
    Friend WithEvents sbpRegistros As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpObservaciones As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents txtNroParcial As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtNomParcial As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MaintenanceForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNroParcial = New System.Windows.Forms.TextBox
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.txtNomParcial = New System.Windows.Forms.TextBox
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnNuevo = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.sbRutinas = New System.Windows.Forms.StatusBar
        Me.sbpRegistros = New System.Windows.Forms.StatusBarPanel
        Me.sbpObservaciones = New System.Windows.Forms.StatusBarPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sbpRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpObservaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNroParcial)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion)
        Me.GroupBox1.Controls.Add(Me.txtNomParcial)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = ResourceStrings.GetString(-389346482)
        Me.GroupBox1.Size = New System.Drawing.Size(440, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtNroParcial
        '
        Me.txtNroParcial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNroParcial.Location = New System.Drawing.Point(120, 96)
        Me.txtNroParcial.Name = ResourceStrings.GetString(-389346434)
        Me.txtNroParcial.Size = New System.Drawing.Size(304, 21)
        Me.txtNroParcial.TabIndex = 7
        Me.txtNroParcial.Text = String.Empty
        '
        'txtDescripcion
        '
        Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcion.Location = New System.Drawing.Point(120, 72)
        Me.txtDescripcion.Name = ResourceStrings.GetString(-389346449)
        Me.txtDescripcion.Size = New System.Drawing.Size(48, 21)
        Me.txtDescripcion.TabIndex = 5
        Me.txtDescripcion.Text = String.Empty
        '
        'txtNomParcial
        '
        Me.txtNomParcial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomParcial.Location = New System.Drawing.Point(120, 48)
        Me.txtNomParcial.Name = ResourceStrings.GetString(-389346532)
        Me.txtNomParcial.Size = New System.Drawing.Size(304, 21)
        Me.txtNomParcial.TabIndex = 3
        Me.txtNomParcial.Text = String.Empty
        '
        'txtCodigo
        '
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(120, 24)
        Me.txtCodigo.MaxLength = 10
        Me.txtCodigo.Name = ResourceStrings.GetString(-389346550)
        Me.txtCodigo.Size = New System.Drawing.Size(96, 21)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = String.Empty
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 72)
        Me.Label2.Name = ResourceStrings.GetString(-389346500)
        Me.Label2.Size = New System.Drawing.Size(71, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = ResourceStrings.GetString(-389346513)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 96)
        Me.Label9.Name = ResourceStrings.GetString(-389346339)
        Me.Label9.Size = New System.Drawing.Size(45, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = ResourceStrings.GetString(-389346368)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 48)
        Me.Label10.Name = ResourceStrings.GetString(-389346318)
        Me.Label10.Size = New System.Drawing.Size(70, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = ResourceStrings.GetString(-389346331)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 24)
        Me.Label3.Name = ResourceStrings.GetString(-389346412)
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = ResourceStrings.GetString(-389346425)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnNuevo)
        Me.GroupBox2.Controls.Add(Me.btnCancelar)
        Me.GroupBox2.Controls.Add(Me.btnGrabar)
        Me.GroupBox2.Location = New System.Drawing.Point(176, 144)
        Me.GroupBox2.Name = ResourceStrings.GetString(-389346422)
        Me.GroupBox2.Size = New System.Drawing.Size(272, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnNuevo
        '
        Me.btnNuevo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNuevo.Enabled = False
        Me.btnNuevo.Location = New System.Drawing.Point(96, 16)
        Me.btnNuevo.Name = ResourceStrings.GetString(-389346374)
        Me.btnNuevo.Size = New System.Drawing.Size(80, 24)
        Me.btnNuevo.TabIndex = 1
        Me.btnNuevo.Text = ResourceStrings.GetString(-389346388)
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(184, 16)
        Me.btnCancelar.Name = ResourceStrings.GetString(-389346722)
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = ResourceStrings.GetString(-389346737)
        '
        'btnGrabar
        '
        Me.btnGrabar.Location = New System.Drawing.Point(8, 16)
        Me.btnGrabar.Name = ResourceStrings.GetString(-389346701)
        Me.btnGrabar.Size = New System.Drawing.Size(80, 24)
        Me.btnGrabar.TabIndex = 0
        Me.btnGrabar.Text = ResourceStrings.GetString(-389346717)
        '
        'sbRutinas
        '
        Me.sbRutinas.Location = New System.Drawing.Point(0, 198)
        Me.sbRutinas.Name = ResourceStrings.GetString(-389346795)
        Me.sbRutinas.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpRegistros, Me.sbpObservaciones})
        Me.sbRutinas.ShowPanels = True
        Me.sbRutinas.Size = New System.Drawing.Size(456, 24)
        Me.sbRutinas.SizingGrip = False
        Me.sbRutinas.TabIndex = 2
        Me.sbRutinas.Text = ResourceStrings.GetString(-389346795)
        '
        'sbpRegistros
        '
        Me.sbpRegistros.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpRegistros.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpRegistros.Text = ResourceStrings.GetString(-389346792)
        Me.sbpRegistros.Width = 136
        '
        'sbpObservaciones
        '
        Me.sbpObservaciones.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpObservaciones.Width = 320
        '
        'MaintenanceForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(456, 222)
        Me.Controls.Add(Me.sbRutinas)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(ResourceStrings.GetString(-389346782)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.GetString(-389346607)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.GetString(-389346622)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.sbpRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpObservaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
