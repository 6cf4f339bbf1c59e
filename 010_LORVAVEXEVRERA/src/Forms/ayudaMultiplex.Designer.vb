Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ayudaMultiplex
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

    Friend WithEvents gbxTop As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDown As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lstMult As System.Windows.Forms.ListView
    Friend WithEvents btnAjuste As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ayudaMultiplex))
        Me.gbxTop = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbxDown = New System.Windows.Forms.GroupBox()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.btnAjuste = New System.Windows.Forms.Button()
        Me.lstMult = New System.Windows.Forms.ListView()
        Me.gbxTop.SuspendLayout()
        Me.gbxDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxTop
        '
        Me.gbxTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxTop.Controls.Add(Me.btnAceptar)
        Me.gbxTop.Controls.Add(Me.btnCancel)
        Me.gbxTop.Location = New System.Drawing.Point(8, 280)
        Me.gbxTop.Name = "gbxTop"
        Me.gbxTop.Size = New System.Drawing.Size(320, 56)
        Me.gbxTop.TabIndex = 0
        Me.gbxTop.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(96, 16)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(208, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 32)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "&Cancelar"
        '
        'gbxDown
        '
        Me.gbxDown.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDown.Controls.Add(Me.btnQuitar)
        Me.gbxDown.Controls.Add(Me.btnAjuste)
        Me.gbxDown.Controls.Add(Me.lstMult)
        Me.gbxDown.Location = New System.Drawing.Point(8, 0)
        Me.gbxDown.Name = "gbxDown"
        Me.gbxDown.Size = New System.Drawing.Size(320, 280)
        Me.gbxDown.TabIndex = 1
        Me.gbxDown.TabStop = False
        '
        'btnQuitar
        '
        Me.btnQuitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitar.Location = New System.Drawing.Point(8, 248)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(152, 24)
        Me.btnQuitar.TabIndex = 2
        Me.btnQuitar.Text = "Quitar Selección"
        '
        'btnAjuste
        '
        Me.btnAjuste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAjuste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAjuste.Location = New System.Drawing.Point(168, 248)
        Me.btnAjuste.Name = "btnAjuste"
        Me.btnAjuste.Size = New System.Drawing.Size(144, 24)
        Me.btnAjuste.TabIndex = 1
        Me.btnAjuste.Text = "Ajustar Columnas"
        '
        'lstMult
        '
        Me.lstMult.AllowColumnReorder = True
        Me.lstMult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMult.CheckBoxes = True
        Me.lstMult.FullRowSelect = True
        Me.lstMult.Location = New System.Drawing.Point(8, 16)
        Me.lstMult.Name = "lstMult"
        Me.lstMult.Size = New System.Drawing.Size(304, 224)
        Me.lstMult.TabIndex = 0
        Me.lstMult.View = System.Windows.Forms.View.Details
        '
        'MultipleChoiceHelp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(336, 340)
        Me.Controls.Add(Me.gbxDown)
        Me.Controls.Add(Me.gbxTop)
        Me.Name = "MultipleChoiceHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ayudaMultiplex"
        Me.TopMost = True
        Me.gbxTop.ResumeLayout(False)
        Me.gbxDown.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
