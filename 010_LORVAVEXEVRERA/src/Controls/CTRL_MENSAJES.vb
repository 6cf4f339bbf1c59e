' Windows Forms user control that either writes an internal message to one or more users or
' browses the current user's received messages, depending on the flag passed at construction. In
' compose mode, recipients typed as semicolon-separated initials or names are resolved into three
' parallel arrays. The send handler walks those arrays to save one copy of the message per
' recipient and, where asked, email it. In read mode, Fill binds the controls to the user's
' message table, and a one-shot timer, re-armed by each navigation, marks the shown message as
' read and may offer a read receipt. Leaving raises RegresarClick and disposes the control, which
' stops the timer.
Imports LORVAVEX.EVRERA.Classes

Namespace Controls
Public Class CTRL_MENSAJES

    Public Event RegresarClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Private _User As CLS_USUARIO
    Private MensajeObj As CLS_MENSAJE

    Private dtMensajes As DataTable
    ''' <summary>
    ''' True selects compose mode and False selects read mode; only the two-argument constructor can
    ''' set it to False, so the other constructors always open in compose mode.
    ''' </summary>
    Private flgEmer As Boolean = True
    Private flgHelpCtrl As Boolean = True
    ''' <summary>
    ''' Created only in read mode, so it stays Nothing in compose mode; the Disposed handler checks
    ''' for that before tearing it down.
    ''' </summary>
    Private TimerDate As Timer
    Private Permisos As Integer
    ''' <summary>
    ''' arrUsers, arrMailUsers and arrUseEmail are parallel arrays rebuilt by GetDestino or
    ''' GetDestinoByName; entries 0 to count-1 hold each resolved user's ID, mail address and
    ''' UseEmail value, and one unfilled slot always follows them.
    ''' </summary>
    Private arrUsers() As Integer
    Private arrMailUsers() As String
    Private arrUseEmail() As String

    Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


    End Sub

    Sub New(ByVal User As CLS_USUARIO)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me._User = User
        Me.MensajeObj = New CLS_MENSAJE
    End Sub
    Sub New(ByVal User As CLS_USUARIO, ByVal Escribir As Boolean)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me._User = User
        Me.MensajeObj = New CLS_MENSAJE
        ' Escribir = False makes the load handler open the read-only browse view instead of the
        ' compose view.
        Me.flgEmer = Escribir
    End Sub

    Private Sub CTRL_MENSAJES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Compose mode: the current user is fixed as sender, the browse-only buttons are
            ' disabled and the date label shows today.
            If flgEmer Then
                Me.txtNombreOrigen.Text = Me._User.Nombre
                Me.txtOrigen.Text = Me._User.Nombre
                Me.txtOrigen.Tag = Me._User.ID
                Me.txtOrigen.ReadOnly = True
                Me.btnBorrar.Enabled = False
                Me.btnImprimir.Enabled = False
                Me.btnRedactar.Enabled = False
                Buttons.Visible = False
                Me.lblFechaMensaje.Text = Now.ToLongDateString
                txtDestino.Focus()
            Else
                ' Read mode: the timer fires one second after load, and ShowDates disables it on
                ' its first tick, so it acts as a one-second delay before the shown message is
                ' marked read.
                Me.TimerDate = New Timer
                AddHandler TimerDate.Tick, AddressOf ShowDates
                TimerDate.Interval = 1000
                TimerDate.Enabled = True

                Me.btnEnviar.Enabled = False
                Me.btnBuscarUsuario.Enabled = False
                Me.btnImprimir.Enabled = False
                Me.btnRedactar.Enabled = False


                ' The current user is the recipient of every message shown, so the destination
                ' fields hold their own initials and name, and every field is locked read-only.
                Me.txtDestino.Text = Me._User.Iniciales
                Me.txtNombreDestino.Text = Me._User.Nombre
                Me.Fill()
                Me.txtDestino.ReadOnly = True
                Me.txtNombreDestino.ReadOnly = True
                Me.txtNombreOrigen.ReadOnly = True
                Me.txtOrigen.ReadOnly = True
                Me.prilazaConfirmacion.Enabled = False
                Me.cbxUserEmail.Enabled = False
                Me.pnMensaje.ReadOnly = True
                Me.btnSiguiente.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al abrir la ventana " & ex.Message)
        End Try
    End Sub

    Private Sub btnEnviar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnviar.Click
        Try
            ' Assigning Nothing to an Int32 gives 0, so the later comparison with Nothing is a
            ' test for zero resolved recipients.
            Dim respOrg As Int32 = Nothing
            If Me.txtDestino.Text.Trim.Length = 0 Then
                MessageBox.Show("Debe de ingresar al menos un destinatario", "SIGEI")
                txtDestino.Focus()
                Exit Sub
            Else
                ' Resolves the text again right before sending, so the parallel arrays match what
                ' is in txtDestino now; GetDestino returns 0 both when no entry matched and when
                ' the lookup threw.
                respOrg = GetDestino(txtDestino.Text.Trim)
                If respOrg = Nothing Then
                    MessageBox.Show("ERR (rD)", "SIGEI")
                    txtDestino.Focus()
                    Exit Sub
                End If
            End If

            ' Every field except Destino is set once here; the same MensajeObj is reused for all
            ' recipients, with only Destino changed before each Save.
            MensajeObj.NombreOrigen = Me.txtOrigen.Text
            MensajeObj.Origen = Me.txtOrigen.Tag
            MensajeObj.Sender = Me.txtNombreOrigen.Text
            MensajeObj.Hora = Now.ToShortTimeString
            MensajeObj.TipoMsg = "Mensaje"
            MensajeObj.Status = "No leido"
            MensajeObj.Confirmacion = Me.prilazaConfirmacion.Checked
            MensajeObj.Linea1 = Me.pnMensaje.Text

            ' Example: txtDestino "AB; CD; ZZ" where ZZ is unknown gives respOrg 2, so the loop
            ' saves two copies using arrUsers(0) and arrUsers(1); the trailing empty slot is never
            ' read.
            For index As Integer = 1 To respOrg
                MensajeObj.Destino = arrUsers(index - 1)
                MensajeObj.Save()

                ' Mail goes out when the sender ticked the email box for everyone, or when this
                ' recipient's stored UseEmail value equals 1.
                If Me.cbxUserEmail.Checked Or arrUseEmail(index - 1) = 1 Then SendMailUser(MensajeObj, arrMailUsers(index - 1))
            Next


            MessageBox.Show("Los mensajes se enviaron exitosamente", "SIGEI", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Leaves through the same path as the back button, which raises RegresarClick and
            ' disposes this control.
            Me.btnRegresar.PerformClick()

        Catch ex As Exception
            MessageBox.Show("Error al enviar el mensaje " & ex.Message)
        End Try

    End Sub

    Private Sub btnBuscarUsuario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarUsuario.Click
        flgHelpCtrl = False
        Me.GetUserByInitial()
        flgHelpCtrl = True
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Try
            If dtMensajes.Rows.Count > 0 Then
                ' Uses the binding position shared with the bound controls and the navigation
                ' buttons, so it deletes the message currently on screen; removing the row from
                ' the table moves the bound controls to a neighbouring message. It relies on
                ' dtMensajes, which only Fill creates in read mode.
                Dim dr As DataRow = dtMensajes.Rows(Me.BindingContext(dtMensajes).Position)
                MensajeObj.Id = CInt(dr.Item("Id"))
                MensajeObj.Delete()
                dtMensajes.Rows.Remove(dr)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al tratar de eliminar el mensaje " & ex.Message)
        End Try
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

    End Sub

    Private Sub btnRedactar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRedactar.Click

    End Sub

    Private Sub btnRegresar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegresar.Click
        ' Forwards to the one-argument overload below, which does the raising and disposal.
        Me.btnRegresar_Click(sender)
    End Sub

    Private Sub btnAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnterior.Click
        ' Moves back one message only when not already on the first; the date label is rewritten
        ' in long date form and the timer is re-armed, so ShowDates marks the new message read
        ' after a second.
        If Me.BindingContext(dtMensajes).Position > 0 Then
            Me.BindingContext(dtMensajes).Position -= 1
            If Me.BindingContext(dtMensajes).Position >= 0 Then
                Me.lblFechaMensaje.Text = CDate(dtMensajes.Rows(Me.BindingContext(dtMensajes).Position).Item("Fecha")).ToLongDateString
                TimerDate.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSiguiente.Click
        ' Mirror of btnAnterior_Click: stops at the last row, index Rows.Count - 1.
        If Me.BindingContext(dtMensajes).Position < dtMensajes.Rows.Count - 1 Then
            Me.BindingContext(dtMensajes).Position += 1
            If Me.BindingContext(dtMensajes).Position >= 0 Then
                Me.lblFechaMensaje.Text = CDate(dtMensajes.Rows(Me.BindingContext(dtMensajes).Position).Item("Fecha")).ToLongDateString
                TimerDate.Enabled = True
            End If
        End If
    End Sub

    Private Sub txtDestino_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDestino.KeyDown
        If e.KeyCode = Keys.F4 Then
            flgHelpCtrl = False
            ' The lookup only runs in compose mode, where btnEnviar is enabled.
            If Me.btnEnviar.Enabled Then
                Me.SearchUsers()
            End If
            flgHelpCtrl = True
        End If
    End Sub

    Private Sub txtDestino_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestino.DoubleClick
        flgHelpCtrl = False
        If Me.btnEnviar.Enabled Then
            Me.SearchUsers()
        End If
        flgHelpCtrl = True
    End Sub

    Private Sub txtNombreDestino_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombreDestino.KeyDown
        If e.KeyCode = Keys.F4 Then
            flgHelpCtrl = False
            If Me.btnEnviar.Enabled Then
                Me.GetUserByName()
            End If
            flgHelpCtrl = True
        End If
    End Sub

    Private Sub txtNombreDestino_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombreDestino.DoubleClick
        flgHelpCtrl = False
        If Me.btnEnviar.Enabled Then
            Me.GetUserByName()
        End If
        flgHelpCtrl = True
    End Sub

    Private Sub txtNombreOrigen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombreOrigen.KeyDown
        If e.KeyCode = Keys.F4 Then
            flgHelpCtrl = False
            If Me.btnEnviar.Enabled Then
                Me.GetUserByInitial()
            End If
            flgHelpCtrl = True
        End If
    End Sub

    Private Sub txtNombreOrigen_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombreOrigen.DoubleClick
        flgHelpCtrl = False
        If Me.btnEnviar.Enabled Then
            Me.GetUserByInitial()
        End If
        flgHelpCtrl = True
    End Sub

    Private Sub SearchUsers()
        Try
            ' ayudaMultiplex_ gets the full user list, the typed text as filter, a title and the
            ' column pairs; the string it returns replaces the recipients and is resolved at once,
            ' so txtNombreDestino shows the matching names.
            Dim resp As String = Funciones.ayudaMultiplex_(CLS_USUARIO.GetAllUsuario_, Me.txtDestino.Text.Trim, "Buscar usuario", "Nombre", "string", "Iniciales", "string", String.Empty, String.Empty, String.Empty, String.Empty)

            If resp.Length > 0 Then
                Me.txtDestino.Text = resp
                GetDestino(Me.txtDestino.Text.Trim)
            Else
                Me.txtDestino.Text = String.Empty
                Me.txtNombreDestino.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("Error al buscar el usuario " & ex.Message)
        End Try
    End Sub

    Private Sub GetUserByName()
        Try
            ' Same as SearchUsers with the columns swapped, so the result is treated as names and
            ' resolved through GetDestinoByName, which writes the initials back into txtDestino.
            Dim resp As String = Funciones.ayudaMultiplex_(CLS_USUARIO.GetAllUsuario_, Me.txtNombreDestino.Text.Trim, "Buscar usuario", "Iniciales", "string", "Nombre", "string", String.Empty, String.Empty, String.Empty, String.Empty)
            If resp.Length > 0 Then
                Me.txtNombreDestino.Text = resp
                GetDestinoByName(Me.txtNombreDestino.Text.Trim)
            Else
                Me.txtDestino.Text = String.Empty
                Me.txtNombreDestino.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("Error al buscar el usuario " & ex.Message)
        End Try
    End Sub
    Private Sub GetUserByInitial()
        Try

            Dim dr As DataRow = Nothing
            ' ayudaF4x_ returns the picked row or Nothing; only a non-null row changes
            ' txtNombreOrigen, and it receives that row's Iniciales value.
            dr = Funciones.ayudaF4x_(CLS_USUARIO.GetAllUsuario_, Me.txtNombreOrigen.Text.Trim, "Buscar usuario", "Iniciales", "string", "Nombre", "string", String.Empty, String.Empty, String.Empty, String.Empty)

            If Not dr Is Nothing Then
                Me.txtNombreOrigen.Text = CStr(dr.Item("Iniciales"))
            End If

        Catch ex As Exception
            MessageBox.Show("Error al buscar el usuario " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Read receipt started from ShowDates: if the reader agrees, a new message goes back to the
    ''' original sender, taken from txtOrigen.Tag, which Fill binds to the Sender column of the
    ''' current row.
    ''' </summary>
    Private Sub Add()
        Try
            If MessageBox.Show("Ha confirmado la lectura del mensaje." & vbCrLf & "Desea responder a este mensaje ? ", "SIGEI", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                MensajeObj.Destino = Me.txtOrigen.Tag
                MensajeObj.NombreOrigen = Me._User.Nombre
                MensajeObj.Origen = Me._User.ID
                MensajeObj.Sender = Me._User.Nombre
                MensajeObj.Hora = Now.ToShortTimeString
                MensajeObj.TipoMsg = "Mensaje"
                MensajeObj.Status = "No leido"
                ' Confirmacion is False, so the receipt itself never asks for another receipt.
                MensajeObj.Confirmacion = False
                MensajeObj.Linea1 = "MSJ a " & Me._User.Nombre & " recibido el " & DateTime.Now.ToShortDateString
                MensajeObj.Save()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al enviar el mensaje de confirmación de lectura " & ex.Message)
        End Try
    End Sub

    Private Sub Fill()
        ' Loads the current user's messages; all bindings go through the same BindingContext entry
        ' for dtMensajes, so one Position value drives every bound control, navigation, deletion
        ' and ShowDates.
        dtMensajes = CLS_MENSAJE.GetAllMessageByUser_(Me._User.ID)
        If dtMensajes.Rows.Count > 0 Then
            Me.txtNombreOrigen.DataBindings.Add("text", dtMensajes, "NameSender")
            Me.txtOrigen.DataBindings.Add("text", dtMensajes, "NameSender")
            Me.txtOrigen.DataBindings.Add("tag", dtMensajes, "Sender")
            Me.prilazaConfirmacion.DataBindings.Add("Checked", dtMensajes, "Confirmacion")
            Me.lblFechaMensaje.DataBindings.Add("text", dtMensajes, "Fecha")
            Me.pnMensaje.DataBindings.Add("text", dtMensajes, "Linea1")
            ' Overwrites the bound date with the long date form of the current row's Fecha; the
            ' navigation handlers repeat this after each move.
            Me.lblFechaMensaje.Text = CDate(dtMensajes.Rows(Me.BindingContext(dtMensajes).Position).Item("Fecha")).ToLongDateString
        Else
            ' With no rows, no bindings are added and dtMensajes stays an empty table.
            MessageBox.Show("No hay mensajes para visualizar", "SIGEI", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Private Sub ShowDates(ByVal sender As Object, ByVal e As EventArgs)
        ' Disarmed first so the timer works as a one-shot; the navigation buttons re-enable it.
        TimerDate.Enabled = False
        Dim i As Integer = Me.BindingContext(dtMensajes).Position
        ' A negative position means there is no current row, as with an empty table, and then
        ' nothing is done.
        If i >= 0 Then

            Dim Status As String = dtMensajes.Rows(i).Item("Status")
            Dim conf As Boolean = dtMensajes.Rows(i).Item("Confirmacion")
            ' Only unread messages are processed, so returning to the same message later does
            ' nothing; the receipt prompt appears only when the sender asked for confirmation.
            If Status = "No leido" Then
                If conf Then
                    Add()
                End If
                MensajeObj.Id = dtMensajes.Rows(i).Item("Id")
                MensajeObj.Status = "Leido"
                MensajeObj.UpdateStatus()
                ' Updating the local row as well as the store keeps the read state in step without
                ' reloading the table.
                dtMensajes.Rows(i).Item("Status") = "Leido"
            End If
        End If

    End Sub

    Private Function SendMailUser(ByVal msg As CLS_MENSAJE, ByVal maildest As String) As Integer
        Try
            ' Carriage returns in the body become '#' characters and any "@intro" marker is
            ' removed before mailing; the subject names the sender and the message's Fecha.
            Dim bodyMsg As String = msg.Linea1.Replace(ControlChars.Cr, "#"c)
            Dim bodyMsg1 As String = bodyMsg.Replace("@intro", String.Empty)
            Return Funciones.SendMail("Mensaje recibido de " & msg.Sender & " a las " & msg.Fecha.ToString, maildest, bodyMsg1)
        Catch ex As Exception
            MessageBox.Show("Error en envio de mail a usuario: " & ex.Message)
            ' -1 marks failure; the send loop in btnEnviar_Click does not check the result, so a
            ' failed mail does not stop the remaining recipients.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Resolves typed initials as soon as the field is left, so txtNombreDestino shows the matching
    ''' names before sending; skipped in read mode and for blank text.
    ''' </summary>
    Private Sub txtDestino_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestino.LostFocus
        If Me.btnEnviar.Enabled Then
            Me.lblAyuda.Text = String.Empty
            Try
                If Me.txtDestino.Text.Trim <> String.Empty Then
                    GetDestino(Me.txtDestino.Text.Trim)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al buscar el usuario " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Counterpart for names: resolved names write their initials back into txtDestino.
    ''' </summary>
    Private Sub txtNombreDestino_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombreDestino.LostFocus
        If Me.btnEnviar.Enabled Then
            Me.lblAyuda.Text = String.Empty
            Try
                If Me.txtNombreDestino.Text.Trim <> String.Empty Then
                    GetDestinoByName(Me.txtNombreDestino.Text.Trim)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al buscar el usuario {0}", ex.Message))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Splits the text on ';', looks up each trimmed entry by initials and returns how many
    ''' matched. Each match fills the next slot of the parallel arrays, which then grow by one, so
    ''' after n matches they have n + 1 elements. Example: "AB;XX" with only AB known returns 1,
    ''' leaves arrays of length 2, and sets txtNombreDestino to AB's name followed by "; " and then
    ''' "No encontrado" on its own line.
    ''' </summary>
    Private Function GetDestino(ByVal inicdest As String) As Integer
        Dim disp() As String = inicdest.Split(";"c)
        Dim i As Integer
        Dim count As Integer = 0
        Dim usr As CLS_USUARIO
        Dim msgerr As String = String.Empty
        ' Resetting to one slot on every call keeps an earlier resolution from carrying into a new
        ' send.
        ReDim arrUsers(0)
        ReDim arrMailUsers(0)
        ReDim arrUseEmail(0)
        Try
            Me.Cursor = Cursors.WaitCursor
            For i = 1 To disp.Length
                usr = CLS_USUARIO.GetUsuaurioByIniciales_(disp(i - 1).Trim)
                If usr Is Nothing Then
                    msgerr = msgerr & "No encontrado " & vbCrLf
                Else
                    msgerr += usr.Nombre.Trim & "; "
                    count += 1
                    arrUsers(count - 1) = usr.ID
                    arrMailUsers(count - 1) = usr.Correo
                    arrUseEmail(count - 1) = usr.UseEmail

                    ReDim Preserve arrUsers(count)
                    ReDim Preserve arrMailUsers(count)
                    ReDim Preserve arrUseEmail(count)
                End If
            Next
            Me.txtNombreDestino.Text = msgerr
            Return count
        Catch ex As Exception
            MessageBox.Show("Error al buscar el destino " & ex.Message, "SIGEI")
            ' On error the count is 0, which btnEnviar_Click treats the same as no recipient
            ' found; the arrays may then hold partial results.
            Return 0
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Same steps as GetDestino, but it matches by name and writes each match's initials into
    ''' txtDestino.
    ''' </summary>
    Private Function GetDestinoByName(ByVal namedest As String) As Integer
        Dim disp() As String = namedest.Split(";"c)
        Dim i As Integer
        Dim count As Integer = 0
        Dim usr As CLS_USUARIO
        Dim msgerr As String = String.Empty
        ReDim arrUsers(0)
        ReDim arrMailUsers(0)
        ReDim arrUseEmail(0)
        Try
            Me.Cursor = Cursors.WaitCursor
            For i = 1 To disp.Length
                usr = CLS_USUARIO.GetUserByName_(disp(i - 1).Trim)
                If usr Is Nothing Then
                    msgerr = msgerr & "No encontrado " & vbCrLf
                Else
                    msgerr += usr.Iniciales.Trim & "; "
                    count += 1
                    arrUsers(count - 1) = usr.ID
                    arrMailUsers(count - 1) = usr.Correo
                    arrUseEmail(count - 1) = usr.UseEmail

                    ReDim Preserve arrUsers(count)
                    ReDim Preserve arrMailUsers(count)
                    ReDim Preserve arrUseEmail(count)

                End If
            Next
            Me.txtDestino.Text = msgerr
            Return count
        Catch ex As Exception
            MessageBox.Show("Error al buscar el destino " & ex.Message, "SIGEI")
            Return 0
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub txtDestino_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestino.GotFocus
        If Me.btnEnviar.Enabled Then
            ' The hint in lblAyuda only shows in compose mode and is cleared by the matching
            ' LostFocus handlers.
            Me.lblAyuda.Text = "Iniciales positivas"
        End If
    End Sub

    Private Sub txtNombreDestino_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombreDestino.GotFocus
        If Me.btnEnviar.Enabled Then
            Me.lblAyuda.Text = "Nombre positivo"
        End If
    End Sub

    Private Sub txtNombreOrigen_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombreOrigen.GotFocus
        If Me.btnEnviar.Enabled Then
            Me.lblAyuda.Text = "Nombre positivo"
        End If
    End Sub

    Private Sub txtNombreOrigen_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombreOrigen.LostFocus
        Me.lblAyuda.Text = String.Empty
    End Sub

    Private Sub CTRL_MENSAJES_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape leaves the control the same way as the back button.
            Me.btnRegresar_Click(sender)
        End If
    End Sub
    ''' <summary>
    ''' Raises RegresarClick before disposing, so handlers still see the live control; after this
    ''' call the control is disposed.
    ''' </summary>
    Private Sub btnRegresar_Click(ByVal sender As Object)
        RaiseEvent RegresarClick(sender, New System.EventArgs)
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Stops and detaches the read-mode timer so no tick reaches ShowDates after disposal; in
    ''' compose mode there is no timer to stop.
    ''' </summary>
    Private Sub CTRL_MENSAJES_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Me.TimerDate IsNot Nothing Then
            Me.TimerDate.Enabled = False
            RemoveHandler TimerDate.Tick, AddressOf ShowDates
            Me.TimerDate.Dispose()
        End If
    End Sub
End Class
End Namespace
