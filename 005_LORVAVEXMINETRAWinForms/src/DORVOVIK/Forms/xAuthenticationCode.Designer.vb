Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xAuthenticationCode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xAuthenticationCode))
        Me.PanelControl_Title = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl_Title = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton_login = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl_text = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit_Code = New DevExpress.XtraEditors.TextEdit()
        Me.Label_subtitle1 = New System.Windows.Forms.Label()
        Me.HyperlinkLabelControl_restart_session = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.Label_subtitle2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelControl_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_Title.SuspendLayout()
        CType(Me.TextEdit_Code.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl_Title
        '
        Me.PanelControl_Title.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelControl_Title.Appearance.Options.UseBackColor = True
        Me.PanelControl_Title.Controls.Add(Me.LabelControl_Title)
        Me.PanelControl_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl_Title.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl_Title.Name = "PanelControl_Title"
        Me.PanelControl_Title.Size = New System.Drawing.Size(336, 34)
        Me.PanelControl_Title.TabIndex = 0
        '
        'LabelControl_Title
        '
        Me.LabelControl_Title.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl_Title.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelControl_Title.Appearance.Options.UseFont = True
        Me.LabelControl_Title.Appearance.Options.UseForeColor = True
        Me.LabelControl_Title.Appearance.Options.UseTextOptions = True
        Me.LabelControl_Title.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl_Title.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl_Title.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl_Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl_Title.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl_Title.Name = "LabelControl_Title"
        Me.LabelControl_Title.Size = New System.Drawing.Size(332, 30)
        Me.LabelControl_Title.TabIndex = 0
        Me.LabelControl_Title.Text = "Autenticación"
        '
        'SimpleButton_login
        '
        Me.SimpleButton_login.ImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Default_Logo_16x16__1_
        Me.SimpleButton_login.Location = New System.Drawing.Point(126, 117)
        Me.SimpleButton_login.Name = "SimpleButton_login"
        Me.SimpleButton_login.Size = New System.Drawing.Size(92, 30)
        Me.SimpleButton_login.TabIndex = 9
        Me.SimpleButton_login.Text = "Aceptar"
        '
        'LabelControl_text
        '
        Me.LabelControl_text.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl_text.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl_text.Appearance.Options.UseFont = True
        Me.LabelControl_text.Appearance.Options.UseForeColor = True
        Me.LabelControl_text.Location = New System.Drawing.Point(45, 92)
        Me.LabelControl_text.Name = "LabelControl_text"
        Me.LabelControl_text.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl_text.TabIndex = 8
        Me.LabelControl_text.Text = "Código:"
        '
        'TextEdit_Code
        '
        Me.TextEdit_Code.Location = New System.Drawing.Point(109, 89)
        Me.TextEdit_Code.Name = "TextEdit_Code"
        Me.TextEdit_Code.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit_Code.Properties.Appearance.Options.UseFont = True
        Me.TextEdit_Code.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TextEdit_Code.Properties.MaxLength = 5
        Me.TextEdit_Code.Size = New System.Drawing.Size(138, 22)
        Me.TextEdit_Code.TabIndex = 7
        '
        'Label_subtitle1
        '
        Me.Label_subtitle1.AutoSize = True
        Me.Label_subtitle1.Location = New System.Drawing.Point(57, 48)
        Me.Label_subtitle1.Name = "Label_subtitle1"
        Me.Label_subtitle1.Size = New System.Drawing.Size(238, 26)
        Me.Label_subtitle1.TabIndex = 10
        Me.Label_subtitle1.Text = "Se ha enviado un código de autentificación" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a su correo electron" & _
    "ico. Por favor revíselo."
        '
        'HyperlinkLabelControl_restart_session
        '
        Me.HyperlinkLabelControl_restart_session.Location = New System.Drawing.Point(133, 161)
        Me.HyperlinkLabelControl_restart_session.Name = "HyperlinkLabelControl_restart_session"
        Me.HyperlinkLabelControl_restart_session.Size = New System.Drawing.Size(77, 13)
        Me.HyperlinkLabelControl_restart_session.TabIndex = 11
        Me.HyperlinkLabelControl_restart_session.Text = "Reenviar código"
        '
        'Label_subtitle2
        '
        Me.Label_subtitle2.AutoSize = True
        Me.Label_subtitle2.Location = New System.Drawing.Point(254, 94)
        Me.Label_subtitle2.Name = "Label_subtitle2"
        Me.Label_subtitle2.Size = New System.Drawing.Size(35, 13)
        Me.Label_subtitle2.TabIndex = 12
        Me.Label_subtitle2.Text = "5 min."
        '
        'Timer1
        '
        '
        'xAuthenticationCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 211)
        Me.Controls.Add(Me.Label_subtitle2)
        Me.Controls.Add(Me.HyperlinkLabelControl_restart_session)
        Me.Controls.Add(Me.Label_subtitle1)
        Me.Controls.Add(Me.SimpleButton_login)
        Me.Controls.Add(Me.LabelControl_text)
        Me.Controls.Add(Me.TextEdit_Code)
        Me.Controls.Add(Me.PanelControl_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("xAuthenticationCode.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Glyphs
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xAuthenticationCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Doble Autenticación - Error"
        CType(Me.PanelControl_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_Title.ResumeLayout(False)
        CType(Me.TextEdit_Code.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelControl_Title As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl_Title As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton_login As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl_text As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEdit_Code As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label_subtitle1 As Windows.Forms.Label
    Friend WithEvents HyperlinkLabelControl_restart_session As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents Label_subtitle2 As Windows.Forms.Label
    Friend WithEvents Timer1 As Windows.Forms.Timer
End Class
End Namespace
