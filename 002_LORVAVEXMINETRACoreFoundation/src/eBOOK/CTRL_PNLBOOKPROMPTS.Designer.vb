Namespace eBook
Partial Class CTRL_PNLBOOKPROMPTS
    Friend WithEvents PaAreaTrabajo As System.Windows.Forms.Panel
    Friend WithEvents PNLSELECCION As System.Windows.Forms.Panel
    Friend WithEvents BtExecuteBooks As System.Windows.Forms.Button
    Friend WithEvents btFillInfo As System.Windows.Forms.Button

#Region " Microsoft Windows Forms Designer generated code "

    'UserControl1 overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure Is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do Not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PaAreaTrabajo = New System.Windows.Forms.Panel
        Me.PNLSELECCION = New System.Windows.Forms.Panel
        Me.BtExecuteBooks = New System.Windows.Forms.Button
        Me.btFillInfo = New System.Windows.Forms.Button
        Me.PaAreaTrabajo.SuspendLayout()
        Me.PNLSELECCION.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaAreaTrabajo
        '
        Me.PaAreaTrabajo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaAreaTrabajo.Controls.Add(Me.PNLSELECCION)
        Me.PaAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaAreaTrabajo.Location = New System.Drawing.Point(0, 0)
        Me.PaAreaTrabajo.Name = "PaAreaTrabajo"
        Me.PaAreaTrabajo.Size = New System.Drawing.Size(608, 96)
        Me.PaAreaTrabajo.TabIndex = 0
        '
        'PNLSELECCION
        '
        Me.PNLSELECCION.Controls.Add(Me.btFillInfo)
        Me.PNLSELECCION.Controls.Add(Me.BtExecuteBooks)
        Me.PNLSELECCION.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNLSELECCION.Location = New System.Drawing.Point(0, 46)
        Me.PNLSELECCION.Name = "PNLSELECCION"
        Me.PNLSELECCION.Size = New System.Drawing.Size(606, 48)
        Me.PNLSELECCION.TabIndex = 0
        '
        'BtExecuteBooks
        '
        Me.BtExecuteBooks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExecuteBooks.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtExecuteBooks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExecuteBooks.Location = New System.Drawing.Point(14, 8)
        Me.BtExecuteBooks.Name = "BtExecuteBooks"
        Me.BtExecuteBooks.Size = New System.Drawing.Size(128, 24)
        Me.BtExecuteBooks.TabIndex = 0
        Me.BtExecuteBooks.Text = "Ejecutar ...."
        '
        'btFillInfo
        '
        Me.btFillInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btFillInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btFillInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFillInfo.Location = New System.Drawing.Point(152, 8)
        Me.btFillInfo.Name = "btFillInfo"
        Me.btFillInfo.Size = New System.Drawing.Size(128, 24)
        Me.btFillInfo.TabIndex = 1
        Me.btFillInfo.Text = "Llenar información"
        '
        'CTRL_PNLBOOKPROMPTS
        '
        Me.Controls.Add(Me.PaAreaTrabajo)
        Me.Name = "CTRL_PNLBOOKPROMPTS"
        Me.Size = New System.Drawing.Size(608, 96)
        Me.PaAreaTrabajo.ResumeLayout(False)
        Me.PNLSELECCION.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


#End Region

End Class
End Namespace
