' Backs a form for entering, viewing, answering and deleting question rows in tPREGUNTAS, with the
' caller setting Editar, AllowAnswerEdit, Fila, Columnas and the user fields before Load reads
' them. Load picks one of three modes: new capture (Editar) loads the whole table into DataSet,
' view-only locks every field, and answer mode unlocks only the responder, question and answer
' boxes; the last two fill the controls from Fila through cargadatos. Save calls GrabarPregunta,
' which inserts through the adapter and command builder with the folio from ultimafolio, or
' GrabarRespuesta, which runs a parameterized UPDATE by qFolio. GrabarPregunta depends on DataSet
' and DataAdapter, which only the Editar branch of Load creates. Cancel deletes the row by the
' folio in txt_folio.
Imports System.Data.SqlClient
Namespace Forms
Public Class Preguntar
    ''' <summary>
    ''' Row shown in view and answer modes; GrabarPregunta replaces it with the new detached row it
    ''' builds.
    ''' </summary>
    Public Fila As DataRow
    Private fila_subject As DataRow
    ''' <summary>
    ''' Read by index in cargadatos, so it must list the same columns in the same order as Fila.
    ''' </summary>
    Public Columnas As DataColumnCollection
    Public Editar As Boolean
    Public oConn2 As SqlConnection
    Private DataAdapter As SqlDataAdapter
    Private oCmd As New SqlCommand
    Private CmdBuilder As New SqlCommandBuilder
    Private DataSet As DataSet
    Private DataTable As DataTable
    ''' <summary>
    ''' Six slots indexed the way opcionSeleccionada is read; slots 2 and 5 stay Nothing, and the
    ''' change handler skips Nothing entries.
    ''' </summary>
    Private opciones(5) As RadioButton
    ''' <summary>
    ''' Starts at 0, so with no change event the first slot (rbtn100Si) is used when saving.
    ''' </summary>
    Private opcionSeleccionada As Integer = 0
    Public AllowAnswerEdit As Boolean
    Public userInitials As String
    Public userName As String
    Public userLevel As String
    Private isFirstEnter As Boolean = True
    ''' <summary>
    ''' Taken from Fila("Rol") and Fila("ResponsableReview") in cargadatos; the Cancel button's
    ''' permission check compares against them.
    ''' </summary>
    Private rolCaptura As String
    Private iniCaptura As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        opciones(0) = Me.rbtn100Si
        opciones(1) = Me.rbtn100No
        ' Slot 2 is left empty while the later indexes keep their positions, so index 3 means
        ' rbtn70_100 and 4 means rbtn70.
        opciones(2) = Nothing
        opciones(3) = Me.rbtn70_100
        opciones(4) = Me.rbtn70

    End Sub

