<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC550010
    Inherits LORVAVEX.MINETRA.WinForms.frm_Selection_Grl2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente método
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC550010))
        Me.tlsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsButton_Tabla_Libro = New System.Windows.Forms.ToolStripButton()
        Me.tsButton_Add = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsButton_Cerrar = New System.Windows.Forms.ToolStripButton()
        Me.tsButton_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.tlsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(773, 432)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 34)
        Me.ToolStripContainer1.Size = New System.Drawing.Size(773, 432)
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.tlsMenu)
        Me.pnlHeader.Size = New System.Drawing.Size(773, 34)
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Tablas"
        '
        'tlsMenu
        '
        Me.tlsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsButton_Tabla_Libro, Me.tsButton_Add, Me.tsButton_Delete, Me.tsSeparator4, Me.tsButton_Cerrar})
        Me.tlsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlsMenu.Name = "tlsMenu"
        Me.tlsMenu.Size = New System.Drawing.Size(773, 31)
        Me.tlsMenu.TabIndex = 0
        Me.tlsMenu.Text = "tlsMenu"
        '
        'tsButton_Tabla_Libro
        '
        Me.tsButton_Tabla_Libro.Image = CType(resources.GetObject("tsButton_Tabla_Libro.Image"), System.Drawing.Image)
        Me.tsButton_Tabla_Libro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButton_Tabla_Libro.Name = "tsButton_Tabla_Libro"
        Me.tsButton_Tabla_Libro.Size = New System.Drawing.Size(148, 28)
        Me.tsButton_Tabla_Libro.Text = "Tablas de Libros"
        '
        'tsButton_Add
        '
        Me.tsButton_Add.Image = CType(resources.GetObject("tsButton_Add.Image"), System.Drawing.Image)
        Me.tsButton_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButton_Add.Name = "tsButton_Add"
        Me.tsButton_Add.Size = New System.Drawing.Size(145, 28)
        Me.tsButton_Add.Text = "Actualizar"
        Me.tsButton_Add.ToolTipText = "Actualizar Tabla"
        '
        'tsSeparator4
        '
        Me.tsSeparator4.Name = "tsSeparator4"
        Me.tsSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsButton_Cerrar
        '
        Me.tsButton_Cerrar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsButton_Cerrar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Add48x48
        Me.tsButton_Cerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButton_Cerrar.Name = "tsButton_Cerrar"
        Me.tsButton_Cerrar.Size = New System.Drawing.Size(57, 28)
        Me.tsButton_Cerrar.Text = "Cerrar Pantalla"
        '
        'tsButton_Delete
        '
        Me.tsButton_Delete.Image = CType(resources.GetObject("tsButton_Delete.Image"), System.Drawing.Image)
        Me.tsButton_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButton_Delete.Name = "tsButton_Delete"
        Me.tsButton_Delete.Size = New System.Drawing.Size(146, 28)
        Me.tsButton_Delete.Text = "Eliminar Tabla"
        Me.tsButton_Delete.ToolTipText = "Eliminar Item"
        '
        'EC550010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "EC550010"
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlPantalla.ResumeLayout(False)
        Me.tlsMenu.ResumeLayout(False)
        Me.tlsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsButton_Tabla_Libro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsButton_Cerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsButton_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsButton_Delete As System.Windows.Forms.ToolStripButton
End Class
