Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildHeaderFieldXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Me.DescriptionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.BaseFieldLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.TabOrderSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ControlContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultValueMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.TabOrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultValueMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DescriptionLabelControl
        '
        Me.DescriptionLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DescriptionLabelControl.Location = New System.Drawing.Point(3, 4)
        Me.DescriptionLabelControl.Name = "DescriptionLabelControl"
        Me.DescriptionLabelControl.Size = New System.Drawing.Size(0, 13)
        Me.DescriptionLabelControl.TabIndex = 0
        '
        'BaseFieldLabelControl
        '
        Me.BaseFieldLabelControl.Location = New System.Drawing.Point(173, 3)
        Me.BaseFieldLabelControl.Name = "BaseFieldLabelControl"
        Me.BaseFieldLabelControl.Size = New System.Drawing.Size(0, 13)
        Me.BaseFieldLabelControl.TabIndex = 2
        '
        'TabOrderSpinEdit
        '
        Me.TabOrderSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TabOrderSpinEdit.Location = New System.Drawing.Point(225, 0)
        Me.TabOrderSpinEdit.Name = "TabOrderSpinEdit"
        Me.TabOrderSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TabOrderSpinEdit.Properties.IsFloatValue = False
        Me.TabOrderSpinEdit.Properties.Mask.EditMask = "N00"
        Me.TabOrderSpinEdit.Size = New System.Drawing.Size(38, 20)
        Me.TabOrderSpinEdit.TabIndex = 3
        Me.TabOrderSpinEdit.Visible = False
        '
        'ControlContextMenuStrip
        '
        Me.ControlContextMenuStrip.Name = "ControlContextMenuStrip"
        Me.ControlContextMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        'DefaultValueMemoEdit
        '
        Me.DefaultValueMemoEdit.Location = New System.Drawing.Point(67, 0)
        Me.DefaultValueMemoEdit.Name = "DefaultValueMemoEdit"
        Me.DefaultValueMemoEdit.Properties.AcceptsReturn = False
        Me.DefaultValueMemoEdit.Properties.ReadOnly = True
        Me.DefaultValueMemoEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DefaultValueMemoEdit.Size = New System.Drawing.Size(100, 22)
        Me.DefaultValueMemoEdit.TabIndex = 4
        '
        'BuildHeaderFieldXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DefaultValueMemoEdit)
        Me.Controls.Add(Me.TabOrderSpinEdit)
        Me.Controls.Add(Me.BaseFieldLabelControl)
        Me.Controls.Add(Me.DescriptionLabelControl)
        Me.Name = "BuildHeaderFieldXtraUserControl"
        Me.Size = New System.Drawing.Size(266, 22)
        CType(Me.TabOrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultValueMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DescriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseFieldLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabOrderSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ControlContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultValueMemoEdit As DevExpress.XtraEditors.MemoEdit
End Class
End Namespace