#Region "Inicio del formulario"

    Private Sub Preguntar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dataProvider As New TextBox
        Me.lbl_tema_conf.Text = String.Empty
        Me.lbl_envia_nombre.Text = String.Empty
        Me.lbl_tema_conf2.Text = String.Empty

        If Me.Editar Then
            Me.oConn2 = New SqlClient.SqlConnection
            Me.oConn2.ConnectionString = [GLOBAL].CONFIG.CONN_STRING_PASS
            ' oConn2 stays open for the form's lifetime and is released in the Disposed handler;
            ' the adapter below opens its own connection from the connection string.
            Me.oConn2.Open()
            Me.oCmd.CommandText = "SELECT * FROM tPREGUNTAS WITH(NOLOCK)"
            Me.DataAdapter = New SqlDataAdapter(oCmd.CommandText, [GLOBAL].CONFIG.CONN_STRING_PASS)
            Try
                Me.DataSet = New DataSet
                ' AddWithKey also loads key and AutoIncrement information into the schema, which
                ' the null-filling loop in GrabarPregunta checks before writing defaults.
                Me.DataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                Me.DataAdapter.Fill(Me.DataSet)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                ' Without a filled table GrabarPregunta could not build a row, so saving is turned
                ' off.
                Me.btn_GUARDAR.Enabled = False
            End Try
            ' The capture box moves up by the hidden folio label, and the buttons move up by the
            ' hidden edit box plus that label.
            Me.gbx_CAPTURA.Top -= Me.lbl_folio.Height
            Me.gbx_BOTONERA.Top = Me.gbx_BOTONERA.Top - Me.gbx_EDICION.Height - Me.lbl_folio.Height
            Me.lbl_mensaje.Top = Me.gbx_BOTONERA.Top
            Dim alto As Integer = Me.Height
            Me.Height = Me.gbx_CAPTURA.Height + Me.gbx_BOTONERA.Height + 45
            ' Moving Top by half the shrink keeps the form centred; for example, a height going
            ' from 500 to 380 moves Top down by 60.
            Me.Top = CInt(Me.Top + (alto - Me.Height) / 2)
            Me.gbx_EDICION.Visible = False
            Me.txt_folio.Visible = False
            Me.lbl_folio.Visible = False
            Me.rbtn100Si.Select()
            Me.txt_no_tema.Select()
            Me.txt_fecha_envio.Visible = False
            Me.txt_hora_envio.Visible = False
            Me.lbl_fecha_envio.Visible = False
            Me.lbl_hora_envio.Visible = False
            Me.lbl_responde.Visible = False
            Me.lbl_responde_nombre.Visible = False
            ' A new question has no stored row yet, so there is nothing to delete.
            Me.btn_CANCELAR.Enabled = False
        Else
            ' Each branch sets which controls are locked before cargadatos fills them, and
            ' cargadatos may then disable more buttons.
            If Not Me.AllowAnswerEdit Then
                '*************** La Pregunta esta cerrada ***************
                Me.BloqueDatosCaptura()
                Me.cargadatos()
            Else
                '*************** La Pregunta esta abierta ***************
                Me.CapturaLaPregunta()
                Me.cargadatos()
            End If
        End If
    End Sub
#End Region

#Region "Boton Guardar"

    Private Sub btn_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GUARDAR.Click
        ' A saved question leaves the form open and cleared for the next one, while a saved answer
        ' closes it only when GrabarRespuesta returns True.
        If Not Me.AllowAnswerEdit Then
            Me.GrabarPregunta()
            Return
        Else
            If Me.GrabarRespuesta Then Me.Dispose()
        End If
    End Sub

#End Region

    Private Function ultimafolio() As Integer
        Dim idsucursal As Integer
        Try
            If Not Me.DataSet Is Nothing Then
                ' Reads the highest qFolio from the server at save time, so rows saved in this
                ' session or inserted elsewhere after Load are counted. Example: a highest
                ' qFolio of 57 gives the new question 58.
                Using conexion As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_PASS)
                    Using comando As New SqlCommand("SELECT ISNULL(MAX(qFolio), 0) FROM tPREGUNTAS", conexion)
                        conexion.Open()
                        idsucursal = CInt(comando.ExecuteScalar())
                    End Using
                End Using
            Else
                Dim Zero As Integer = 0
                idsucursal = Zero
            End If
            ' Returns 0 for a missing DataSet or an empty table. After an error the message is
            ' shown and -1 is returned.
            Return idsucursal
        Catch ex As Exception
            MessageBox.Show("Error consultar Sucursal " & ex.Message)
            Return -1
        End Try
    End Function

#Region "Opciones"
    Private Sub opciones_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtn100Si.CheckedChanged, rbtn100No.CheckedChanged, rbtn70_100.CheckedChanged, rbtn70.CheckedChanged
        ' Scans the slots in index order and stops at the first checked button; if none is
        ' checked, the previous index is kept.
        Dim idx As Integer = 0
        Dim Found As Boolean = False
        While Not Found AndAlso idx < Me.opciones.GetLength(0)
            If Not Me.opciones(idx) Is Nothing AndAlso Me.opciones(idx).Checked Then
                Found = True
                Me.opcionSeleccionada = idx
            End If
            idx += 1
        End While
    End Sub
#End Region

#Region "GET Tema"

    'muestra los datos del tema
    Private Sub txt_no_tema_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_no_tema.DoubleClick
        ' Text properties passed ByRef are copied back by Visual Basic after the call, so a row
        ' picked in daDatos lands in the text box and label.
        Me.daDatos(Me.txt_no_tema.Text, Me.lbl_tema_conf.Text)
    End Sub

    Private Sub txt_no_tema_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_no_tema.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.daDatos(Me.txt_no_tema.Text, Me.lbl_tema_conf.Text)
        End If
    End Sub

    'muestra los datos del tema de la respuesta
    Private Sub txt_no_tema2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_no_tema2.DoubleClick
        Me.daDatos(Me.txt_no_tema2.Text, Me.lbl_tema_conf2.Text)
    End Sub

    Private Sub txt_no_tema2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_no_tema2.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.daDatos(Me.txt_no_tema2.Text, Me.lbl_tema_conf2.Text)
        End If
    End Sub
