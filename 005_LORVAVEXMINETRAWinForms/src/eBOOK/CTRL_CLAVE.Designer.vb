Namespace eBook
Partial Class CTRL_CLAVE
    Inherits CTRL_BASE

    'UserControl1 overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
#Region " Component Designer generated code "

 Friend WithEvents ICTRL_CLAVETextEdit1 As DevExpress.XtraEditors.ButtonEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ICTRL_CLAVETextEdit1 = New DevExpress.XtraEditors.ButtonEdit
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ICTRL_CLAVETextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ICTRL_CLAVETextEdit1
        '
        Me.ICTRL_CLAVETextEdit1.EnterMoveNextControl = True
        Me.ICTRL_CLAVETextEdit1.Location = New System.Drawing.Point(123, 0)
        Me.ICTRL_CLAVETextEdit1.Name = "ICTRL_CLAVETextEdit1"
        Me.ICTRL_CLAVETextEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ICTRL_CLAVETextEdit1.Size = New System.Drawing.Size(146, 20)
        Me.ICTRL_CLAVETextEdit1.TabIndex = 12
        Me.Controls.Add(Me.ICTRL_CLAVETextEdit1)
        '
        'CTRL_CLAVE
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_CLAVE"
        Me.Controls.SetChildIndex(Me.txtField, 0)
        Me.Controls.SetChildIndex(Me.ICTRL_CLAVETextEdit1, 0)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ICTRL_CLAVETextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
