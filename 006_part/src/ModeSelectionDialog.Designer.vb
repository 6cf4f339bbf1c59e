Partial Class ModeSelectionDialog
   Inherits LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModeSelectionDialog))
        Me.rdbFormatoEstándar = New System.Windows.Forms.RadioButton()
        Me.rdbDocumentoCompleto = New System.Windows.Forms.RadioButton()
        Me.lblDetalleDocCom = New System.Windows.Forms.Label()
        Me.lblDetalleStd = New System.Windows.Forms.Label()
        Me.cmdExportar = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(577, 28)
        Me.lblTitle.Text = "eBook / Consulta Preliminar"
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.cmdCancel)
        Me.pnlPantalla.Controls.Add(Me.cmdExportar)
        Me.pnlPantalla.Controls.Add(Me.lblDetalleStd)
        Me.pnlPantalla.Controls.Add(Me.lblDetalleDocCom)
        Me.pnlPantalla.Controls.Add(Me.rdbDocumentoCompleto)
        Me.pnlPantalla.Controls.Add(Me.rdbFormatoEstándar)
        Me.pnlPantalla.Size = New System.Drawing.Size(596, 241)
        '
        'rdbFormatoEstándar
        '
        Me.rdbFormatoEstándar.AutoSize = True
        Me.rdbFormatoEstándar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFormatoEstándar.Location = New System.Drawing.Point(44, 32)
        Me.rdbFormatoEstándar.Name = "rdbFormatoEstándar"
        Me.rdbFormatoEstándar.Size = New System.Drawing.Size(68, 20)
        Me.rdbFormatoEstándar.TabIndex = 0
        Me.rdbFormatoEstándar.TabStop = True
        Me.rdbFormatoEstándar.Text = "Estándar"
        Me.rdbFormatoEstándar.UseVisualStyleBackColor = True
        '
        'rdbDocumentoCompleto
        '
        Me.rdbDocumentoCompleto.AutoSize = True
        Me.rdbDocumentoCompleto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbDocumentoCompleto.Location = New System.Drawing.Point(44, 102)
        Me.rdbDocumentoCompleto.Name = "rdbDocumentoCompleto"
        Me.rdbDocumentoCompleto.Size = New System.Drawing.Size(89, 20)
        Me.rdbDocumentoCompleto.TabIndex = 1
        Me.rdbDocumentoCompleto.TabStop = True
        Me.rdbDocumentoCompleto.Text = "Detallado"
        Me.rdbDocumentoCompleto.UseVisualStyleBackColor = True
        '
        'lblDetalleDocCom
        '
        Me.lblDetalleDocCom.Location = New System.Drawing.Point(62, 55)
        Me.lblDetalleDocCom.Name = "lblDetalleDocCom"
        Me.lblDetalleDocCom.Size = New System.Drawing.Size(492, 35)
        Me.lblDetalleDocCom.TabIndex = 2
        Me.lblDetalleDocCom.Text = "Permite exportar el eBook en su formato estándar, sólo con datos generales y espe" & _
    "cificaciones."
        '
        'lblDetalleStd
        '
        Me.lblDetalleStd.Location = New System.Drawing.Point(62, 125)
        Me.lblDetalleStd.Name = "lblDetalleStd"
        Me.lblDetalleStd.Size = New System.Drawing.Size(492, 35)
        Me.lblDetalleStd.TabIndex = 3
        Me.lblDetalleStd.Text = "Permite exportar el eBook en su formato detallado, con los datos comunes, las liq" & _
    "uidaciones correspondientes y los requerimientos.."
        '
        'cmdExportar
        '
        Me.cmdExportar.Image = CType(resources.GetObject("cmdExportar.Image"), System.Drawing.Image)
        Me.cmdExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportar.Location = New System.Drawing.Point(369, 198)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(105, 31)
        Me.cmdExportar.TabIndex = 4
        Me.cmdExportar.Text = "Exportar"
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(480, 198)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(105, 31)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancelar"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'ModeSelectionDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(597, 319)
        Me.Name = "ModeSelectionDialog"
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlPantalla.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
   Friend WithEvents rdbDocumentoCompleto As System.Windows.Forms.RadioButton
   Friend WithEvents rdbFormatoEstándar As System.Windows.Forms.RadioButton
   Friend WithEvents lblDetalleDocCom As System.Windows.Forms.Label
   Friend WithEvents lblDetalleStd As System.Windows.Forms.Label
   Friend WithEvents cmdCancel As System.Windows.Forms.Button
   Friend WithEvents cmdExportar As System.Windows.Forms.Button
End Class
