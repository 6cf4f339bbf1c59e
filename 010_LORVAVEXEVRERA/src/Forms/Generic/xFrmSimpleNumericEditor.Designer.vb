Namespace Forms.Generic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xFrmSimpleNumericEditor
    Inherits DevExpress.XtraEditors.XtraForm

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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xFrmSimpleNumericEditor))
        Me.LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.InstructionsLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.EditorSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EditorSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl
        '
        Me.LabelControl.Appearance.Font = New System.Drawing.Font(Cadena.a(155720015), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl.Appearance.Options.UseFont = True
        Me.LabelControl.Location = New System.Drawing.Point(20, 85)
        Me.LabelControl.Name = Cadena.a(155734206)
        Me.LabelControl.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl.TabIndex = 19
        Me.LabelControl.Text = Cadena.a(155734187)
        '
        'InstructionsLabelControl
        '
        Me.InstructionsLabelControl.Appearance.Font = New System.Drawing.Font(Cadena.a(155720015), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionsLabelControl.Appearance.Options.UseFont = True
        Me.InstructionsLabelControl.Appearance.Options.UseTextOptions = True
        Me.InstructionsLabelControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.InstructionsLabelControl.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.InstructionsLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.InstructionsLabelControl.Location = New System.Drawing.Point(12, 12)
        Me.InstructionsLabelControl.Name = Cadena.a(155734172)
        Me.InstructionsLabelControl.Size = New System.Drawing.Size(283, 61)
        Me.InstructionsLabelControl.TabIndex = 16
        Me.InstructionsLabelControl.Text = Cadena.a(155734269)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageOptions.ImageIndex = 1
        Me.btnCancel.ImageOptions.ImageList = Me.ImageCollection1
        Me.btnCancel.Location = New System.Drawing.Point(200, 124)
        Me.btnCancel.Name = Cadena.a(155734128)
        Me.btnCancel.Size = New System.Drawing.Size(86, 28)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = Cadena.a(155733333)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject(Cadena.a(155734103)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, Cadena.a(155734960))
        Me.ImageCollection1.Images.SetKeyName(1, Cadena.a(155734935))
        '
        'btnOK
        '
        Me.btnOK.ImageOptions.ImageIndex = 0
        Me.btnOK.ImageOptions.ImageList = Me.ImageCollection1
        Me.btnOK.Location = New System.Drawing.Point(108, 124)
        Me.btnOK.Name = Cadena.a(155734925)
        Me.btnOK.Size = New System.Drawing.Size(86, 28)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = Cadena.a(155733173)
        '
        'EditorSpinEdit
        '
        Me.EditorSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.EditorSpinEdit.Location = New System.Drawing.Point(108, 85)
        Me.EditorSpinEdit.Name = Cadena.a(155734604)
        Me.EditorSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EditorSpinEdit.Size = New System.Drawing.Size(178, 20)
        Me.EditorSpinEdit.TabIndex = 20
        '
        'xFrmSimpleNumericEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 170)
        Me.Controls.Add(Me.EditorSpinEdit)
        Me.Controls.Add(Me.LabelControl)
        Me.Controls.Add(Me.InstructionsLabelControl)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.IconOptions.Icon = CType(resources.GetObject(Cadena.a(155737511)), System.Drawing.Icon)
        Me.Name = Cadena.a(155737480)
        Me.Text = Cadena.a(155734808)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditorSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Public WithEvents LabelControl As DevExpress.XtraEditors.LabelControl
    Public WithEvents InstructionsLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents EditorSpinEdit As DevExpress.XtraEditors.SpinEdit
End Class
End Namespace
