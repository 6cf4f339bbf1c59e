' A WinForms dialog that checks a typed verification code against the Code property and closes
' with DialogResult.OK on a match, giving a five-minute window shown by a one-second-style
' countdown in Timer1. Wrong entries use up a counter of three attempts. After the last one, or
' when the restart link is clicked, a new five-character hex code is made, emailed to Email using
' the SMTP settings from the client configuration, and the window and timer restart. _Enabled is
' shared by both click handlers so that a second click is ignored while one is still running.
Imports DevExpress.XtraEditors

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace DORVOVIK.Forms
Public Class xAuthenticationCode
    Private _ConexionInfo As CLS_WelraviaConfigurationInfo
    Private _EndTime As Date
    ''' <summary>
    ''' Set to False while a handler runs and back to True in its Finally block.
    ''' </summary>
    Private _Enabled As Boolean = True
    ''' <summary>
    ''' Attempts left before a new code is sent: wrong entries take it 3→2→1, and the third wrong
    ''' entry finds it at 1 and triggers a resend.
    ''' </summary>
    Private _Intents As Integer = 3

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Code As String
    Public Property Email As String

    Private Sub SimpleButton_login_Click(sender As Object, e As EventArgs) Handles SimpleButton_login.Click
        If _Enabled = True Then
            _Enabled = False
            Try
                Dim tmpCode As Object = Nothing
                Dim txcode = TextEdit_Code.Text.Trim
                tmpCode = txcode
                If String.IsNullOrWhiteSpace(tmpCode) Then
                    MessageBox.Show(_01_Mensaje_12, _00_Titulo_General, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' Return still runs the Finally block, so _Enabled is restored.
                    Return
                End If
                If Code = tmpCode Then
                    DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    If _Intents <= 1 Then
                        _Intents = 3
                        MessageBox.Show(_01_Mensaje_13, _00_Titulo_General, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' The restart handler does nothing while _Enabled is False, so it must be
                        ' re-enabled before the direct call below.
                        _Enabled = True
                        HyperlinkLabelControl_restart_session_Click(HyperlinkLabelControl_restart_session, Nothing)
                    Else
                        _Intents -= 1
                        MessageBox.Show(_01_Mensaje_14, _00_Titulo_General, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(_01_Mensaje_15 & ex.Message, _00_Titulo_General, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                _Enabled = True
            End Try
        End If
    End Sub

    Private Sub HyperlinkLabelControl_restart_session_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl_restart_session.Click
        If _Enabled = True Then
            _Enabled = False
            Try
                Me.Code = NewVerificationCode(5)
                _ConexionInfo = New CLS_ClientConfiguration().GetConfig
                Dim bodyEmail = New Text.StringBuilder(_01_Mensaje_16)
                bodyEmail.AppendLine()
                bodyEmail.AppendFormat(_01_Mensaje_17, Code)
                bodyEmail.AppendLine(_01_Mensaje_18)
                bodyEmail.AppendLine(_01_Mensaje_19)
                Dim emails As String() = {Me.Email}
                CLS_Email.SendEmailMessage(_ConexionInfo.SmtpServer, _ConexionInfo.SmtpPort, _ConexionInfo.SmtpLogin, _ConexionInfo.SmtpPass, _ConexionInfo.SmtpLogin, _01_Mensaje_20, emails, _01_Mensaje_02, bodyEmail.ToString, False, True, Nothing, _ConexionInfo.SmtpSSL)
                ' Expiry in Timer1_Tick disables these controls, so a fresh code re-enables them.
                TextEdit_Code.Enabled = True
                SimpleButton_login.Enabled = True
                Label_subtitle2.Text = String.Empty
                ' The new code gets its own five-minute window. Starting the timer again also
                ' covers the case where it stopped at expiry.
                _EndTime = Date.Now.AddMinutes(5)
                Timer1.Start()
                MessageBox.Show(_01_Mensaje_21, _00_Titulo_General, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Catch ex As Exception
                MessageBox.Show(_01_Mensaje_22 & ex.Message)
            Finally
                _Enabled = True
            End Try
        End If
    End Sub

    Private Shared Function NewVerificationCode(length As Integer) As String
        Const digits As String = "0123456789abcdef"
        Dim bytes(length - 1) As Byte
        Using rng = Global.System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Dim chars(length - 1) As Char
        For i As Integer = 0 To length - 1
            ' Only the low four bits of each random byte are kept, as an index into the 16 hex
            ' digits; for example, byte &H3A gives &HA, which is "a".
            chars(i) = digits(bytes(i) And &HF)
        Next
        Return New String(chars)
    End Function

    Private Sub xAuthenticationCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        _EndTime = Date.Now.AddMinutes(5)
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim _now As Date = Date.Now
        Dim ts As TimeSpan = _EndTime - _now
        If ts.TotalSeconds > 0 Then
            ' Shows the minute and second parts of the remaining time, so 4 min 59.6 s displays as
            ' 4 and 59.
            Label_subtitle2.Text = String.Format(_01_Mensaje_23, ts.Minutes, ts.Seconds)
        Else
            ' Once time runs out, entry stays blocked until the restart link issues a new code.
            TextEdit_Code.Enabled = False
            SimpleButton_login.Enabled = False
            Label_subtitle2.Text = _01_Mensaje_24
            Timer1.Stop()
        End If
    End Sub
End Class
End Namespace
