' Handles cancelling records on the events form in two stages. The pre-event handler,
' EventosNetCancelarEvento, checks that the end date-time comes after the start. When the status
' is "CA", it also asks who cancels and writes that user code and the current time into the form's
' cancellation fields, returning False to stop. The post-event handler,
' EventosNetNotificarCancelacion, checks the status again and passes the form's RECNUM to
' EventosNETEnviarCorreoCancelacion. That method reads mail settings, has the user correct invalid
' recipients, gathers event, beneficiary, requester and total details from several tables, and
' sends an HTML notice. All three methods catch their own exceptions and show them in a message
' box instead of throwing.
#Region " Imports "

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

#End Region

Partial Public Class BookEventHandlers

#Region " EVENTOS PRE"

    ''' <summary>
    ''' Returns True when the form is not an frmEVENTS form with controls, so other forms pass
    ''' through unchanged. It returns False when the end is not after the start, when no cancelling
    ''' user is chosen or typed, or when anything throws. Calls on eBookForm are late-bound because
    ''' it is typed as Object, so a form lacking eBookControls or GetValue raises at run time and
    ''' ends in the Catch.
    ''' </summary>
    Public Shared Function EventosNetCancelarEvento(ByVal eBookForm As Object) As Boolean
        Dim result As Boolean = True
        Try
            If eBookForm IsNot Nothing AndAlso eBookForm.GetType().Name = "frmEVENTS" AndAlso eBookForm.eBookControls().Control IsNot Nothing Then
                Dim dtFecha As Date = eBookForm.eBookControls().Control.GetValue("EVENT_DATE")
                Dim dtFechaFin As Date = eBookForm.eBookControls().Control.GetValue("EVENT2_DATE")
                Dim dateTimeInicio As Date = eBookForm.eBookControls().Control.GetValue("EVENT_TIME")
                Dim dateTimeFin As Date = eBookForm.eBookControls().Control.GetValue("EVENT2_TIME")

                ' Start and end are each built from the calendar day of one field and the hour,
                ' minute and second of another. The time fields' own date parts are ignored, as
                ' are their milliseconds.
                Dim dtInicio As DateTime = New DateTime(dtFecha.Year, dtFecha.Month, dtFecha.Day, dateTimeInicio.Hour, dateTimeInicio.Minute, dateTimeInicio.Second)
                Dim dtFin As DateTime = New DateTime(dtFechaFin.Year, dtFechaFin.Month, dtFechaFin.Day, dateTimeFin.Hour, dateTimeFin.Minute, dateTimeFin.Second)

                ' Equal values are rejected too. For example, a start of 10:00:00 and an end of
                ' 09:30:00 on the same day fail this check, and so does an end of 10:00:00.
                If dtFin <= dtInicio Then
                    MessageBox.Show("LA HORA DE FINALIZACION DEBE SER MAYOR A LA DE INICIO.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    result = False
                ElseIf eBookForm.eBookControls().Control.GetValue("STATUS").ToString.Trim() = "CA" Then
                    Dim bcClass As CLS_MAESTRA = New CLS_MAESTRA()

                    Dim hTableNameEvents As String = String.Empty
                    Dim sql As String = String.Empty
                    hTableNameEvents = bcClass.GetHeaderTableName("EVENTS")

                    ' The sql variable is always empty here, so only the formatted query runs. It
                    ' lists active rows of the EVENTS header table, sorted by NOM_USR for the pick
                    ' list.
                    Dim dtResult As DataTable = SqlHelper.ExecuteDatatable(sql + String.Format("SELECT * FROM {0} WHERE EST_C = 'ACTIVO' ORDER BY NOM_USR", hTableNameEvents), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim UserId As String = String.Empty

                    If dtResult IsNot Nothing AndAlso dtResult.Rows.Count > 0 Then
                        ' The helper receives the user table, a title, and the COD_USR and NOM_USR
                        ' column names. It returns the chosen row, or Nothing when nothing is
                        ' picked.
                        Dim drSelected As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dtResult, String.Empty, "LISTA DE USUARIOS REGISTRADOS", "COD_USR", "NOM_USR", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                        If drSelected IsNot Nothing Then
                            UserId = drSelected("COD_USR").ToString().Trim()
                        End If
                    Else
                        ' Free-text entry is used only when the user query returned no rows.
                        ' Cancelling the InputBox gives an empty string, which the check below
                        ' treats as no user.
                        UserId = InputBox("INGRESE EL CODIGO DEL USUARIO", "LISTA DE USUARIOS REGISTRADOS", String.Empty)
                    End If

                    ' An empty user code stops the operation and leaves the cancellation fields as
                    ' they were.
                    If String.IsNullOrEmpty(UserId) Then
                        result = False
                    Else
                        ' REASON_CANCEL holds the user code, not a reason. The notification email
                        ' later reads it back as the "CANCELADO POR" value.
                        eBookForm.eBookControls().Control.SetValue("REASON_CANCEL", UserId)
                        eBookForm.eBookControls().Control.SetValue("DATE_CANCEL", System.DateTime.Now)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a bad date conversion from the form fields, makes the caller
            ' receive False.
            result = False
            MessageBox.Show(String.Format("[EVENTOS .NET].CANCELAR EVENTO.{0}", ex.Message), "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

#End Region

#Region " EVENTOS POST"

    ''' <summary>
    ''' Sends the cancellation mail only for frmEVENTS forms whose STATUS trims to "CA". The record
    ''' id comes from the form's RECNUM, so it must already hold the saved record's number when this
    ''' runs.
    ''' </summary>
    Public Shared Sub EventosNetNotificarCancelacion(ByVal eBookForm As Object)
        Dim sendMail As Boolean
        Try
            sendMail = False

            If eBookForm IsNot Nothing AndAlso eBookForm.GetType().Name = "frmEVENTS" AndAlso eBookForm.eBookControls().Control IsNot Nothing AndAlso eBookForm.eBookControls().Control.GetValue("STATUS").ToString.Trim() = "CA" Then
                sendMail = True
            End If

            If sendMail Then
                Dim idEvento As Integer = eBookForm.RECNUM
                EventosNETEnviarCorreoCancelacion(idEvento)
            End If
        Catch ex As Exception
            ' Errors are only shown. The Sub returns normally, so the caller cannot tell whether
            ' the mail was sent.
            MessageBox.Show(String.Format("[EVENTOS .NET].CANCELAR EVENTO.{0}", ex.Message), "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Every step depends on the one before. Mail settings decide whether to send and to whom.
    ''' Recipients are validated before any event data is read. Lookups that find no row leave their
    ''' text empty, so the mail still goes out with blank cells instead of failing.
    ''' </summary>
    Public Shared Sub EventosNETEnviarCorreoCancelacion(ByVal IdEvento As Integer)
        Dim connectionString As String
        Dim dt As DataTable
        Dim bcClass As CLS_MAESTRA
        Dim hTableName As String

        Try
            bcClass = New CLS_MAESTRA()
            connectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            hTableName = String.Empty
            Dim Email_MailReceive As String = String.Empty
            Dim Email_MailCopy As String = String.Empty
            Dim sendMail As Boolean = False

            '2.1 Traer parametros configuracion envio correo
            hTableName = bcClass.GetHeaderTableName("SYSTEM_OPTIONS")

            dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", hTableName), connectionString)

            ' Only the first SYSTEM_OPTIONS row is read. With no rows, sendMail stays False and
            ' nothing is sent or reported.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Email_MailReceive = dt.Rows(0)("EMAIL_MAILRECEIVE").ToString().Trim()
                Email_MailCopy = dt.Rows(0)("EMAIL_MAILCOPY").ToString().Trim()

                If Not String.IsNullOrEmpty(dt.Rows(0)("EMAIL_SEND_CANCEL").ToString().Trim()) Then
                    ' The trimmed text is converted to Boolean by Visual Basic's implicit string
                    ' conversion, so "True" or "1" enables sending and "False" or "0" disables it.
                    ' Text that cannot be converted throws and ends in the Catch message.
                    sendMail = dt.Rows(0)("EMAIL_SEND_CANCEL").ToString().Trim()
                End If
            End If

            If sendMail Then

                ' SMTP settings come from the first EMAIL_CONFIG row, read through a different
                ' connection string than the event tables. With no rows, the method ends silently.
                Dim dtEmails As DataTable = SqlHelper.ExecuteDatatable("SELECT TOP 1 * FROM EMAIL_CONFIG", LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)

                If dtEmails IsNot Nothing AndAlso dtEmails.Rows.Count > 0 Then
                    Dim emailsRow As DataRow = dtEmails.Rows(0)

                    Dim codigoBeneficiario As String = String.Empty
                    Dim nombreBeneficiario As String = String.Empty
                    Dim nombreBeneficiarioPrincipal As String = String.Empty
                    Dim userSolicitante As String = String.Empty
                    Dim nombreSolicitante As String = String.Empty
                    Dim tipoEvento As String = String.Empty
                    Dim nombreEvento As String = String.Empty
                    Dim eventDate As String = String.Empty
                    Dim usuarioCancelacion As String = String.Empty
                    Dim fechaCancelacion As String = String.Empty
                    Dim valorEvento As String = String.Empty

                    'Destinatarios
                    Dim isValid As Boolean = True
                    Dim listEmailDestinatarios As New List(Of String)

                    For Each email As String In Email_MailReceive.Split(";"c)
                        If Not String.IsNullOrEmpty(email.Trim()) Then
                            listEmailDestinatarios.Add(email.Trim())
                        End If
                    Next

                    ' An empty recipient list counts as invalid, so a blank EMAIL_MAILRECEIVE
                    ' always triggers the prompt below.
                    If listEmailDestinatarios.Count <= 0 Then
                        isValid = False
                    End If

                    For Each email As String In listEmailDestinatarios
                        If String.IsNullOrEmpty(email.Trim()) Then
                            isValid = False
                        ElseIf Not CLS_Email.IsValidEmailAddress(email.Trim()) Then
                            isValid = False
                        End If
                    Next

                    ' The user gets exactly one chance to correct the list, starting from the
                    ' stored value. If the typed list is empty or has any bad address, the whole
                    ' mail is abandoned.
                    If Not isValid Then
                        Email_MailReceive = InputBox("INGRESE LOS CORREOS DE LOS DESTINATARIOS SEPARADOS POR ;", "DESTINATARIOS", Email_MailReceive)
                        listEmailDestinatarios.Clear()
                        isValid = True

                        For Each email As String In Email_MailReceive.Split(";"c)
                            If Not String.IsNullOrEmpty(email.Trim()) Then
                                listEmailDestinatarios.Add(email.Trim())
                            End If
                        Next

                        If listEmailDestinatarios.Count <= 0 Then
                            isValid = False
                        End If

                        For Each email As String In listEmailDestinatarios
                            If String.IsNullOrEmpty(email.Trim()) Then
                                isValid = False
                            ElseIf Not CLS_Email.IsValidEmailAddress(email.Trim()) Then
                                isValid = False
                            End If
                        Next

                        If Not isValid Then
                            MessageBox.Show("NO SE ENVIO EL CORREO. LOS DESTINATARIOS NO SON VALIDOS.")
                            Return
                        End If
                    End If

                    'Destinatarios en copia
                    Dim isValidCopy As Boolean = True
                    Dim listEmailDestinatariosCopy As New List(Of String)

                    For Each email As String In Email_MailCopy.Split(";"c)
                        If Not String.IsNullOrEmpty(email.Trim()) Then
                            listEmailDestinatariosCopy.Add(email.Trim())
                        End If
                    Next

                    ' Unlike the main recipients, an empty copy list stays valid, so the mail can
                    ' go out with no copies.
                    For Each email As String In listEmailDestinatariosCopy
                        If String.IsNullOrEmpty(email.Trim()) Then
                            isValidCopy = False
                        ElseIf Not CLS_Email.IsValidEmailAddress(email.Trim()) Then
                            isValidCopy = False
                        End If
                    Next

                    If Not isValidCopy Then
                        Email_MailReceive = InputBox("INGRESE LOS CORREOS EN COPIA SEPARADOS POR ;", "DESTINATARIOS EN COPIA", Email_MailCopy)
                        listEmailDestinatariosCopy.Clear()
                        isValidCopy = True

                        For Each email As String In Email_MailReceive.Split(";"c)
                            If Not String.IsNullOrEmpty(email.Trim()) Then
                                listEmailDestinatariosCopy.Add(email.Trim())
                            End If
                        Next

                        For Each email As String In listEmailDestinatariosCopy
                            If String.IsNullOrEmpty(email.Trim()) Then
                                isValidCopy = False
                            ElseIf Not CLS_Email.IsValidEmailAddress(email.Trim()) Then
                                isValidCopy = False
                            End If
                        Next

                        If Not isValidCopy Then
                            Dim listInvalidos As New List(Of String)

                            For Each email As String In listEmailDestinatariosCopy
                                If Not String.IsNullOrEmpty(email.Trim()) AndAlso Not CLS_Email.IsValidEmailAddress(email.Trim()) Then
                                    listInvalidos.Add(email)
                                End If
                            Next

                            For Each email As String In listInvalidos
                                ' The invalid entries were collected first and removed afterwards,
                                ' because the list cannot be changed while the For Each above is
                                ' walking it.
                                listEmailDestinatariosCopy.Remove(email)
                            Next

                            listInvalidos.Clear()
                        End If
                    End If

                    '2.2 Traer Datos Evento Principal
                    hTableName = bcClass.GetHeaderTableName("EVENTS_DETAIL")
                    ' IdEvento is an Integer, so it is placed into the query unquoted. Later
                    ' lookups depend on the CODE and CREATE_BY values read here and run with empty
                    ' keys when no row is found.
                    dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE RECNUM = {1}", hTableName, IdEvento), connectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        If Not String.IsNullOrEmpty(dt.Rows(0)("EVENT_DATE").ToString().Trim()) Then
                            ' Dates are read as text, parsed back with CDate and reformatted as
                            ' year/month/day. A value the current culture cannot parse throws into
                            ' the Catch.
                            eventDate = Format(CDate(dt.Rows(0)("EVENT_DATE").ToString().Trim()), "yyyy/MM/dd")
                        End If
                        If Not String.IsNullOrEmpty(dt.Rows(0)("DATE_CANCEL").ToString().Trim()) Then
                            fechaCancelacion = Format(CDate(dt.Rows(0)("DATE_CANCEL").ToString().Trim()), "yyyy/MM/dd")
                        End If
                        usuarioCancelacion = dt.Rows(0)("REASON_CANCEL").ToString().Trim()
                        dt.Rows(0)("CREATE_AT").ToString().Trim()
                        dt.Rows(0)("EVENT").ToString().Trim()
                        codigoBeneficiario = dt.Rows(0)("CODE").ToString().Trim()
                        userSolicitante = dt.Rows(0)("CREATE_BY").ToString().Trim()
                    End If

                    '2.3 Traer Datos tercero Beneficiario
                    hTableName = bcClass.GetHeaderTableName("PERMITEE")
                    ' Quotes in the code are doubled so a code containing an apostrophe stays
                    ' inside the SQL string literal.
                    dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE RECNUM = '{1}'", hTableName, codigoBeneficiario.Replace("'", "''")), connectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        nombreBeneficiario = dt.Rows(0)("NAME").ToString().Trim()
                    End If

                    '2.4 Traer Datos user solicitante
                    hTableName = bcClass.GetHeaderTableName("ACCESS_")
                    dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE USERCODE = '{1}'", hTableName, userSolicitante.Replace("'", "''")), connectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        nombreSolicitante = dt.Rows(0)("USER_NAME").ToString().Trim()
                    End If

                    ' When no requester name is found, the subject still ends with "- " followed
                    ' by nothing.
                    Dim asunto As String = String.Format("CANCELACION DE EVENTO - {0}", nombreSolicitante.ToUpper())

                    '2.5 Traer Beneficiario Principal y Datos del Evento
                    hTableName = bcClass.GetHeaderTableName("EVENTS_BENEFICIARY")
                    ' A is the EVENTS_DETAIL row and B the rows of EVENTS_BENEFICIARY. The "?"
                    ' becomes the event id, and TOP 1 keeps a single principal beneficiary.
                    dt = SqlHelper.ExecuteDatatable((String.Format("SELECT TOP 1 B.NAME AS NAME, A.TIPO_EVENTO AS TIPO_EVENTO, A.NOMBRE_EVENTO AS NOMBRE_EVENTO{0}", " ") &
                                                     String.Format("FROM [DETALLE] A{0}", " ") &
                                                     String.Format("LEFT JOIN [TABLA] B ON A.RECNUM = B.EVENTS_DETAIL_REFER_RECNUM{0}", " ") &
                                                     String.Format("AND ISNULL(A.STATUS,'') <> 'INACTIVO'{0}", " ") &
                                                     String.Format("AND B.PERMITEE_TYPE = 'BENEFICIARIO PRINCIPAL'{0}", " ") &
                                                     String.Format("AND ISNULL(LTRIM(RTRIM(B.STATUS)),'ACTIVO') = 'ACTIVO'{0}", " ") &
                                                     String.Format("AND ISNULL(A.STATUS,'') <> 'INACTIVO'{0}", " ") &
                                                     String.Format("WHERE A.RECNUM = ?{0}", " ") &
                                                     String.Format("AND ISNULL(LTRIM(RTRIM(B.STATUS)),'ACTIVO') = 'ACTIVO'{0}", " ")).Replace("[TABLA]", hTableName).Replace("[DETALLE]", bcClass.GetHeaderTableName("EVENTS_DETAIL")).Replace("?", CType(IdEvento, String)), connectionString)

                    ' Because the beneficiary filters sit in the LEFT JOIN's ON clause, the event
                    ' row still returns when no active principal beneficiary exists. In that case
                    ' NAME is DBNull, which ToString turns into an empty string, while the event
                    ' type and name are still filled in.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        nombreBeneficiarioPrincipal = dt.Rows(0)("NAME").ToString().Trim()
                        tipoEvento = dt.Rows(0)("TIPO_EVENTO").ToString().Trim()
                        nombreEvento = dt.Rows(0)("NOMBRE_EVENTO").ToString().Trim()
                    End If

                    '2.6 Traer total evento
                    dt = SqlHelper.ExecuteDatatable((String.Format("SELECT PRINCIPAL.VALOR_TOTAL AS VALOR_TOTAL{0}", " ") &
                                                     String.Format("FROM _original_ PRINCIPAL{0}", " ") &
                                                     String.Format("INNER JOIN [2] BENEFICIARIO_PRINCIPAL ON PRINCIPAL.RECNUM = BENEFICIARIO_PRINCIPAL.EVENTS_DETAIL_REFER_RECNUM AND BENEFICIARIO_PRINCIPAL.PERMITEE_TYPE = 'BENEFICIARIO PRINCIPAL' AND ISNULL(LTRIM(RTRIM(BENEFICIARIO_PRINCIPAL.STATUS)),'ACTIVO') = 'ACTIVO'{0}", " ") &
                                                     String.Format("INNER JOIN [3] BENEFICIARIO_PRINICPAL_RECNUM ON BENEFICIARIO_PRINCIPAL.RECNUM = BENEFICIARIO_PRINICPAL_RECNUM.PERMITEE_REFER_RECNUM AND BENEFICIARIO_PRINICPAL_RECNUM.DESCRIPTION = 'RECNUM PRINCIPAL' AND BENEFICIARIO_PRINICPAL_RECNUM.DESCRIPTION = 'RECNUM PRINCIPAL' AND COALESCE(LTRIM(RTRIM(BENEFICIARIO_PRINICPAL_RECNUM.STATUS)),'ACTIVO') = 'ACTIVO'{0}", " ") &
                                                     String.Format("WHERE COALESCE(PRINCIPAL.STATUS,'') <> 'INACTIVO'{0}", " ") &
                                                     String.Format("      AND PRINCIPAL.STATUS = 'ACTIVO'{0}", " ") &
                                                     String.Format("      AND BENEFICIARIO_PRINICPAL_RECNUM.PERMITEE_HREFER_RECNUM = ?")).Replace("_original_",
                                                         bcClass.GetHeaderTableName("EVENTS_DETAIL")).Replace("[2]",
                                                         bcClass.GetHeaderTableName("EVENTS_DETAIL_PARTICIPANT")).Replace("[3]",
                                                         bcClass.GetHeaderTableName("EVENTS_DETAIL_EXTRAS")).Replace("_base_2_",
                                                         bcClass.GetHeaderTableName("EVENTS_DETAIL_PREMEMBERSHIP")).Replace("[5]",
                                                         bcClass.GetHeaderTableName("EVENTS_DETAIL_ADICIONAL")).Replace("?", CType(IdEvento, String)), connectionString)

                    ' The total comes from an active EVENTS_DETAIL row, joined to its active
                    ' principal-beneficiary participant and to an extras row marked 'RECNUM
                    ' PRINCIPAL' whose PERMITEE_HREFER_RECNUM equals the event id. Since these are
                    ' inner joins, no match leaves the total cell blank, and with several matches
                    ' only the first row is used.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        valorEvento = dt.Rows(0)("VALOR_TOTAL").ToString().Trim()
                    End If

                    Dim strBody As String = String.Empty
                    ' Each call fills one two-cell row: the label in a fixed 200px cell and the
                    ' value beside it. The values are upper-cased before insertion.
                    Dim formatRow As String = "<tr><td class='tx11' style='width:200px; height:19px; padding-top: 2px; padding-left: 1px'>{0}</td><td class='tx11' style='height:19px; padding-top: 2px; padding-left: 1px'>{1}</td></tr>"

                    strBody &= String.Format(formatRow, "NOMBRE DEL BENEFICIARIO: ", nombreBeneficiario.ToUpper())
                    strBody &= String.Format(formatRow, "BENEFICIARIO PRINCIPAL: ", nombreBeneficiarioPrincipal.ToUpper())
                    strBody &= String.Format(formatRow, "NOM. SOLICITANTE: ", nombreSolicitante.ToUpper())
                    strBody &= String.Format(formatRow, "TIPO EVENTO: ", tipoEvento.ToUpper())
                    strBody &= String.Format(formatRow, "NOMBRE EVENTO: ", nombreEvento.ToUpper())
                    strBody &= String.Format(formatRow, "FECHA DEL EVENTO: ", eventDate.ToUpper())
                    strBody &= String.Format(formatRow, "CANCELADO POR: ", usuarioCancelacion.ToUpper())
                    strBody &= String.Format(formatRow, "FECHA DE CANCELACION: ", fechaCancelacion.ToUpper())
                    ' The total is parsed with CDbl and shown with two decimals and group
                    ' separators, using the current culture. For example, "1234.5" becomes
                    ' "1,234.50" where the culture uses a comma for grouping and a dot for
                    ' decimals.
                    strBody &= String.Format(formatRow, "TOTAL EVENTO: ", If(String.IsNullOrEmpty(valorEvento), String.Empty, CDbl(valorEvento).ToString("N2")))

                    ' SMTP host, port, account and SSL flag all come from the EMAIL_CONFIG row,
                    ' with the EMAIL_EMAIL column passed twice. A null or non-numeric port or SSL
                    ' value makes CInt or CBool throw before anything is sent.
                    CLS_Email.SendEmailMessage(CStr(emailsRow("EMAIL_MAILSEND")), CInt(emailsRow("EMAIL_SMTPPORT")), CStr(emailsRow("EMAIL_EMAIL")), CStr(emailsRow("EMAIL_PASSWORD")), CStr(emailsRow("EMAIL_EMAIL")), "prueba", listEmailDestinatarios.ToArray(), asunto, strBody, True, True, Nothing, CBool(emailsRow("EMAIL_ENABLE_SSL")), listEmailDestinatariosCopy.ToArray())
                End If
            End If
        Catch ex As Exception
            ' Lookup, conversion and sending errors all end here. The message names the step but
            ' the method returns nothing, so the caller never learns of the failure.
            MessageBox.Show(String.Format("[EVENTOS .NET].ENVIAR CORREO CANCELACION.{0}", ex.Message), "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

End Class
