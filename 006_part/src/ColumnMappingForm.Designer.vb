Partial Public NotInheritable Class ColumnMappingForm
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: the following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents btnAnnulla As System.Windows.Forms.Button
	Friend WithEvents btnConferma As System.Windows.Forms.Button
	Friend WithEvents dgVariazione As System.Windows.Forms.DataGrid
	Public WithEvents txtEspressione As System.Windows.Forms.TextBox
	Friend WithEvents lblFormula As System.Windows.Forms.Label
	Friend WithEvents gbFormula As System.Windows.Forms.GroupBox
	Friend WithEvents g1 As System.Windows.Forms.GroupBox

	'Dispose sovrascrive Dispose del metodo genitore per pulire l'elenco dei componenti.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#Region " Codice generato da Progettazione Windows Form "

	'Metodo necessario per il supporto della finestra di progettazione. Non modificare
	'il contenuto del metodo con l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ColumnMappingForm))
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.btnConferma = New System.Windows.Forms.Button
        Me.dgVariazione = New System.Windows.Forms.DataGrid
        Me.txtEspressione = New System.Windows.Forms.TextBox
        Me.lblFormula = New System.Windows.Forms.Label
        Me.gbFormula = New System.Windows.Forms.GroupBox
        Me.g1 = New System.Windows.Forms.GroupBox
        CType(Me.dgVariazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFormula.SuspendLayout()
        Me.g1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnnulla.Location = New System.Drawing.Point(184, 8)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(96, 32)
        Me.btnAnnulla.TabIndex = 7
        Me.btnAnnulla.Text = "A&nnulla"
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConferma.Image = CType(resources.GetObject("btnConferma.Image"), System.Drawing.Image)
        Me.btnConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConferma.Location = New System.Drawing.Point(80, 8)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(96, 32)
        Me.btnConferma.TabIndex = 6
        Me.btnConferma.Text = "&Conferma"
        '
        'dgVariazione
        '
        Me.dgVariazione.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.dgVariazione.BackColor = System.Drawing.Color.GhostWhite
        Me.dgVariazione.BackgroundColor = System.Drawing.Color.Lavender
        Me.dgVariazione.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVariazione.CaptionBackColor = System.Drawing.Color.RoyalBlue
        Me.dgVariazione.CaptionForeColor = System.Drawing.Color.White
        Me.dgVariazione.CaptionVisible = False
        Me.dgVariazione.DataMember = ""
        Me.dgVariazione.FlatMode = True
        Me.dgVariazione.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.dgVariazione.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgVariazione.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.dgVariazione.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgVariazione.HeaderFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgVariazione.HeaderForeColor = System.Drawing.Color.Lavender
        Me.dgVariazione.LinkColor = System.Drawing.Color.Teal
        Me.dgVariazione.Location = New System.Drawing.Point(8, 8)
        Me.dgVariazione.Name = "dgVariazione"
        Me.dgVariazione.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.dgVariazione.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgVariazione.ReadOnly = True
        Me.dgVariazione.SelectionBackColor = System.Drawing.Color.Teal
        Me.dgVariazione.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.dgVariazione.Size = New System.Drawing.Size(272, 176)
        Me.dgVariazione.TabIndex = 8
        '
        'txtEspressione
        '
        Me.txtEspressione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEspressione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEspressione.Location = New System.Drawing.Point(64, 188)
        Me.txtEspressione.MaxLength = 100
        Me.txtEspressione.Name = "txtEspressione"
        Me.txtEspressione.Size = New System.Drawing.Size(208, 20)
        Me.txtEspressione.TabIndex = 5
        Me.txtEspressione.Text = ""
        '
        'lblFormula
        '
        Me.lblFormula.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormula.Location = New System.Drawing.Point(8, 192)
        Me.lblFormula.Name = "lblFormula"
        Me.lblFormula.Size = New System.Drawing.Size(56, 16)
        Me.lblFormula.TabIndex = 4
        Me.lblFormula.Text = "Formula :"
        '
        'gbFormula
        '
        Me.gbFormula.Controls.Add(Me.btnConferma)
        Me.gbFormula.Controls.Add(Me.btnAnnulla)
        Me.gbFormula.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbFormula.Location = New System.Drawing.Point(0, 216)
        Me.gbFormula.Name = "gbFormula"
        Me.gbFormula.Size = New System.Drawing.Size(284, 48)
        Me.gbFormula.TabIndex = 9
        Me.gbFormula.TabStop = False
        '
        'g1
        '
        Me.g1.Controls.Add(Me.txtEspressione)
        Me.g1.Controls.Add(Me.dgVariazione)
        Me.g1.Controls.Add(Me.lblFormula)
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(0, 0)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(284, 216)
        Me.g1.TabIndex = 0
        Me.g1.TabStop = False
        '
        'sv
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(284, 264)
        Me.Controls.Add(Me.g1)
        Me.Controls.Add(Me.gbFormula)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "sv"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formula di variazione"
        CType(Me.dgVariazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFormula.ResumeLayout(False)
        Me.g1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
