Imports System.Security.Cryptography
Imports SpreadsheetGear
Imports LORVAVEX.EVRERA.Classes
Imports DevExpress



Namespace Forms
Public Class ChPass


#Region "Propiedades"
    ''' <summary>
    ''' The user whose stored password is checked and replaced. Only the second and third
    ''' constructors set it, and both ok() and BtnAceptar_Click read it.
    ''' </summary>
    Dim mUSUARIO As CLS_USUARIO
    ''' <summary>
    ''' This field has no declared type, so the login() call in Button1_Click is resolved late-bound
    ''' at run time against whatever object the third constructor received.
    ''' </summary>
    Dim formPermisivos
#End Region

#Region "Constructores"
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub New(ByVal mUSUARIO As CLS_USUARIO)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        Me.mUSUARIO = mUSUARIO

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Public Sub New(ByVal mUSUARIO As CLS_USUARIO, formPermisivos As Object)
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        Me.mUSUARIO = mUSUARIO
        Me.formPermisivos = formPermisivos
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
#End Region

#Region "Handles"

    Private Sub ChPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region


#Region "Atajos"

    ''' <summary>
    ''' Enter is turned into a TAB keystroke, so the user can step from field to field with the
    ''' Return key.
    ''' </summary>
    Private Sub ChPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            Global.LORVAVEX.EVRERA.Components.Keysend.Sendkey("{TAB}", 0)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure. That failure shows its alert,
    ''' focuses and selects the offending box, and returns False. The current-password check trims
    ''' both sides and ignores case, so stored "Abc1 " matches typed "abc1".
    ''' </summary>
    Private Function ok() As Boolean
        If Me.TBoxOldPass.Text.Trim = String.Empty Then
            MessageBox.Show("Inserte su Contraseña actual",
                             "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TBoxOldPass.Focus() : TBoxOldPass.SelectAll()
            Return False
        ElseIf UCase(Me.TBoxOldPass.Text.Trim) <> UCase(Me.mUSUARIO.Password.Trim) Then
            MessageBox.Show("Su clave actual no corresponde con la almacenada",
                              "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TBoxOldPass.Focus() : TBoxOldPass.SelectAll()
            Return False
        ElseIf Me.TBoxNewPass1.Text.Trim = String.Empty Then
            MessageBox.Show("Inserte Contraseña nueva (en el primer campo)",
                              "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TBoxNewPass1.Focus() : TBoxNewPass1.SelectAll()
            Return False
        ElseIf Me.TBoxNewPass2.Text.Trim = String.Empty Then
            MessageBox.Show("Inserte Contraseña nueva (en el segundo campo)",
                               "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TBoxNewPass2.Focus() : TBoxNewPass2.SelectAll()
            Return False
        ElseIf UCase(Me.TBoxNewPass1.Text) <> UCase(Me.TBoxNewPass2.Text) Then
            MessageBox.Show("Las nuevas contraseñas ingresadas no coinciden",
                               "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TBoxNewPass2.Focus() : TBoxNewPass2.SelectAll()
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        Try
            ' A failed validation leaves the form open so the user can correct the highlighted
            ' box.
            If Not Me.ok() Then Exit Sub
            ' The existence check uses the login and password already held in mUSUARIO, not the
            ' typed text. The new password is then passed exactly as typed in the first box,
            ' untrimmed.
            If CLS_USUARIO.ExistUsuario_(Me.mUSUARIO.Login, Me.mUSUARIO.Password) Then
                Me.mUSUARIO.SetPassword(Me.TBoxNewPass1.Text)
                ' The form is hidden before the result message and disposed afterwards in both
                ' branches. An exception thrown before Dispose skips it, and the catch only shows
                ' the message.
                Me.Hide()
                MessageBox.Show("Ha cambiado la clave con exito!",
                                "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.Hide()
                MessageBox.Show("Problemas con el usuario : ",
                            "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Me.Dispose(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' Closes the form without changing anything.
        Me.Dispose(True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinuar.Click
        ' Does nothing unless a caller-supplied object was given through the third constructor.
        If formPermisivos IsNot Nothing Then formPermisivos.login()
    End Sub
End Class
End Namespace
