Imports LORVAVEX.MINETRA_XBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Fecha
    Inherits frm_eBook_Grl2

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_Fecha = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(332, 19)
        Me.lblTitle.Text = Global.y.a(182722540)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.btn_cancel)
        Me.pnlPantalla.Controls.Add(Me.btn_ok)
        Me.pnlPantalla.Controls.Add(Me.dtpDate)
        Me.pnlPantalla.Controls.Add(Me.lbl_Fecha)
        Me.pnlPantalla.Size = New System.Drawing.Size(351, 126)
        '
        'lbl_Fecha
        '
        Me.lbl_Fecha.AutoSize = True
        Me.lbl_Fecha.Font = New System.Drawing.Font(Global.y.a(183252349), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Fecha.Location = New System.Drawing.Point(89, 31)
        Me.lbl_Fecha.Name = Global.y.a(183252409)
        Me.lbl_Fecha.Size = New System.Drawing.Size(42, 14)
        Me.lbl_Fecha.TabIndex = 0
        Me.lbl_Fecha.Text = Global.y.a(183314486)
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = String.Empty
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(148, 31)
        Me.dtpDate.Name = Global.y.a(182722501)
        Me.dtpDate.Size = New System.Drawing.Size(112, 20)
        Me.dtpDate.TabIndex = 1
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_ok.Font = New System.Drawing.Font(Global.y.a(183252349), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ok.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.accept
        Me.btn_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ok.Location = New System.Drawing.Point(110, 79)
        Me.btn_ok.Name = Global.y.a(183247452)
        Me.btn_ok.Size = New System.Drawing.Size(112, 33)
        Me.btn_ok.TabIndex = 2
        Me.btn_ok.Text = Global.y.a(183325375)
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_cancel.Font = New System.Drawing.Font(Global.y.a(183252349), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cancel
        Me.btn_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_cancel.Location = New System.Drawing.Point(228, 79)
        Me.btn_cancel.Name = Global.y.a(183304758)
        Me.btn_cancel.Size = New System.Drawing.Size(112, 33)
        Me.btn_cancel.TabIndex = 3
        Me.btn_cancel.Text = Global.y.a(183334570)
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'frm_Fecha
        '
        Me.AcceptButton = Me.btn_ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.CancelButton = Me.btn_cancel
        Me.ClientSize = New System.Drawing.Size(352, 204)
        Me.Name = Global.y.a(182722519)
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlPantalla.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Fecha As Label
    Friend WithEvents btn_ok As Button
    Friend WithEvents btn_cancel As Button
    Public WithEvents dtpDate As DateTimePicker
End Class
