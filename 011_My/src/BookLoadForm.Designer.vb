Partial Class BookLoadForm
    Inherits System.Windows.Forms.Form

    'Limpiar los recursos que se estén utilizando.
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

    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents LoadProgress As System.Windows.Forms.ProgressBar
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BookLoadForm))
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.LoadProgress = New System.Windows.Forms.ProgressBar
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ContentPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContentPanel.Controls.Add(Me.LoadProgress)
        Me.ContentPanel.Controls.Add(Me.LogoBox)
        Me.ContentPanel.Controls.Add(Me.MessageLabel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "Panel1"
        Me.ContentPanel.Size = New System.Drawing.Size(488, 112)
        Me.ContentPanel.TabIndex = 3
        '
        'LoadProgress
        '
        Me.LoadProgress.Location = New System.Drawing.Point(56, 80)
        Me.LoadProgress.Name = "ProgressBar1"
        Me.LoadProgress.Size = New System.Drawing.Size(368, 16)
        Me.LoadProgress.TabIndex = 2
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(408, 8)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(56, 56)
        Me.LogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoBox.TabIndex = 1
        Me.LogoBox.TabStop = False
        '
        'MessageLabel
        '
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(8, 56)
        Me.MessageLabel.Name = "Label1"
        Me.MessageLabel.Size = New System.Drawing.Size(408, 24)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "Descarga de Información..."
        '
        'BookLoadForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 112)
        Me.ControlBox = False
        Me.Controls.Add(Me.ContentPanel)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Annotations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Espere Descarga de Datos..."
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
