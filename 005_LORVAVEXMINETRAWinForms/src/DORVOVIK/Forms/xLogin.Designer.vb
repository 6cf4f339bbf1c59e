Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xLogin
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xLogin))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.txt_Usr = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_nomUsr = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Password = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Cancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Aceptar = New DevExpress.XtraEditors.SimpleButton()
        Me.lblProjectName = New DevExpress.XtraEditors.LabelControl()
        Me.btn_ChangeProject = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_ForgetPassword = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.lblCreateUser = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.lblLoginRetries = New System.Windows.Forms.Label()
        Me.txt_Password = New DevExpress.XtraEditors.ButtonEdit()
        Me.panelControlBottom = New DevExpress.XtraEditors.PanelControl()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Usr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelControlBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "RevealPassword_16x16.png")
        Me.ImageCollection.Images.SetKeyName(1, "HidePassword_16x16.png")
        '
        'txt_Usr
        '
        Me.txt_Usr.Location = New System.Drawing.Point(123, 29)
        Me.txt_Usr.Name = "txt_Usr"
        Me.txt_Usr.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Usr.Properties.Appearance.Options.UseFont = True
        Me.txt_Usr.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txt_Usr.Properties.MaxLength = 10
        Me.txt_Usr.Size = New System.Drawing.Size(138, 22)
        Me.txt_Usr.TabIndex = 2
        '
        'lbl_nomUsr
        '
        Me.lbl_nomUsr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl_nomUsr.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.lbl_nomUsr.Appearance.Options.UseFont = True
        Me.lbl_nomUsr.Appearance.Options.UseForeColor = True
        Me.lbl_nomUsr.Location = New System.Drawing.Point(65, 32)
        Me.lbl_nomUsr.Name = "lbl_nomUsr"
        Me.lbl_nomUsr.Size = New System.Drawing.Size(52, 16)
        Me.lbl_nomUsr.TabIndex = 3
        Me.lbl_nomUsr.Text = "Login :"
        '
        'lbl_Password
        '
        Me.lbl_Password.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl_Password.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.lbl_Password.Appearance.Options.UseFont = True
        Me.lbl_Password.Appearance.Options.UseForeColor = True
        Me.lbl_Password.Location = New System.Drawing.Point(43, 62)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(74, 16)
        Me.lbl_Password.TabIndex = 4
        Me.lbl_Password.Text = "Contraseña:"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Delete_32x32
        Me.btn_Cancel.Location = New System.Drawing.Point(167, 111)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(94, 25)
        Me.btn_Cancel.TabIndex = 7
        Me.btn_Cancel.Text = "Ca&ncelar"
        '
        'btn_Aceptar
        '
        Me.btn_Aceptar.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Save_32x32
        Me.btn_Aceptar.Location = New System.Drawing.Point(69, 111)
        Me.btn_Aceptar.Name = "btn_Aceptar"
        Me.btn_Aceptar.Size = New System.Drawing.Size(92, 25)
        Me.btn_Aceptar.TabIndex = 6
        Me.btn_Aceptar.Text = "&Aceptar"
        '
        'lblProjectName
        '
        Me.lblProjectName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Bold)
        Me.lblProjectName.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.lblProjectName.Appearance.Options.UseFont = True
        Me.lblProjectName.Appearance.Options.UseForeColor = True
        Me.lblProjectName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblProjectName.Location = New System.Drawing.Point(35, 10)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(288, 18)
        Me.lblProjectName.TabIndex = 8
        Me.lblProjectName.Text = "Nombre del proyecto"
        '
        'btn_ChangeProject
        '
        Me.btn_ChangeProject.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ChangeProject.Appearance.Options.UseFont = True
        Me.btn_ChangeProject.ImageOptions.Image = CType(resources.GetObject("btn_ChangeProject.Image"), System.Drawing.Image)
        Me.btn_ChangeProject.Location = New System.Drawing.Point(5, 9)
        Me.btn_ChangeProject.Name = "btn_ChangeProject"
        Me.btn_ChangeProject.Size = New System.Drawing.Size(24, 23)
        Me.btn_ChangeProject.TabIndex = 13
        Me.btn_ChangeProject.ToolTip = "Cambiar Proyecto"
        '
        'lbl_ForgetPassword
        '
        Me.lbl_ForgetPassword.Location = New System.Drawing.Point(149, 87)
        Me.lbl_ForgetPassword.Name = "lbl_ForgetPassword"
        Me.lbl_ForgetPassword.Size = New System.Drawing.Size(112, 13)
        Me.lbl_ForgetPassword.TabIndex = 14
        Me.lbl_ForgetPassword.Text = "Olvidé mi contraseña"
        '
        'lblCreateUser
        '
        Me.lblCreateUser.Location = New System.Drawing.Point(69, 87)
        Me.lblCreateUser.Name = "lblCreateUser"
        Me.lblCreateUser.Size = New System.Drawing.Size(60, 13)
        Me.lblCreateUser.TabIndex = 15
        Me.lblCreateUser.Text = "Crear Usuario"
        Me.lblCreateUser.Visible = False
        '
        'lblLoginRetries
        '
        Me.lblLoginRetries.AutoSize = True
        Me.lblLoginRetries.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLoginRetries.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoginRetries.Location = New System.Drawing.Point(120, 3)
        Me.lblLoginRetries.Name = "lblLoginRetries"
        Me.lblLoginRetries.Size = New System.Drawing.Size(129, 13)
        Me.lblLoginRetries.TabIndex = 16
        Me.lblLoginRetries.Text = "No. de intentos restantes:"
        Me.lblLoginRetries.Visible = False
        '
        'txt_Password
        '
        Me.txt_Password.Location = New System.Drawing.Point(123, 59)
        Me.txt_Password.MaximumSize = New System.Drawing.Size(100, 22)
        Me.txt_Password.MinimumSize = New System.Drawing.Size(138, 22)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Password.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions2.ImageIndex = 0
        EditorButtonImageOptions2.ImageList = Me.ImageCollection
        Me.txt_Password.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txt_Password.Properties.MaxLength = 50
        Me.txt_Password.Properties.UseSystemPasswordChar = True
        Me.txt_Password.Size = New System.Drawing.Size(138, 22)
        Me.txt_Password.TabIndex = 5
        '
        'panelControlBottom
        '
        Me.panelControlBottom.Controls.Add(Me.lblProjectName)
        Me.panelControlBottom.Controls.Add(Me.btn_ChangeProject)
        Me.panelControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelControlBottom.Location = New System.Drawing.Point(0, 148)
        Me.panelControlBottom.Name = "panelControlBottom"
        Me.panelControlBottom.Size = New System.Drawing.Size(313, 39)
        Me.panelControlBottom.TabIndex = 17
        '
        'xLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(313, 187)
        Me.Controls.Add(Me.panelControlBottom)
        Me.Controls.Add(Me.lblLoginRetries)
        Me.Controls.Add(Me.lblCreateUser)
        Me.Controls.Add(Me.lbl_ForgetPassword)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Aceptar)
        Me.Controls.Add(Me.lbl_Password)
        Me.Controls.Add(Me.lbl_nomUsr)
        Me.Controls.Add(Me.txt_Usr)
        Me.Controls.Add(Me.txt_Password)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("xLogin.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entrada al Sistema"
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Usr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelControlBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_Usr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_nomUsr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl_Password As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btn_Cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Aceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblProjectName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btn_ChangeProject As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_ForgetPassword As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents lblCreateUser As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents lblLoginRetries As Label
    Friend WithEvents txt_Password As ButtonEdit
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents panelControlBottom As PanelControl
End Class
End Namespace
