Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmFormula
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MaxLenght As System.Windows.Forms.Label
    Friend WithEvents Grilla As System.Windows.Forms.DataGrid
    Friend WithEvents Boton_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Boton_Cancelar As System.Windows.Forms.Button
    Public WithEvents txtformula As System.Windows.Forms.TextBox
    Friend WithEvents Lbltitulo As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmFormula))
        Me.MaxLenght = New System.Windows.Forms.Label
        Me.txtformula = New System.Windows.Forms.TextBox
        Me.Grilla = New System.Windows.Forms.DataGrid
        Me.Boton_Aceptar = New System.Windows.Forms.Button
        Me.Boton_Cancelar = New System.Windows.Forms.Button
        Me.Lbltitulo = New System.Windows.Forms.Label
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaxLenght
        '
        Me.MaxLenght.Location = New System.Drawing.Point(8, 176)
        Me.MaxLenght.Name = "MaxLenght"
        Me.MaxLenght.Size = New System.Drawing.Size(72, 16)
        Me.MaxLenght.TabIndex = 0
        Me.MaxLenght.Text = "Fórmula"
        Me.MaxLenght.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtformula
        '
        Me.txtformula.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtformula.Location = New System.Drawing.Point(88, 176)
        Me.txtformula.MaxLength = 100
        Me.txtformula.Name = "txtformula"
        Me.txtformula.Size = New System.Drawing.Size(200, 20)
        Me.txtformula.TabIndex = 0
        Me.txtformula.Text = String.Empty
        '
        'Grilla
        '
        Me.Grilla.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.Grilla.BackColor = System.Drawing.Color.GhostWhite
        Me.Grilla.BackgroundColor = System.Drawing.Color.Lavender
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grilla.CaptionBackColor = System.Drawing.Color.RoyalBlue
        Me.Grilla.CaptionForeColor = System.Drawing.Color.White
        Me.Grilla.CaptionVisible = False
        Me.Grilla.DataMember = ""
        Me.Grilla.FlatMode = True
        Me.Grilla.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Grilla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Grilla.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.Grilla.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.Grilla.HeaderFont = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Grilla.HeaderForeColor = System.Drawing.Color.Lavender
        Me.Grilla.LinkColor = System.Drawing.Color.Teal
        Me.Grilla.Location = New System.Drawing.Point(8, 34)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.Grilla.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionBackColor = System.Drawing.Color.Teal
        Me.Grilla.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.Grilla.Size = New System.Drawing.Size(280, 133)
        Me.Grilla.TabIndex = 3
        '
        'Boton_Aceptar
        '
        Me.Boton_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Boton_Aceptar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Boton_Aceptar.Image = CType(resources.GetObject("Boton_Aceptar.Image"), System.Drawing.Image)
        Me.Boton_Aceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Boton_Aceptar.Location = New System.Drawing.Point(56, 200)
        Me.Boton_Aceptar.Name = "Boton_Aceptar"
        Me.Boton_Aceptar.Size = New System.Drawing.Size(96, 32)
        Me.Boton_Aceptar.TabIndex = 1
        Me.Boton_Aceptar.Text = "Aceptar"
        '
        'Boton_Cancelar
        '
        Me.Boton_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Boton_Cancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Boton_Cancelar.Image = CType(resources.GetObject("Boton_Cancelar.Image"), System.Drawing.Image)
        Me.Boton_Cancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Boton_Cancelar.Location = New System.Drawing.Point(160, 200)
        Me.Boton_Cancelar.Name = "Boton_Cancelar"
        Me.Boton_Cancelar.Size = New System.Drawing.Size(96, 32)
        Me.Boton_Cancelar.TabIndex = 2
        Me.Boton_Cancelar.Text = "Cancelar"
        '
        'Lbltitulo
        '
        Me.Lbltitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbltitulo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Lbltitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltitulo.ForeColor = System.Drawing.Color.Navy
        Me.Lbltitulo.Location = New System.Drawing.Point(8, 5)
        Me.Lbltitulo.Name = "Lbltitulo"
        Me.Lbltitulo.Size = New System.Drawing.Size(280, 24)
        Me.Lbltitulo.TabIndex = 4
        Me.Lbltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmFormula
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(298, 240)
        Me.Controls.Add(Me.Lbltitulo)
        Me.Controls.Add(Me.Boton_Cancelar)
        Me.Controls.Add(Me.Boton_Aceptar)
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.txtformula)
        Me.Controls.Add(Me.MaxLenght)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FrmFormula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sello Objeción"
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
