Namespace eBook
Partial Class CTRL_SELFILTRO
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents txtCampo As System.Windows.Forms.TextBox
    Friend WithEvents cboOperador As System.Windows.Forms.ComboBox

    Public WithEvents txtFiltro As System.Windows.Forms.TextBox
    Public WithEvents dtpFiltro As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dtpFiltro = New System.Windows.Forms.DateTimePicker()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.txtCampo = New System.Windows.Forms.TextBox()
        Me.cboOperador = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'dtpFiltro
        '
        Me.dtpFiltro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFiltro.Location = New System.Drawing.Point(360, 8)
        Me.dtpFiltro.Name = "dtpFiltro"
        Me.dtpFiltro.Size = New System.Drawing.Size(184, 20)
        Me.dtpFiltro.TabIndex = 2
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(360, 8)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(184, 20)
        Me.txtFiltro.TabIndex = 2
        '
        'txtCampo
        '
        Me.txtCampo.Location = New System.Drawing.Point(8, 8)
        Me.txtCampo.Name = "txtCampo"
        Me.txtCampo.ReadOnly = True
        Me.txtCampo.Size = New System.Drawing.Size(216, 20)
        Me.txtCampo.TabIndex = 1
        Me.txtCampo.TabStop = False
        Me.txtCampo.Text = "txtCampo"
        Me.txtCampo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboOperador
        '
        Me.cboOperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperador.Location = New System.Drawing.Point(232, 8)
        Me.cboOperador.Name = "cboOperador"
        Me.cboOperador.Size = New System.Drawing.Size(120, 21)
        Me.cboOperador.TabIndex = 6
        '
        'CTRL_SELFILTRO
        '
        Me.Controls.Add(Me.cboOperador)
        Me.Controls.Add(Me.txtCampo)
        Me.Controls.Add(Me.dtpFiltro)
        Me.Controls.Add(Me.txtFiltro)
        Me.Name = "CTRL_SELFILTRO"
        Me.Size = New System.Drawing.Size(552, 40)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
