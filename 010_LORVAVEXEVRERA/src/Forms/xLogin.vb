' A login dialog that checks the typed login and password through CLS_USUARIO, loads that user's
' full record, and refuses entry outside the user's allowed days and hours. On success it copies
' the loaded record field by field into the object held in _Usuario, then closes. On a bad login
' it records the attempt in that same object, with Existe False and level 99; Obligatorio decides
' whether the form stays open or closes. The caller reads Usuario, and bSalir for a cancel, after
' the form is closed.
Imports LORVAVEX.EVRERA.Classes
Namespace Forms
Public Class xLogin

    Public ReadOnly Property Usuario() As CLS_USUARIO
        Get
            Return _Usuario
        End Get
    End Property
    ''' <summary>
    ''' Set only by the constructors; the form fills this object and never replaces it, so Usuario
    ''' returns the same reference it was given.
    ''' </summary>
    Private _Usuario As CLS_USUARIO
    ''' <summary>
    ''' Set True only by the Cancel button. Closing the window any other way leaves it False, so a
    ''' caller must also check Usuario.Existe.
    ''' </summary>
    Public bSalir As Boolean = False

    ''' <summary>
    ''' Both constructors set this True. When True, a bad login shows a message and keeps the form
    ''' open. When False, a bad login closes the form with the failed attempt recorded.
    ''' </summary>
    Public Property Obligatorio() As Boolean
        Get
            Return _Obligatorio
        End Get
        Set(ByVal value As Boolean)
            _Obligatorio = value
        End Set
    End Property
    Private _Obligatorio As Boolean


    Public Sub New()

        InitializeComponent()
        Me._Usuario = New CLS_USUARIO
        Me._Obligatorio = True
    End Sub
    ''' <summary>
    ''' The form fills the object passed here instead of making its own.
    ''' </summary>
    Public Sub New(ByVal usr As CLS_USUARIO)

        InitializeComponent()
        Me._Usuario = usr
        Me._Obligatorio = True

    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Dim objUsuario As CLS_USUARIO
        ' Credentials are checked with both texts, but the full record is then loaded by login
        ' alone.
        If CLS_USUARIO.ExistUsuario_(txtUsuario.Text, txtContraseña.Text) Then
            objUsuario = CLS_USUARIO.GetUsuaurioByLogin_(txtUsuario.Text)
            ' The schedule is checked before anything is copied: a refused user leaves the
            ' caller's object as it was, and the form stays open.
            If Not validaHorario_(objUsuario) Then Return
            ' Each field is copied into the existing object rather than swapping the reference, so
            ' whoever holds _Usuario sees the result. A new CLS_USUARIO property has to be added
            ' to this list by hand or it stays unset.
            Me._Usuario.ID = objUsuario.ID
            Me._Usuario.Nombre = objUsuario.Nombre
            Me._Usuario.Iniciales = objUsuario.Iniciales
            Me._Usuario.Login = objUsuario.Login
            Me._Usuario.Password = objUsuario.Password
            Me._Usuario.Nivel = objUsuario.Nivel
            Me._Usuario.Puesto = objUsuario.Puesto
            Me._Usuario.Correo = objUsuario.Correo

            Me._Usuario.DiaInicio = objUsuario.DiaInicio
            Me._Usuario.DiaFin = objUsuario.DiaFin
            Me._Usuario.HoraInicial = objUsuario.HoraInicial
            Me._Usuario.HoraFinal = objUsuario.HoraFinal
            Me._Usuario.MinutoInicial = objUsuario.MinutoInicial
            Me._Usuario.MinutoFinal = objUsuario.MinutoFinal

            Me._Usuario.Domingo = objUsuario.Domingo
            Me._Usuario.Lunes = objUsuario.Lunes
            Me._Usuario.Martes = objUsuario.Martes
            Me._Usuario.Miercoles = objUsuario.Miercoles
            Me._Usuario.Jueves = objUsuario.Jueves
            Me._Usuario.Viernes = objUsuario.Viernes
            Me._Usuario.Sabado = objUsuario.Sabado

            ' Existe is set here, not copied from the loaded record; it is the caller's success
            ' flag.
            Me._Usuario.Existe = True

            Me._Usuario.Permisos = objUsuario.Permisos

            Me._Usuario.GroupId = objUsuario.GroupId
            Me._Usuario.GroupCode = objUsuario.GroupCode
            Me._Usuario.PositionCode = objUsuario.PositionCode


            Me.Close()

        Else
            ' A failed attempt keeps what was typed and sets level 99.
            Me._Usuario.Login = txtUsuario.Text
            Me._Usuario.Password = txtContraseña.Text
            Me._Usuario.Nivel = 99
            Me._Usuario.Existe = False
            If Me._Obligatorio = True Then
                MessageBox.Show("El usuario indicado no es válido.", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The shared GotFocus handler selects the whole password, so the retyped one
                ' replaces it.
                txtContraseña.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.bSalir = True
        Me.Close()
    End Sub

    Private Sub txtUsuario_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtUsuario.GotFocus, txtContraseña.GotFocus
        ' This handler serves both text boxes; SelectAll is called late-bound on sender.
        sender.SelectAll()
    End Sub

    Private Sub txtUsuario_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtUsuario.KeyDown
        ' A new user object with Nivel 1 is passed to ayudaF1_; the password box instead passes a
        ' form name.
        Dim u As New CLS_USUARIO
        u.Nivel = 1
        If e.KeyCode = Keys.F1 Then ayudaF1_(txtUsuario, u)
    End Sub

    Private Sub txtUsuario_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsuario.KeyPress, txtContraseña.KeyPress
        With e
            ' Enter acts like Tab, moving to the next control in tab order.
            If .KeyChar = ControlChars.Cr Then Me.ProcessTabKey(True)
        End With
    End Sub

    Private Sub txtContraseña_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtContraseña.KeyDown
        If e.KeyCode = Keys.F1 Then ayudaF1_(txtContraseña, "frmLogin")
    End Sub
    ''' <summary>
    ''' Three checks run in order: day of month, weekday flag, then time of day. The first that
    ''' fails shows its own message and returns False. Only a pass through all three reaches Return
    ''' True.
    ''' </summary>
    Private Function validaHorario_(ByVal u As CLS_USUARIO) As Boolean
        Dim fecha As Date
        Dim dia As DayOfWeek
        Try
            validaHorario_ = True
            fecha = Date.Now
            ' The range is inclusive. With DiaInicio 1 and DiaFin 15, the 15th passes and the 16th
            ' is refused.
            If fecha.Day < u.DiaInicio Or fecha.Day > u.DiaFin Then
                MessageBox.Show("El usuario no puede ingresar al sistema en esta fecha", _
                                "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            fecha = Date.Now
            dia = fecha.DayOfWeek
            ' Each weekday is tied to one flag. The empty branch lets the check continue to the
            ' time window.
            Select Case dia
                Case DayOfWeek.Sunday
                    If u.Domingo = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Monday
                    If u.Lunes = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Tuesday
                    If u.Martes = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Wednesday
                    If u.Miercoles = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Thursday
                    If u.Jueves = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Friday
                    If u.Viernes = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case DayOfWeek.Saturday
                    If u.Sabado = True Then
                        'Puede pasar
                    Else
                        MessageBox.Show("El usuario no puede ingresar al sistema en este día", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
            End Select
            'validación horario
            Dim actual As String = Format(Now, "HH:mm")
            ' Both bounds are built as zero-padded "HH:mm" text, so comparing strings matches
            ' clock order. HoraInicial 8 with MinutoInicial 5 gives "08:05".
            Dim hi As String = Format(u.HoraInicial, "00") + ":" + Format(u.MinutoInicial, "00")
            Dim hf As String = Format(u.HoraFinal, "00") + ":" + Format(u.MinutoFinal, "00")
            ' Both bounds are inclusive. With a window of "08:05" to "17:30", 17:30 is allowed and
            ' 17:31 is refused.
            If actual < hi Or actual > hf Then
                MessageBox.Show("El usuario no puede ingresar al sistema en este horario", "Sistema Syvolor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error durante la lectura del horario" + ex.Message)
        End Try
    End Function

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDerechosReservados.DataBindings.Add("Text", [GLOBAL].CONFIG, "DERECHOSRESERVADOS")
    End Sub
End Class
End Namespace
