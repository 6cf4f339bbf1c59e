Namespace Forms
Partial Class frmFAQSubjects
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents GB_Subjects As System.Windows.Forms.GroupBox
    Friend WithEvents txtConceptName As System.Windows.Forms.TextBox
    Friend WithEvents btnOk_ As System.Windows.Forms.Button
    Friend WithEvents btnCancel_ As System.Windows.Forms.Button
    Friend WithEvents txtNewSubject As System.Windows.Forms.TextBox
    Friend WithEvents lstSubject As System.Windows.Forms.ListBox
    Friend WithEvents GB_Action As System.Windows.Forms.GroupBox
    Friend WithEvents btnNo_ As System.Windows.Forms.Button
    Friend WithEvents btnYes_ As System.Windows.Forms.Button

    '-NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GB_Subjects = New System.Windows.Forms.GroupBox()
        Me.GB_Action = New System.Windows.Forms.GroupBox()
        Me.btnNo_ = New System.Windows.Forms.Button()
        Me.btnYes_ = New System.Windows.Forms.Button()
        Me.txtConceptName = New System.Windows.Forms.TextBox()
        Me.btnOk_ = New System.Windows.Forms.Button()
        Me.btnCancel_ = New System.Windows.Forms.Button()
        Me.txtNewSubject = New System.Windows.Forms.TextBox()
        Me.lstSubject = New System.Windows.Forms.ListBox()
        Me.GB_Subjects.SuspendLayout()
        Me.GB_Action.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_Subjects
        '
        Me.GB_Subjects.Controls.Add(Me.GB_Action)
        Me.GB_Subjects.Controls.Add(Me.txtConceptName)
        Me.GB_Subjects.Controls.Add(Me.btnOk_)
        Me.GB_Subjects.Controls.Add(Me.btnCancel_)
        Me.GB_Subjects.Controls.Add(Me.txtNewSubject)
        Me.GB_Subjects.Controls.Add(Me.lstSubject)
        Me.GB_Subjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_Subjects.Location = New System.Drawing.Point(0, 0)
        Me.GB_Subjects.Name = "GB_Subjects"
        Me.GB_Subjects.Size = New System.Drawing.Size(584, 374)
        Me.GB_Subjects.TabIndex = 1
        Me.GB_Subjects.TabStop = False
        Me.GB_Subjects.Text = "Materias"
        '
        'GB_Action
        '
        Me.GB_Action.Controls.Add(Me.btnNo_)
        Me.GB_Action.Controls.Add(Me.btnYes_)
        Me.GB_Action.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GB_Action.Location = New System.Drawing.Point(354, 324)
        Me.GB_Action.Name = "GB_Action"
        Me.GB_Action.Size = New System.Drawing.Size(200, 44)
        Me.GB_Action.TabIndex = 5
        Me.GB_Action.TabStop = False
        '
        'btnNo_
        '
        Me.btnNo_.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNo_.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNo_.Location = New System.Drawing.Point(104, 12)
        Me.btnNo_.Name = "btnNo_"
        Me.btnNo_.Size = New System.Drawing.Size(88, 24)
        Me.btnNo_.TabIndex = 1
        Me.btnNo_.Text = "Cancelar"
        '
        'btnYes_
        '
        Me.btnYes_.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYes_.Location = New System.Drawing.Point(8, 12)
        Me.btnYes_.Name = "btnYes_"
        Me.btnYes_.Size = New System.Drawing.Size(88, 24)
        Me.btnYes_.TabIndex = 0
        Me.btnYes_.Text = "Guardar"
        '
        'txtConceptName
        '
        Me.txtConceptName.Location = New System.Drawing.Point(34, 293)
        Me.txtConceptName.MaxLength = 30
        Me.txtConceptName.Name = "txtConceptName"
        Me.txtConceptName.Size = New System.Drawing.Size(438, 20)
        Me.txtConceptName.TabIndex = 3
        Me.txtConceptName.Text = String.Empty
        '
        'btnOk_
        '
        Me.btnOk_.Location = New System.Drawing.Point(476, 262)
        Me.btnOk_.Name = "btnOk_"
        Me.btnOk_.TabIndex = 2
        Me.btnOk_.Text = "Modificar"
        '
        'btnCancel_
        '
        Me.btnCancel_.Location = New System.Drawing.Point(476, 293)
        Me.btnCancel_.Name = "btnCancel_"
        Me.btnCancel_.TabIndex = 4
        Me.btnCancel_.Text = "Agregar"
        '
        'txtNewSubject
        '
        Me.txtNewSubject.Location = New System.Drawing.Point(34, 261)
        Me.txtNewSubject.MaxLength = 30
        Me.txtNewSubject.Name = "txtNewSubject"
        Me.txtNewSubject.Size = New System.Drawing.Size(438, 20)
        Me.txtNewSubject.TabIndex = 1
        Me.txtNewSubject.Text = String.Empty
        '
        'lstSubject
        '
        Me.lstSubject.Location = New System.Drawing.Point(34, 32)
        Me.lstSubject.Name = "lstSubject"
        Me.lstSubject.Size = New System.Drawing.Size(516, 225)
        Me.lstSubject.TabIndex = 0
        '
        'frmFAQSubjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 374)
        Me.Controls.Add(Me.GB_Subjects)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmFAQSubjects"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administración de Materias"
        Me.GB_Subjects.ResumeLayout(False)
        Me.GB_Action.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