#End Region

#Region "Utilidades/Preguntar()"
    Private Sub Preguntar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            Dim cadena As String
            cadena = "{TAB}"
            Dim num As Short
            num = 0
            ' Enter anywhere on the form is turned into a {TAB} sequence, moving to the next
            ' control.
            LORVAVEX.EVRERA.Components.Keysend.Sendkey(cadena, num)
        End If
    End Sub

#End Region

#Region "ObtenDatosFolio()"
    Private Sub txt_no_tema_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_no_tema.LostFocus
        Me.lbl_mensaje.Text = String.Empty

        ' Non-numeric text clears the name label, and GrabarPregunta then rejects the empty label.
        If Not IsNumeric(Me.txt_no_tema.Text.Trim) Then
            Me.lbl_tema_conf.Text = String.Empty
        Else
            ' Skipped in view mode, where BloqueDatosCaptura makes the box read-only.
            If Not Me.txt_no_tema.ReadOnly AndAlso Not Trim(Me.txt_no_tema.Text) = String.Empty Then
                ' The typed number is looked up as a folio, and the box is overwritten with that
                ' row's recibe_iniciales. Example: typing 12 shows question 12's recipient
                ' initials and name.
                Dim tabla As DataTable = Me.ConsultaFolio(Trim(Me.txt_no_tema.Text.Trim))
                Try
                    ' An empty result makes Rows(0) throw, and the caught case writes the "No
                    ' existe el Folio" text that both save routines test for.
                    Me.fila_subject = tabla.Rows(0)
                    Me.txt_no_tema.Text = Me.fila_subject("recibe_iniciales")
                    Me.lbl_tema_conf.Text = Me.fila_subject("recibe_nom")
                Catch ex As Exception
                    Me.lbl_tema_conf.Text = "No existe el Folio"
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the first topic box, this lookup has no ReadOnly guard and runs in every mode; both
    ''' handlers share fila_subject.
    ''' </summary>
    Private Sub txt_no_tema2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_no_tema2.LostFocus
        Me.lbl_mensaje.Text = String.Empty

        If Not IsNumeric(Me.txt_no_tema2.Text.Trim) Then
            Me.lbl_tema_conf2.Text = String.Empty
            Return
        End If
        Dim tabla As DataTable = Me.ConsultaFolio(Trim(Me.txt_no_tema2.Text.Trim))
        Try
            Me.fila_subject = tabla.Rows(0)
            Me.txt_no_tema2.Text = Me.fila_subject("recibe_iniciales")
            Me.lbl_tema_conf2.Text = Me.fila_subject("recibe_nom")
        Catch ex As Exception
            Me.lbl_tema_conf2.Text = "No existe el Folio"
        End Try

    End Sub

    ''' <summary>
    ''' Returns an empty table when no row matches; callers rely on Rows(0) throwing in that case.
    ''' </summary>
    Private Function ConsultaFolio(ByVal folio As String) As DataTable
        Dim tabla As New DataTable
        Using conexion As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_PASS)
            Using comando As New SqlCommand("select recibe_iniciales, recibe_nom from tPREGUNTAS WITH(NOLOCK) where qFolio = @qFolio", conexion)
                ' The folio is sent as the trimmed string parameter rather than a converted
                ' number.
                comando.Parameters.AddWithValue("@qFolio", folio)
                Using adaptador As New SqlDataAdapter(comando)
                    adaptador.Fill(tabla)
                End Using
            End Using
        End Using
        Return tabla
    End Function

#End Region

#Region "LimpiaAnterior()"

    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_no_tema.GotFocus, txt_folio.GotFocus, txt_envia_iniciales.GotFocus, txt_no_tema2.GotFocus, txt_fecha_envio.GotFocus, txt_hora_envio.GotFocus, txt_tema_conf.GotFocus, txt_comentario.GotFocus, txt_respuesta.GotFocus, txt_tema_conf2.GotFocus
        If TypeOf sender Is TextBox Then
            Select Case DirectCast(sender, TextBox).Name
                ' Entering either topic box clears the previous lookup or validation message.
                Case "txt_no_tema", "txt_no_tema2"
                    Me.lbl_mensaje.Text = String.Empty
            End Select
        End If

        ' Outside answer mode, once BloqueDatosCaptura has made the folio box read-only, any
        ' listed text box that gets focus sends it to Salir.
        If Not AllowAnswerEdit Then
            If Me.txt_folio.ReadOnly Then
                Me.btn_SALIR.Focus()
            End If
        End If

    End Sub

#End Region

#Region "daDatos"

    ''' <summary>
    ''' Both arguments are ByRef and are overwritten only when the lookup returns a row; a Nothing
    ''' result or an error leaves them unchanged.
    ''' </summary>
    Private Sub daDatos(ByRef tema As String, ByRef subject As String)
        Try
            ' Gets the subject list from CLS_TEMA.GetAllSubjects_ and hands it, with the current
            ' value and column captions, to Funciones.ayudaF4x_, which returns the chosen row or
            ' Nothing.
            Dim fila_tema As DataRow = Funciones.ayudaF4x_(LORVAVEX.EVRERA.Classes.CLS_TEMA.GetAllSubjects_(), tema, "Tema", "recibe_iniciales", "Texto Completo", "recibe_nom", "Tema", String.Empty, String.Empty, String.Empty, String.Empty)
            If Not fila_tema Is Nothing Then
                tema = fila_tema("recibe_iniciales")
                subject = fila_tema("recibe_nom")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al consultar el tema: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Limpieza()"

    ''' <summary>
    ''' Runs after each inserted question so the form is ready for the next capture.
    ''' </summary>
    Private Sub Limpieza()
        Dim int1 As Integer = Me.gbx_CAPTURA.Controls.Count - 1
        Dim int2 As Integer = 0
        Do While int2 <= int1
            ' The exact type-name comparison clears plain TextBox controls only, not subclasses or
            ' other control types.
            If Me.gbx_CAPTURA.Controls(int2).GetType.ToString = "System.Windows.Forms.TextBox" Then
                Me.gbx_CAPTURA.Controls(int2).Text = String.Empty

            End If
            int2 += 1
        Loop
        int1 = Me.gbx_EDICION.Controls.Count - 1
        int2 = 0
        Do While int2 <= int1
            If Me.gbx_EDICION.Controls(int2).GetType.ToString = "System.Windows.Forms.TextBox" Then
                Me.gbx_EDICION.Controls(int2).Text = String.Empty
            End If
            int2 += 1
        Loop
        Me.lbl_tema_conf.Text = String.Empty
        Me.lbl_envia_nombre.Text = String.Empty
        Me.lbl_tema_conf2.Text = String.Empty
        ' Selecting rbtn100Si fires the change handler, putting opcionSeleccionada back to 0 for
        ' the next question.
        Me.rbtn100Si.Select()
        Me.txt_no_tema.Select()
    End Sub

