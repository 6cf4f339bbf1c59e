' A login dialog that checks a typed login and password with CLS_USUARIO, applies the user's date,
' weekday and time-of-day limits, and only then copies the full record into the user object the
' form holds. The result is read through Usuario: Existe tells whether the login succeeded, and
' bSalir tells whether Cancel was pressed. Obligatorio decides what a failed attempt does: it
' either keeps the form open with a warning or closes it with the user marked as level 99 and not
' existing. In both text boxes, Enter moves to the next control and F1 calls the help routine.
Namespace Forms
Public Class Login

    ''' <summary>
    ''' The fields of this object are assigned one by one, on both success and failure, rather than
    ''' the object being replaced with the fetched record.
    ''' </summary>
    Private mUsuario As Classes.CLS_USUARIO
    ''' <summary>
    ''' Only Cancel sets this flag. A successful login or a non-mandatory failure closes the form
    ''' with it still False, so a caller can tell a deliberate cancel from the other closes.
    ''' </summary>
    Public bSalir As Boolean = False
    ''' <summary>
    ''' Both constructors set this to True, so a failed login stays on the form unless the property
    ''' is set to False.
    ''' </summary>
    Private mObligatorio As Boolean

    Public Sub New()
        Me.InitializeComponent()
        mUsuario = New Classes.CLS_USUARIO
        mObligatorio = True
    End Sub

    ''' <summary>
    ''' Takes the user object to fill instead of creating a new one.
    ''' </summary>
    Public Sub New(ByVal usr As Classes.CLS_USUARIO)
        Me.InitializeComponent()
        mUsuario = usr
        mObligatorio = True
    End Sub

    Public ReadOnly Property Usuario() As Classes.CLS_USUARIO
        Get
            Return mUsuario
        End Get
    End Property

    Public Property Obligatorio() As Boolean
        Get
            Return mObligatorio
        End Get
        Set(ByVal value As Boolean)
            mObligatorio = value
        End Set
    End Property

#Region "Eventos"

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The typed pair is checked first, and the full record is then fetched by login alone.
        If Classes.CLS_USUARIO.ExistUsuario_(txtLogin.Text, txtPass.Text) Then
            Dim us As Classes.CLS_USUARIO = Classes.CLS_USUARIO.GetUsuaurioByLogin_(txtLogin.Text)
            ' The limits are checked before anything is copied: a refused user leaves mUsuario as
            ' it was, and the form stays open.
            If Not ValidarLimitaciones(us) Then Exit Sub
            'CLS_USUARIO con los datos completos
            mUsuario.ID = us.ID
            mUsuario.Nombre = us.Nombre
            mUsuario.Iniciales = us.Iniciales
            mUsuario.Login = us.Login
            mUsuario.Password = us.Password
            mUsuario.Nivel = us.Nivel
            mUsuario.Puesto = us.Puesto
            mUsuario.Correo = us.Correo
            mUsuario.DiaInicio = us.DiaInicio
            mUsuario.DiaFin = us.DiaFin
            mUsuario.HoraInicial = us.HoraInicial
            mUsuario.HoraFinal = us.HoraFinal
            mUsuario.MinutoInicial = us.MinutoInicial
            mUsuario.MinutoFinal = us.MinutoFinal
            mUsuario.Domingo = us.Domingo
            mUsuario.Lunes = us.Lunes
            mUsuario.Martes = us.Martes
            mUsuario.Miercoles = us.Miercoles
            mUsuario.Jueves = us.Jueves
            mUsuario.Viernes = us.Viernes
            mUsuario.Sabado = us.Sabado
            ' Existe is set to True here rather than copied from the fetched record.
            mUsuario.Existe = True
            mUsuario.Permisos = us.Permisos
            mUsuario.GroupId = us.GroupId
            mUsuario.GroupCode = us.GroupCode
            mUsuario.PositionCode = us.PositionCode

            ' The form closes here only when the limits passed, because a refusal leaves through
            ' Exit Sub above.
            Me.Close()

        Else
            ' On failure the typed values are kept and Nivel 99 with Existe False marks the
            ' attempt as failed. All other fields keep whatever the object already held.
            mUsuario.Login = txtLogin.Text
            mUsuario.Password = txtPass.Text
            mUsuario.Nivel = 99
            mUsuario.Existe = False
            ' When login is mandatory, the form warns and stays open with focus on the password.
            ' Otherwise it closes and hands back the failed user.
            If mObligatorio Then
                MessageBox.Show("Usuario o Password inválidos.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPass.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        bSalir = True
        Me.Close()
    End Sub

    Private Sub txtLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLogin.KeyPress
        ' Chr(Keys.Enter) is the carriage-return character. ProcessTabKey(True) moves forward in
        ' the tab order, so Enter behaves like Tab.
        If e.KeyChar = Chr(Keys.Enter) Then
            Me.ProcessTabKey(True)
        End If
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Me.ProcessTabKey(True)
        End If
    End Sub

    Private Sub txtPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPass.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Passes an empty string as the second argument, whereas the login box passes a user
            ' object with Nivel 1.
            Funciones.ayudaF1_(txtPass, "")
        End If
    End Sub

    Private Sub txtLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogin.KeyDown
        ' The object is built on every key press, though it is only used for F1.
        Dim Obj As New Classes.CLS_USUARIO
        Obj.Nivel = 1
        If e.KeyCode = Keys.F1 Then
            Funciones.ayudaF1_(txtLogin, Obj)
        End If
    End Sub

    Private Sub txtLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogin.GotFocus
        ' Selecting all on focus lets new typing replace the old text.
        txtLogin.SelectAll()
    End Sub

    Private Sub txtPass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPass.GotFocus
        txtPass.SelectAll()
    End Sub

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Checks run in a fixed order: day of month, then weekday, then time of day. The first one
    ''' that fails shows its own message and returns False.
    ''' </summary>
    Private Function ValidarLimitaciones(ByVal usIn As Classes.CLS_USUARIO) As Boolean
        Try
            Dim Rs As Boolean = True
            ' The return value is set to True before any check, so when an exception is caught
            ' below, the function shows the error and returns True.
            ValidarLimitaciones = Rs
            Dim dtFecha As New DateTime

            dtFecha = Now
            ' The range is inclusive at both ends. For example, with DiaInicio 1 and DiaFin 15,
            ' day 15 passes and day 20 is refused.
            If dtFecha.Day < usIn.DiaInicio Or dtFecha.Day > usIn.DiaFin Then
                MessageBox.Show("No tienes permiso para utilizar el programa en esta fecha, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            dtFecha = Now
            Dim dia As DayOfWeek = dtFecha.DayOfWeek
            ' Each weekday is checked against its own flag. A False flag refuses the login, and a
            ' True flag falls through to the time check.
            Select Case dia
                Case DayOfWeek.Sunday
                    If usIn.Domingo = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Monday
                    If usIn.Lunes = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Tuesday
                    If usIn.Martes = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Wednesday
                    If usIn.Miercoles = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Thursday
                    If usIn.Jueves = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Friday
                    If usIn.Viernes = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Saturday
                    If usIn.Sabado = False Then
                        MessageBox.Show("No tienes permiso para utilizar el programa en este día, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
            End Select

            ' The times are compared as zero-padded 24-hour "HH:mm" strings of equal length, so
            ' string order matches clock order. For example, HoraInicial 8 and MinutoInicial 30
            ' give "08:30", and HoraFinal 17 and MinutoFinal 0 give "17:00".
            Dim TimeNow As String = Format(Now, "HH:mm")
            Dim TimeInicio As String = Format(usIn.HoraInicial, "00") & ":" & Format(usIn.MinutoInicial, "00")
            Dim TimeFinal As String = Format(usIn.HoraFinal, "00") & ":" & Format(usIn.MinutoFinal, "00")
            ' Both ends are inclusive and seconds are dropped. With the range above, 17:00:59
            ' reads "17:00" and passes, while 17:01 is refused.
            If (TimeNow < TimeInicio) Or (TimeNow > TimeFinal) Then
                MessageBox.Show("No tienes permiso para utilizar el programa en este horario, comunicate con el administrador.", "SSC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            Return Rs
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Function

#End Region

    Private Sub txtLogin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogin.TextChanged

    End Sub

End Class
End Namespace
