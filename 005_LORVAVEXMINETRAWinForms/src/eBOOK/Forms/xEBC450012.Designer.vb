Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC450012
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC450012))
        Me.Label4 = New Label
        Me.txtNewName = New DevExpress.XtraEditors.TextEdit
        Me.DXMemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.DXMemoEdit1.Name = "DXMemoEdit1"
        Me.DXTextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.DXTextEdit1.Name = "DXTextEdit1"
        Me.Controls.Add(Me.DXMemoEdit1)
        Me.Controls.Add(Me.DXTextEdit1)
        Me.BtnOptional = New DevExpress.XtraEditors.SimpleButton
        Me.txtOldName = New DevExpress.XtraEditors.TextEdit
        Me.lblOptionalName = New Label
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOldName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(624, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.btnCancel)
        Me.ClientPanel.Controls.Add(Me.btnOK)
        Me.ClientPanel.Controls.Add(Me.txtOldName)
        Me.ClientPanel.Controls.Add(Me.lblOptionalName)
        Me.ClientPanel.Controls.Add(Me.BtnOptional)
        Me.ClientPanel.Controls.Add(Me.txtNewName)
        Me.ClientPanel.Controls.Add(Me.Label4)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(624, 186)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "close.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Save_o.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "export_22x22.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "AgregarUsuario_16x16.gif")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(40, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Actual"
        '
        'txtNewName
        '
        Me.txtNewName.Location = New System.Drawing.Point(109, 42)
        Me.txtNewName.MenuManager = Me.RibbonControl
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Properties.ReadOnly = True
        Me.txtNewName.Size = New System.Drawing.Size(417, 20)
        Me.txtNewName.TabIndex = 1
        '
        'BtnOptional
        '
        Me.BtnOptional.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.GRIDS_32x32
        Me.BtnOptional.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.BtnOptional.Location = New System.Drawing.Point(533, 33)
        Me.BtnOptional.Name = "BtnOptional"
        Me.BtnOptional.Size = New System.Drawing.Size(34, 33)
        Me.BtnOptional.TabIndex = 2
        '
        'txtOldName
        '
        Me.txtOldName.Location = New System.Drawing.Point(109, 80)
        Me.txtOldName.MenuManager = Me.RibbonControl
        Me.txtOldName.Name = "txtOldName"
        Me.txtOldName.Size = New System.Drawing.Size(417, 20)
        Me.txtOldName.TabIndex = 4
        '
        'lblOptionalName
        '
        Me.lblOptionalName.AutoSize = True
        Me.lblOptionalName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblOptionalName.ForeColor = System.Drawing.Color.Red
        Me.lblOptionalName.Location = New System.Drawing.Point(40, 83)
        Me.lblOptionalName.Name = "lblOptionalName"
        Me.lblOptionalName.Size = New System.Drawing.Size(54, 13)
        Me.lblOptionalName.TabIndex = 3
        Me.lblOptionalName.Text = "Opcional"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.delete
        Me.btnCancel.Location = New System.Drawing.Point(523, 142)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancelar"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Ok
        Me.btnOK.Location = New System.Drawing.Point(442, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Aceptar"
        '
        'xEBC450012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(624, 266)
        Me.Name = "xEBC450012"
        Me.Text = "Asistente de cambio de Clasificador"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOldName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As Label
    Friend WithEvents txtNewName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BtnOptional As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtOldName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOptionalName As Label
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DXMemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents DXTextEdit1 As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
