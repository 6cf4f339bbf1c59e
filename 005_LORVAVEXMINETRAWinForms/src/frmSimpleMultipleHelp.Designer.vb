<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimpleMultipleHelp
    Inherits frm_eBook_Grl2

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnQuitarTodos = New System.Windows.Forms.Button
        Me.btnMarcarTodos = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.lsvOptions = New System.Windows.Forms.ListView
        Me.pnlPantalla.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(343, 19)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.lsvOptions)
        Me.pnlPantalla.Controls.Add(Me.pnlFooter)
        Me.pnlPantalla.Size = New System.Drawing.Size(362, 240)
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.btnQuitarTodos)
        Me.pnlFooter.Controls.Add(Me.btnMarcarTodos)
        Me.pnlFooter.Controls.Add(Me.btnCancelar)
        Me.pnlFooter.Controls.Add(Me.btnAceptar)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 148)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(362, 92)
        Me.pnlFooter.TabIndex = 0
        '
        'btnQuitarTodos
        '
        Me.btnQuitarTodos.Location = New System.Drawing.Point(181, 6)
        Me.btnQuitarTodos.Name = "btnQuitarTodos"
        Me.btnQuitarTodos.Size = New System.Drawing.Size(142, 24)
        Me.btnQuitarTodos.TabIndex = 3
        Me.btnQuitarTodos.Text = "Quitar Todo"
        Me.btnQuitarTodos.UseVisualStyleBackColor = True
        '
        'btnMarcarTodos
        '
        Me.btnMarcarTodos.Location = New System.Drawing.Point(33, 6)
        Me.btnMarcarTodos.Name = "btnMarcarTodos"
        Me.btnMarcarTodos.Size = New System.Drawing.Size(142, 24)
        Me.btnMarcarTodos.TabIndex = 2
        Me.btnMarcarTodos.Text = "Marcar Todos"
        Me.btnMarcarTodos.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.delete24x24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(245, 46)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(106, 32)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.clear24x24
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(133, 46)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(106, 32)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar Todo"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lsvOptions
        '
        Me.lsvOptions.CheckBoxes = True
        Me.lsvOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvOptions.FullRowSelect = True
        Me.lsvOptions.Location = New System.Drawing.Point(0, 0)
        Me.lsvOptions.Name = "lsvOptions"
        Me.lsvOptions.ShowGroups = False
        Me.lsvOptions.Size = New System.Drawing.Size(362, 148)
        Me.lsvOptions.TabIndex = 1
        Me.lsvOptions.UseCompatibleStateImageBehavior = False
        Me.lsvOptions.View = System.Windows.Forms.View.Details
        '
        'frmSimpleMultipleHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(363, 318)
        Me.Name = "frmSimpleMultipleHelp"
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents btnQuitarTodos As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnMarcarTodos As System.Windows.Forms.Button
    Public WithEvents lsvOptions As System.Windows.Forms.ListView
End Class