#End Region
    ''' <summary>
    ''' Fills the controls from Fila and applies mode-specific defaults; any exception is shown and
    ''' leaves the remaining controls as they were.
    ''' </summary>
    Private Sub cargadatos()
        Try
            Dim i As Integer
            For i = 0 To Me.Columnas.Count - 1
                ' Hay DBNULL's: se inicializan en cero o vacio
                If Me.Fila.IsNull(i) Then
                    Select Case Me.Columnas(i).DataType.ToString
                        Case "System.String" : Me.Fila(i) = String.Empty
                        Case "System.Boolean" : Me.Fila(i) = False
                        ' Byte and Double columns both get a Byte zero.
                        Case "System.Byte", "System.Double" : Me.Fila(i) = CByte(0)
                        Case "System.Char" : Me.Fila(i) = " "c
                        ' Empty FECHA_ENVIO becomes today's date, empty HORA_ENVIO the current
                        ' time of day, and any other date or time column the current timestamp.
                        Case "System.DateTime", "System.TimeSpan"
                            If Columnas(i).ColumnName = "FECHA_ENVIO" Then
                                Me.Fila(i) = Now.Date
                            ElseIf Columnas(i).ColumnName = "HORA_ENVIO" Then
                                Me.Fila(i) = Now.TimeOfDay
                            Else
                                Me.Fila(i) = Now
                            End If
                        Case "System.Int16", "System.Int32", "System.Int64" : Me.Fila(i) = 0
                    End Select
                End If
            Next i

            ' Reverses the role mapping that GrabarPregunta writes; "ND" checks no button, and an
            ' unknown value falls back to rbtn100Si.
            Select Case Me.Fila("RolRecibe")
                Case "Review" : Me.rbtn100Si.Checked = True
                Case "Coordinador" : Me.rbtn100No.Checked = True
                Case "ND"
                Case "Abogado" : Me.rbtn70_100.Checked = True
                Case "Otro" : Me.rbtn70.Checked = True
                Case Else : Me.rbtn100Si.Checked = True
            End Select

            Me.txt_folio.Text = Me.Fila("qFolio")
            Me.txt_tema_conf.Text = Me.Fila("RECIBE_INICIALES")
            Me.txt_no_tema.Text = Me.Fila("TEMA")
            Me.lbl_tema_conf.Text = Me.Fila("RECIBE_NOM")
            Me.txt_tema_conf.Text = Me.Fila("RECIBE_INICIALES")
            Me.txt_comentario.Text = Me.Fila("Comentario")
            Me.txt_fecha_envio.Text = Me.Fila("FECHA_ENVIO")
            Me.txt_hora_envio.Text = Me.Fila("HORA_ENVIO")
            Me.txt_envia_iniciales.Text = Me.Fila("ENVIA_INICIALES")
            Me.lbl_envia_nombre.Text = Me.Fila("ENVIA_NOM")
            Me.lbl_responde_nombre.Text = Me.Fila("NOMBRE_REVIEW")
            ' In answer mode, empty sender fields are prefilled with the current user's initials
            ' and name.
            If Me.txt_envia_iniciales.Text.Trim.Length = 0 AndAlso Me.AllowAnswerEdit Then Me.txt_envia_iniciales.Text = Me.userInitials
            If Me.lbl_envia_nombre.Text.Trim.Length = 0 AndAlso Me.AllowAnswerEdit Then Me.lbl_envia_nombre.Text = Me.userName
            Me.txt_no_tema2.Text = Me.Fila("RESPONDE_INICIALES")
            Me.lbl_tema_conf2.Text = Me.Fila("RESPONDE_NOM")
            ' A responder of "0" or blank in answer mode is copied from the recipient topic and
            ' name.
            If (Me.txt_no_tema2.Text.Trim = "0" Or Me.txt_no_tema2.Text.Trim.Length = 0) AndAlso Me.AllowAnswerEdit Then
                Me.txt_no_tema2.Text = Me.txt_no_tema.Text
                Me.lbl_tema_conf2.Text = Me.lbl_tema_conf.Text
            End If
            ' The Pregunta column goes to txt_respuesta and Respuesta to txt_tema_conf2;
            ' GrabarRespuesta writes them back to those same columns.
            Me.txt_respuesta.Text = Me.Fila("Pregunta")
            Me.txt_tema_conf2.Text = Me.Fila("Respuesta")
            rolCaptura = Me.Fila("Rol")
            iniCaptura = Me.Fila("ResponsableReview")
            ' For the "Otro" role the close box is forced on and locked, so an answer save always
            ' adds qEstado = 'Cerrada'.
            If Me.rbtn70.Checked Then
                prilaza_cerrar.Checked = True
                prilaza_cerrar.Enabled = False
                lbl_cerrar.Enabled = False
            End If
            If AllowAnswerEdit Then
                txt_tema_conf2.Focus()
            End If
            ' Users whose level is not "9" cannot save or delete an "Otro" question.
            If userLevel <> "9" And Me.Fila("RolRecibe") = "Otro" Then
                btn_GUARDAR.Enabled = False
                btn_CANCELAR.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

