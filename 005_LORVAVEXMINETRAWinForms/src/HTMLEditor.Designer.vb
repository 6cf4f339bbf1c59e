<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTMLEditor
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HTMLEditor))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.BtnBold = New System.Windows.Forms.ToolStripButton()
        Me.BtnItalic = New System.Windows.Forms.ToolStripButton()
        Me.BtnUnderline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmbFonts = New System.Windows.Forms.ToolStripComboBox()
        Me.TxtFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.BtnNumbers = New System.Windows.Forms.ToolStripButton()
        Me.BtnBullets = New System.Windows.Forms.ToolStripButton()
        Me.BtnIndent = New System.Windows.Forms.ToolStripButton()
        Me.BtnFontColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnOutdent = New System.Windows.Forms.ToolStripButton()
        Me.BtnJustifyL = New System.Windows.Forms.ToolStripButton()
        Me.BtnJustifyC = New System.Windows.Forms.ToolStripButton()
        Me.BtnJustifyR = New System.Windows.Forms.ToolStripButton()
        Me.BtnJustifyF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnImage = New System.Windows.Forms.ToolStripButton()
        Me.BtnLink = New System.Windows.Forms.ToolStripButton()
        Me.WVTB = New System.Windows.Forms.WebBrowser()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.mnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CortarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip.SuspendLayout()
        Me.mnu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnBold, Me.BtnItalic, Me.BtnUnderline, Me.ToolStripSeparator2, Me.CmbFonts, Me.TxtFontSize, Me.BtnNumbers, Me.BtnBullets, Me.BtnIndent, Me.BtnFontColor, Me.ToolStripSeparator1, Me.BtnOutdent, Me.BtnJustifyL, Me.BtnJustifyC, Me.BtnJustifyR, Me.BtnJustifyF, Me.ToolStripSeparator5, Me.BtnImage, Me.BtnLink})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(574, 25)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip"
        '
        'BtnBold
        '
        Me.BtnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnBold.Image = CType(resources.GetObject("BtnBold.Image"), System.Drawing.Image)
        Me.BtnBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnBold.Name = "BtnBold"
        Me.BtnBold.Size = New System.Drawing.Size(23, 22)
        Me.BtnBold.Text = "Bold"
        Me.BtnBold.ToolTipText = "Negrita"
        '
        'BtnItalic
        '
        Me.BtnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnItalic.Image = CType(resources.GetObject("BtnItalic.Image"), System.Drawing.Image)
        Me.BtnItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnItalic.Name = "BtnItalic"
        Me.BtnItalic.Size = New System.Drawing.Size(23, 22)
        Me.BtnItalic.Text = "Italic"
        Me.BtnItalic.ToolTipText = "Copiar"
        '
        'BtnUnderline
        '
        Me.BtnUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnUnderline.Image = CType(resources.GetObject("BtnUnderline.Image"), System.Drawing.Image)
        Me.BtnUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnUnderline.Name = "BtnUnderline"
        Me.BtnUnderline.Size = New System.Drawing.Size(23, 22)
        Me.BtnUnderline.Text = "Underline"
        Me.BtnUnderline.ToolTipText = "Pegar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CmbFonts
        '
        Me.CmbFonts.Name = "CmbFonts"
        Me.CmbFonts.Size = New System.Drawing.Size(121, 25)
        '
        'TxtFontSize
        '
        Me.TxtFontSize.Name = "TxtFontSize"
        Me.TxtFontSize.Size = New System.Drawing.Size(75, 25)
        '
        'BtnNumbers
        '
        Me.BtnNumbers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnNumbers.Image = CType(resources.GetObject("BtnNumbers.Image"), System.Drawing.Image)
        Me.BtnNumbers.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnNumbers.Name = "BtnNumbers"
        Me.BtnNumbers.Size = New System.Drawing.Size(23, 22)
        Me.BtnNumbers.Text = "Lista numerada"
        Me.BtnNumbers.ToolTipText = "Lista numerada"
        '
        'BtnBullets
        '
        Me.BtnBullets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnBullets.Image = CType(resources.GetObject("BtnBullets.Image"), System.Drawing.Image)
        Me.BtnBullets.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnBullets.Name = "BtnBullets"
        Me.BtnBullets.Size = New System.Drawing.Size(23, 22)
        Me.BtnBullets.Text = "Lista con puntos"
        '
        'BtnIndent
        '
        Me.BtnIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnIndent.Image = CType(resources.GetObject("BtnIndent.Image"), System.Drawing.Image)
        Me.BtnIndent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnIndent.Name = "BtnIndent"
        Me.BtnIndent.Size = New System.Drawing.Size(23, 22)
        Me.BtnIndent.Text = "Aumentar sangrado"
        '
        'BtnFontColor
        '
        Me.BtnFontColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnFontColor.Image = CType(resources.GetObject("BtnFontColor.Image"), System.Drawing.Image)
        Me.BtnFontColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnFontColor.Name = "BtnFontColor"
        Me.BtnFontColor.Size = New System.Drawing.Size(23, 22)
        Me.BtnFontColor.Text = "Color"
        Me.BtnFontColor.ToolTipText = "Color"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BtnOutdent
        '
        Me.BtnOutdent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnOutdent.Image = CType(resources.GetObject("BtnOutdent.Image"), System.Drawing.Image)
        Me.BtnOutdent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnOutdent.Name = "BtnOutdent"
        Me.BtnOutdent.Size = New System.Drawing.Size(23, 22)
        Me.BtnOutdent.Text = "Disminuir sangrado"
        Me.BtnOutdent.ToolTipText = "Disminuir sangrado"
        '
        'BtnJustifyL
        '
        Me.BtnJustifyL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnJustifyL.Image = CType(resources.GetObject("BtnJustifyL.Image"), System.Drawing.Image)
        Me.BtnJustifyL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnJustifyL.Name = "BtnJustifyL"
        Me.BtnJustifyL.Size = New System.Drawing.Size(23, 22)
        Me.BtnJustifyL.Text = "Justificar a la izquierda"
        '
        'BtnJustifyC
        '
        Me.BtnJustifyC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnJustifyC.Image = CType(resources.GetObject("BtnJustifyC.Image"), System.Drawing.Image)
        Me.BtnJustifyC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnJustifyC.Name = "BtnJustifyC"
        Me.BtnJustifyC.Size = New System.Drawing.Size(23, 22)
        Me.BtnJustifyC.Text = "Centrar texto"
        '
        'BtnJustifyR
        '
        Me.BtnJustifyR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnJustifyR.Image = CType(resources.GetObject("BtnJustifyR.Image"), System.Drawing.Image)
        Me.BtnJustifyR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnJustifyR.Name = "BtnJustifyR"
        Me.BtnJustifyR.Size = New System.Drawing.Size(23, 22)
        Me.BtnJustifyR.Text = "Justificar a la derecha"
        '
        'BtnJustifyF
        '
        Me.BtnJustifyF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnJustifyF.Image = CType(resources.GetObject("BtnJustifyF.Image"), System.Drawing.Image)
        Me.BtnJustifyF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnJustifyF.Name = "BtnJustifyF"
        Me.BtnJustifyF.Size = New System.Drawing.Size(23, 22)
        Me.BtnJustifyF.Text = "Justificar total"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'BtnImage
        '
        Me.BtnImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnImage.Image = CType(resources.GetObject("BtnImage.Image"), System.Drawing.Image)
        Me.BtnImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnImage.Name = "BtnImage"
        Me.BtnImage.Size = New System.Drawing.Size(23, 22)
        Me.BtnImage.Text = "Insertar imagen"
        '
        'BtnLink
        '
        Me.BtnLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnLink.Image = CType(resources.GetObject("BtnLink.Image"), System.Drawing.Image)
        Me.BtnLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnLink.Name = "BtnLink"
        Me.BtnLink.Size = New System.Drawing.Size(23, 22)
        Me.BtnLink.Text = "Insertar vínculo"
        '
        'WVTB
        '
        Me.WVTB.ContextMenuStrip = Me.mnu1
        Me.WVTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WVTB.IsWebBrowserContextMenuEnabled = False
        Me.WVTB.Location = New System.Drawing.Point(0, 25)
        Me.WVTB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WVTB.Name = "WVTB"
        Me.WVTB.Size = New System.Drawing.Size(574, 261)
        Me.WVTB.TabIndex = 1
        '
        'mnu1
        '
        Me.mnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CortarToolStripMenuItem, Me.CopiarToolStripMenuItem, Me.PegarToolStripMenuItem, Me.SeleccionarTodoToolStripMenuItem})
        Me.mnu1.Name = "mnu1"
        Me.mnu1.Size = New System.Drawing.Size(153, 114)
        '
        'CortarToolStripMenuItem
        '
        Me.CortarToolStripMenuItem.Name = "CortarToolStripMenuItem"
        Me.CortarToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CortarToolStripMenuItem.Text = "Cortar"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'PegarToolStripMenuItem
        '
        Me.PegarToolStripMenuItem.Name = "PegarToolStripMenuItem"
        Me.PegarToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.PegarToolStripMenuItem.Text = "Pegar"
        '
        'SeleccionarTodoToolStripMenuItem
        '
        Me.SeleccionarTodoToolStripMenuItem.Name = "SeleccionarTodoToolStripMenuItem"
        Me.SeleccionarTodoToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.SeleccionarTodoToolStripMenuItem.Text = "Todo"
        '
        'HTMLEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WVTB)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "HTMLEditor"
        Me.Size = New System.Drawing.Size(574, 286)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.mnu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents WVTB As System.Windows.Forms.WebBrowser
    Friend WithEvents BtnBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmbFonts As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TxtFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents BtnNumbers As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnBullets As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnIndent As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnFontColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnOutdent As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnJustifyL As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnJustifyC As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnJustifyR As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnJustifyF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnLink As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CortarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
