' The members that the configuration wizard's other parts (xESC320010, .ClientSettings and .ThemeAndCulture) call.
' The constructor runs the designer's InitializeComponent and joins the Load and FormClosed handlers
' (written without Handles). The editors the code names and no designer lays out are declared here with the type
' their use asks for; the designer's FTP password box and its layout item are declared too. Controls named twice are
' one control: ProxyConfigControl and ProxySetting are the proxy page's ctlProxyConfiguration, butSkin is SkinComboBox.
Namespace Welravia.Forms
Partial Public Class xESC320010

    ''' <summary>The property of each bound editor whose binding is committed before saving.</summary>
    Private Const cNC_WELRAVIA As String = "EditValue"
    Private Const VIS_MSG_000016_01 As String = "Ocurrió el siguiente error: {0}"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf xESC320010_Load
        AddHandler Me.FormClosed, AddressOf xESC320010_FormClosed
    End Sub

    Friend WithEvents txtContraseña As DevExpress.XtraEditors.TextEdit
    Friend WithEvents itemContraseña As DevExpress.XtraLayout.LayoutControlItem

    ' Connection page (xESC320010.vb)
    Friend WithEvents WizardPageConnection As New DevExpress.XtraWizard.WizardPage
    Friend WithEvents txtDirectorioLogotipoCliente As New DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtDirectorioArchivosGenerados As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents prilazaKeepOriginal As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtNomHeaderFiles As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDirectorioImagenes As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents spbBackupFreq As New DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spbBackupHour As New DevExpress.XtraEditors.SpinEdit
    Friend WithEvents prilazaEnableBackup As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtBackupFolder As New DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SpinEditBackupFreq As New DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents rgrCountConfigType As New DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lkpCultureFormat As New DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents prilazaUseProxy As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtLogoArchivo As New DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtReportHeader As New DevExpress.XtraEditors.ButtonEdit

    ' Client settings pages (xESC320010.ClientSettings.vb)
    Friend WithEvents CboBackUps As New DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CboCulture As New DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SkinComboBox As New DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CboRadioButtonBackUps As New DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackupAdd As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CboFavorites As New DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CboEmployee As New DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CheckBackUps As New DevExpress.XtraEditors.RadioGroup
    Friend WithEvents BackUpsManagerGroupBox As New DevExpress.XtraEditors.GroupControl
    Friend WithEvents BackUpMemoExEdit As New DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents BitacoraMemoExEdit As New DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents EmailAddress As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents cNumberServer As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents CLS_Port As New DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cProxyServer As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents cUserName As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents CheckBoxSsn As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckBackupEmail As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AutoTheme As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AACUserName As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents ckEmailServer As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckConfiguracion As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PictureCorporative As New DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureFirma As New DevExpress.XtraEditors.PictureEdit

    Friend ReadOnly Property ProxyConfigControl As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
        Get
            Return ctlProxyConfiguration
        End Get
    End Property

    Friend ReadOnly Property ProxySetting As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
        Get
            Return ctlProxyConfiguration
        End Get
    End Property

    Friend ReadOnly Property butSkin As DevExpress.XtraEditors.ComboBoxEdit
        Get
            Return SkinComboBox
        End Get
    End Property

    ''' <summary>
    ''' Applies the theme (and culture) of a user's configuration, as the wizard's own pvConfiguration does.
    ''' </summary>
    Private Sub SetTheme(ByVal config As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo)
        pvConfiguration(config)
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder for the editor that was clicked (the backup folder's when a button was).
    ''' </summary>
    Private Sub SelectFolder(ByVal sender As Object)
        Dim target As Control = If(TypeOf sender Is DevExpress.XtraEditors.TextEdit, DirectCast(sender, Control), txtBackupFolder)
        Using dialog As New FolderBrowserDialog
            dialog.SelectedPath = target.Text
            If dialog.ShowDialog(Me) = DialogResult.OK Then target.Text = dialog.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' The server's backup folder is the chosen backup folder, which the configuration then saves.
    ''' </summary>
    Private Function SendMessage_UpdateBackupServerFolder() As Boolean
        If mclsClientConfData Is Nothing Then Return False
        mclsClientConfData.BackupDirectory = txtBackupFolder.Text.Trim
        Return True
    End Function

End Class
End Namespace