#Region "Bloque los datos"
    ''' <summary>
    ''' View mode: fields become read-only rather than disabled, so their text can still be
    ''' selected; only Save is turned off.
    ''' </summary>
    Private Sub BloqueDatosCaptura()
        Me.txt_no_tema.ReadOnly = True
        Me.rbtn100Si.Enabled = False
        Me.rbtn100No.Enabled = False
        Me.rbtn70_100.Enabled = False
        Me.rbtn70.Enabled = False
        Me.txt_tema_conf.ReadOnly = True
        Me.txt_comentario.ReadOnly = True
        Me.txt_fecha_envio.ReadOnly = True
        Me.txt_hora_envio.ReadOnly = True
        Me.txt_envia_iniciales.ReadOnly = True
        Me.txt_no_tema2.ReadOnly = True
        Me.txt_tema_conf2.ReadOnly = True
        Me.txt_respuesta.ReadOnly = True
        Me.txt_folio.ReadOnly = True
        Me.btn_GUARDAR.Enabled = False
    End Sub

#End Region

#Region "CapturaLaPregunta"

    ''' <summary>
    ''' Answer mode: question fields are disabled and removed from the tab order, and only the
    ''' responder, question and answer boxes stay editable.
    ''' </summary>
    Private Sub CapturaLaPregunta()
        Me.txt_no_tema.Enabled = False
        Me.txt_no_tema.TabStop = False
        Me.rbtn100Si.Enabled = False
        Me.rbtn100No.Enabled = False
        Me.rbtn70_100.Enabled = False
        Me.rbtn70.Enabled = False
        Me.txt_tema_conf.Enabled = False
        Me.txt_tema_conf.TabStop = False
        Me.txt_comentario.Enabled = False
        Me.txt_comentario.TabStop = False
        Me.txt_fecha_envio.ReadOnly = True
        Me.txt_fecha_envio.TabStop = False
        Me.txt_hora_envio.ReadOnly = True
        Me.txt_hora_envio.TabStop = False
        Me.txt_envia_iniciales.ReadOnly = True
        Me.txt_envia_iniciales.TabStop = False
        Me.txt_no_tema2.ReadOnly = False
        Me.txt_no_tema2.Enabled = True
        Me.txt_tema_conf2.ReadOnly = False
        Me.txt_tema_conf2.Enabled = True
        Me.txt_respuesta.ReadOnly = False
        Me.txt_respuesta.Enabled = True
        Me.txt_folio.ReadOnly = True
        Me.txt_folio.TabStop = False
        Me.btn_GUARDAR.Enabled = True
    End Sub

