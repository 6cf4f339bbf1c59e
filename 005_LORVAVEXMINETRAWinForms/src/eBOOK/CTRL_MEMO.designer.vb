Imports LORVAVEX.EVRERA

Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_MEMO
    Inherits LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents picAttachment As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.picAttachment = New System.Windows.Forms.PictureBox()
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(121, 2)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(148, 96)
        Me.txtMemo.TabIndex = 12
        '
        'picAttachment: the clip shown beside the memo when the document has files
        '
        Me.picAttachment.Name = "picAttachment"
        Me.picAttachment.Size = New System.Drawing.Size(16, 16)
        Me.picAttachment.Visible = False
        '
        'CTRL_MEMO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.picAttachment)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_MEMO"
        Me.Size = New System.Drawing.Size(304, 98)
        Me.Controls.SetChildIndex(Me.txtField, 0)
        Me.Controls.SetChildIndex(Me.txtMemo, 0)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
End Namespace