#End Region

#Region "Boton GrabarContinua()"

    Private Sub GrabarPregunta()
        Dim hora As String = String.Empty
        Dim minuto As String = String.Empty
        Dim segundo As String = String.Empty
        Dim rol As String
        ' The new row is created before validation, but it is added to the table only near the
        ' end, so an early Return discards it.
        Me.Fila = Me.DataSet.Tables(0).NewRow
        Me.Fila.BeginEdit()
        If Me.lbl_tema_conf.Text = "No existe el Folio" Or Me.lbl_tema_conf.Text = String.Empty Then
            MessageBox.Show("Captura un tema valido", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txt_no_tema.Focus()
            Return
        End If
        If Trim(Me.txt_no_tema.Text) = String.Empty OrElse Trim(Me.txt_tema_conf.Text) = String.Empty Then
            MessageBox.Show("Faltan datos por capturar en la pregunta", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txt_no_tema.Focus()
            Return
        End If
        Dim i As Integer
        For i = 0 To Me.DataSet.Tables(0).Columns.Count - 1
            ' Booleans and numbers get zero; strings, chars and dates stay null, and AutoIncrement
            ' columns are left for the database.
            If Me.Fila.IsNull(i) AndAlso Not Me.DataSet.Tables(0).Columns(i).AutoIncrement Then
                Select Case Me.DataSet.Tables(0).Columns(i).DataType.ToString
                    Case "System.String"
                    Case "System.Boolean" : Me.Fila(i) = False
                    Case "System.Byte", "System.Double" : Me.Fila(i) = CByte(0)
                    Case "System.Char"
                    Case "System.DateTime", "System.TimeSpan"
                    Case "System.Int16", "System.Int32", "System.Int64" : Me.Fila(i) = 0
                End Select
            End If
        Next i
        Me.Fila("ResponsableReview") = Me.userInitials
        Me.Fila("NOMBRE_REVIEW") = Me.userName
        Dim folio As Integer = Me.ultimafolio()
        ' A negative value means ultimafolio already showed an error, so nothing is saved.
        If folio < 0 Then Return
        Me.Fila("qFolio") = folio + 1
        Me.Fila("TEMA") = Trim(Me.txt_no_tema.Text)
        Me.Fila("RECIBE_NOM") = Trim(Me.lbl_tema_conf.Text)
        Me.Fila("RECIBE_INICIALES") = Trim(Me.txt_tema_conf.Text)
        Me.Fila("Comentario") = Trim(Me.txt_comentario.Text)
        Me.Fila("Rol") = 1
        Me.Fila("FECHA_ENVIO") = Now.Date
        ' Single-digit parts get a leading zero; for example, 9:05:07 is stored as "09:05:07".
        If Now.Hour.ToString.Length = 1 Then hora &= "0"
        If Now.Minute.ToString.Length = 1 Then minuto &= "0"
        If Now.Second.ToString.Length = 1 Then segundo &= "0"
        hora = hora & Now.Hour.ToString
        minuto = minuto & Now.Minute.ToString
        segundo = segundo & Now.Second.ToString
        Me.Fila("HORA_ENVIO") = hora & ":" & minuto & ":" & segundo
        ' Reads the selected slot's button name; the mapping is the inverse of the RolRecibe
        ' switch in cargadatos.
        Select Case Me.opciones(Me.opcionSeleccionada).Name
            Case "rbtn100Si" : rol = "Review"
            Case "rbtn100No" : rol = "Coordinador"
            Case "rbtnND" : rol = "ND"
            Case "rbtn70_100" : rol = "Abogado"
            Case "rbtn70" : rol = "Otro"
            Case Else : rol = "Review"
        End Select
        Me.Fila("RolRecibe") = rol
        Me.Fila.EndEdit()
        ' Linking the builder to the adapter lets Update generate the INSERT from the adapter's
        ' SELECT. The saved row stays in the table.
        Me.CmdBuilder.DataAdapter = Me.DataAdapter
        Me.DataSet.Tables(0).Rows.Add(Me.Fila)
        Me.DataAdapter.Update(Me.DataSet)
        ' Marks the inserted row unchanged so a later Update does not send it again.
        Me.DataSet.AcceptChanges()
        MessageBox.Show("Pregunta guardada con el folio: " & CStr(Me.Fila("qFolio")))
        Me.Limpieza()
    End Sub

    ''' <summary>
    ''' Updates the row named by txt_folio with the responder, sender, question and answer text,
    ''' plus the response time.
    ''' </summary>
    Private Function GrabarRespuesta() As Boolean
        Dim sql As String
        Try
            If Me.lbl_tema_conf2.Text = "No existe el Folio" Or Me.lbl_tema_conf2.Text = String.Empty Then
                MessageBox.Show("Captura un tema valido", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txt_no_tema2.Focus()
                Return False
            End If
            If Trim(Me.txt_no_tema2.Text) = String.Empty OrElse Trim(Me.txt_tema_conf2.Text) = String.Empty Then
                MessageBox.Show("Faltan datos por capturar en la respuesta", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txt_no_tema2.Focus()
                Return False
            End If
            sql = "update tPREGUNTAS set RESPONDE_INICIALES = @RespondeIniciales, RESPONDE_NOM = @RespondeNom, ENVIA_INICIALES = @EnviaIniciales, ENVIA_NOM = @EnviaNom, FECHA_RESPUESTA = @FechaRespuesta, Respuesta = @Respuesta, Pregunta = @Pregunta"
            ' Only the close option adds the qEstado change; otherwise the state column keeps its
            ' value.
            If Me.prilaza_cerrar.Checked Then
                sql = sql & ", qEstado = 'Cerrada'"
            End If
            sql = sql & " where qFolio = @qFolio"
            Dim cant_filas_afectadas As Integer
            Using conexion As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_PASS)
                Using comando As New SqlCommand(sql, conexion)
                    comando.Parameters.AddWithValue("@RespondeIniciales", Me.txt_no_tema2.Text.Trim)
                    comando.Parameters.AddWithValue("@RespondeNom", Me.lbl_tema_conf2.Text.Trim)
                    comando.Parameters.AddWithValue("@EnviaIniciales", Me.txt_envia_iniciales.Text.Trim)
                    comando.Parameters.AddWithValue("@EnviaNom", Me.lbl_envia_nombre.Text.Trim)
                    ' The response time is sent as formatted text: year, month and day digits, a
                    ' space, then 24-hour time.
                    comando.Parameters.AddWithValue("@FechaRespuesta", Format(Now, "yyyyMMdd HH:mm:ss"))
                    comando.Parameters.AddWithValue("@Respuesta", Me.txt_tema_conf2.Text.Trim)
                    comando.Parameters.AddWithValue("@Pregunta", Me.txt_respuesta.Text.Trim)
                    ' The folio comes from txt_folio, which cargadatos filled from Fila("qFolio").
                    comando.Parameters.AddWithValue("@qFolio", Me.txt_folio.Text.Trim)
                    conexion.Open()
                    cant_filas_afectadas = comando.ExecuteNonQuery()
                End Using
            End Using
            If cant_filas_afectadas = 0 Then
                MessageBox.Show("No se actualizó ningún registro")
            End If
        Catch ex As Exception
            MessageBox.Show("UNEXPECTED ERROR:" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace)
            Return False
        End Try
        ' Failed validation or a caught database error returns False. A zero-row update still
        ' returns True, and the click handler then disposes the form.
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Focus set during Load happens before the form is visible, so answer mode focuses the answer
    ''' box again on the first activation only.
    ''' </summary>
    Private Sub Preguntar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If isFirstEnter Then
            isFirstEnter = False
            If Me.AllowAnswerEdit Then Me.txt_tema_conf2.Focus()
        End If
    End Sub

#Region "Cancela"

    Private Sub btn_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CANCELAR.Click
        ' The ownership check applies only to "Otro" questions; other roles go straight to the
        ' confirmation.
        If Me.rbtn70.Checked Then
            ' When the stored Rol is "9", the row's ResponsableReview must match the user;
            ' otherwise the sender initials box must match.
            If Me.rolCaptura = "9" Then
                If Me.userInitials <> Me.iniCaptura Then
                    MessageBox.Show("No cuentas con los permisos suficientes para cancelar")
                    Return
                End If
            Else
                If Me.userInitials <> Me.txt_envia_iniciales.Text.Trim Then
                    MessageBox.Show("No cuentas con los permisos suficientes para cancelar")
                    Return
                End If
            End If
        End If
        If MessageBox.Show("Deseas eliminar esta Respuesta?", "Folio", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim cant_filas_afectadas As Integer
            Using conexion As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_PASS)
                Using comando As New SqlCommand("delete from tPREGUNTAS where qFolio = @qFolio", conexion)
                    comando.Parameters.AddWithValue("@qFolio", Me.txt_folio.Text.Trim)
                    conexion.Open()
                    cant_filas_afectadas = comando.ExecuteNonQuery()
                End Using
            End Using
            ' The form is disposed after any completed delete, even one that affected no row;
            ' after an error it stays open.
            Me.Cursor = Cursors.Default
            If cant_filas_afectadas = 0 Then
                MessageBox.Show("No se eliminó ningún registro")
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("UNEXPECTED ERROR:" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace)
            Exit Sub
        End Try
        Me.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' Passes the displayed question and answer text, the folio and the user to a modal Comment
    ''' form, then disposes it.
    ''' </summary>
    Private Sub btn_insertar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_insertar.Click
        Dim FormInsertar As New Comment
        FormInsertar.lbl_tema_conf.Text = Me.lbl_tema_conf.Text.Trim
        FormInsertar.txt_tema_conf.Text = Me.txt_tema_conf.Text.Trim
        FormInsertar.txt_comentario.Text = Me.txt_comentario.Text.Trim
        FormInsertar.lbl_tema_conf2.Text = Me.lbl_tema_conf2.Text.Trim
        FormInsertar.txt_tema_conf2.Text = Me.txt_tema_conf2.Text.Trim
        FormInsertar.txt_respuesta.Text = Me.txt_respuesta.Text.Trim
        With FormInsertar
            ' CInt needs a numeric folio, which cargadatos supplies from the stored row.
            .qFolio = CInt(Me.txt_folio.Text)
            .userInitials = Me.userInitials
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btn_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub Preguntar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' oConn2 exists only when Load ran in Editar mode.
        If Not Me.oConn2 Is Nothing Then Me.oConn2.Dispose()
    End Sub
End Class
End Namespace
