' Sends e-mail over SMTP with System.Net.Mail, and also offers a calendar-invitation sender, an
' Outlook automation path and helpers that validate addresses and open a mailto link. Each
' explicit-parameter SendEmailMessage overload checks that the server, sender, display name,
' recipients, subject and body are present. The list overloads also drop addresses rejected by
' IsValidEmailAddress, and the attachment overloads drop paths that File.Exists does not find.
' They then fill in defaults and hand arrays to one of two workers. The worker without CC sends a
' separate message to each recipient and keeps going after a failure; the worker with CC sends one
' message to every To and CC address. The instance overload takes its settings from a
' CLS_EmailSenderInfo that IsValidForSend has checked, and also sends one message per receiver.
Imports LORVAVEX.EVRERA.EntityObjects
Imports System.Net
Imports System.Net.Mail
Imports System.IO

Namespace BusinessLayer
    ''' <summary>
    ''' Has no instance fields; SendEmailBySendGrid creates a throwaway instance to reach the two
    ''' non-Shared methods, IsValidForSend and the CLS_EmailSenderInfo overload of SendEmailMessage.
    ''' </summary>
    Public Class CLS_Email

#Region "Emails SAP_DEV"
        '''Ta na produ:
        Public Shared LorvavexSmtpServer As String = "smtp.office365.com"
        Public Shared LorvavexSmtpPort As Integer = 587
        ''' <summary>
        ''' Shared field initializers run once, when the class is first used. If decryption throws
        ''' there, the error surfaces as a TypeInitializationException on that use and on every
        ''' later use of CLS_Email, not only when these two values are read.
        ''' </summary>
        Public Shared LorvavexSmtpLogin As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_SMTP_LOGIN_PLACEHOLDER")
        Public Shared LorvavexSmtpPass As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_SMTP_PASSWORD_PLACEHOLDER")
#End Region
        '------- Dla notyfikacji (email podtiwerdenie)
        Public Shared Function SendNotificationEmail(SMTPServer As String, SMTPort As Integer, SMTP_Login As String, SMT_Pass As String,
                                EnableSSL As Boolean, SrtFrom As String, srTo As String, displayNameFrom As String,
                                srtSubjet As String, srtMessage As String, StartDate As Date, EndDate As Date,
                                Location As String) As Integer
            '---- medain

            '---
            Using _smtp As New SmtpClient(SMTPServer)
            ' Sends one message to srTo carrying both the plain body and a text/calendar part
            ' built below, so calendar-aware clients show it as a meeting request from StartDate
            ' to EndDate at Location. Returns 0 only after Send succeeds; any failure propagates.
            ' The port is set in every case except SSL on with 465, where the client keeps its
            ' default port: SSL on with 587 gives 587, SSL off with 465 gives 465.
            If Not (EnableSSL AndAlso SMTPort = 465) Then
                _smtp.Port = SMTPort
            End If
            ' Credentials are applied even when the login or password is empty, unlike the workers
            ' further down, which attach them only when both are filled.
            _smtp.Credentials = New Net.NetworkCredential(SMTP_Login, SMT_Pass)

            _smtp.EnableSsl = EnableSSL

            Dim Message As New Net.Mail.MailMessage
            Message.From = New Net.Mail.MailAddress(SrtFrom, displayNameFrom)
            ' srTo must be a single address; it is parsed into a MailAddress here, and a malformed
            ' one throws before the calendar text is built.
            Message.To.Add(New MailAddress(srTo))
            Message.Subject = srtSubjet 'Komencarz
            Message.Body = srtMessage

            ' The iCalendar text is built one property per line; AppendLine ends each one with
            ' Environment.NewLine.
            Dim sb As New System.Text.StringBuilder("BEGIN:VCALENDAR")
            sb.AppendLine()
            sb.AppendLine("PRODID:-//Google Inc//Google Calendar 70.9054//EN")
            sb.AppendLine("VERSION:2.0")
            sb.AppendLine("METHOD:REQUEST")
            sb.AppendLine("BEGIN:VEVENT")
            ' Times are written in UTC with a trailing Z in the basic form yyyyMMddTHHmmss, where
            ' the escaped \T inserts a literal T. InvariantCulture keeps the digits fixed whatever
            ' the thread culture.
            sb.AppendLine(String.Format(System.Globalization.CultureInfo.InvariantCulture, "DTSTAMP;VALUE=DATE-TIME:{0:yyyyMMdd\THHmmss}Z", Date.UtcNow))
            ' ToUniversalTime treats a Date of unspecified kind as local time, so a local 10:30
            ' start on a machine one hour ahead of UTC is written as T093000Z.
            sb.AppendLine(String.Format(System.Globalization.CultureInfo.InvariantCulture, "DTSTART;VALUE=DATE-TIME:{0:yyyyMMdd\THHmmss}Z", StartDate.ToUniversalTime))
            sb.AppendLine(String.Format(System.Globalization.CultureInfo.InvariantCulture, "DTEND;VALUE=DATE-TIME:{0:yyyyMMdd\THHmmss}Z", EndDate.ToUniversalTime))
            ' Free text goes through EscapeCalendarText so that commas, semicolons, backslashes
            ' and line breaks in it cannot split or end the property.
            sb.AppendLine(String.Format("LOCATION:{0}", EscapeCalendarText(Location)))
            ' A fresh GUID on each call makes every invitation a new event for the receiving
            ' calendar; sending again for the same meeting adds a second event instead of updating
            ' the first.
            sb.AppendLine(String.Format("UID:{0}", Guid.NewGuid))
            sb.AppendLine(String.Format("DESCRIPTION:{0}", EscapeCalendarText(srtMessage)))
            ' The HTML alternative repeats the already escaped message inside an h4 heading, so
            ' its line breaks are the \n sequences produced by the escape.
            sb.AppendLine(String.Format("X-ALT-DESC;FMTTYPE=text/html:<HTML><Body><h4>{0}</h4></Body></HTML>", EscapeCalendarText(srtMessage)))
            sb.AppendLine(String.Format("SUMMARY;LANGUAGE=en-us:{0}", EscapeCalendarText(Message.Subject)))
            sb.AppendLine(String.Format("ORGANIZER:MAILTO:{0}", SrtFrom))
            sb.AppendLine(String.Format("X-PLACEHOLDER:"))
            ' The attendee is the only To address. The address was built without a display name,
            ' so CN is written as an empty quoted string.
            sb.AppendLine(String.Format("ATTENDEE;CN=""{0}"";RSVP=TRUE:MAILTO:{1}", Message.To(0).DisplayName, Message.To(0).Address))
            sb.AppendLine("BEGIN:VALARM")
            ' A negative duration relative to DTSTART: the reminder pops up 15 minutes before the
            ' start.
            sb.AppendLine("TRIGGER:-PT15M")
            sb.AppendLine("ACTION:DISPLAY")
            sb.AppendLine("DESCRIPTION:Reminder")
            sb.AppendLine("END:VALARM")
            sb.AppendLine("END:VEVENT")
            sb.AppendLine("END:VCALENDAR")

            '---
            Dim ct As New System.Net.Mime.ContentType("text/calendar")
            ' The method parameter on the MIME type matches METHOD:REQUEST inside the calendar
            ' text, which marks the part as an invitation to answer rather than an ordinary
            ' calendar file.
            ct.Parameters.Add("method", "REQUEST")
            ' The calendar goes in as an alternate view next to the plain Body, not as a file
            ' attachment.
            Dim avCal As AlternateView = AlternateView.CreateAlternateViewFromString(sb.ToString(), ct)
            Message.AlternateViews.Add(avCal)

            '-
            _smtp.Send(Message)
            End Using
            Return 0

        End Function

        ''' <summary>
        ''' Escapes text for an iCalendar property value. The backslash is doubled first, so the
        ''' backslashes added for ; and , are not doubled again. CRLF is replaced before lone CR and
        ''' LF, so one Windows line break becomes a single \n. Example: 'Room 1; A,B' + CRLF + 'C\D'
        ''' becomes 'Room 1\; A\,B\nC\\D'. A Nothing value gives an empty string.
        ''' </summary>
        Private Shared Function EscapeCalendarText(value As String) As String
            If value Is Nothing Then
                Return String.Empty
            End If
            Return value.Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbCr, "\n").Replace(vbLf, "\n")
        End Function

        ' ===========================================
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                    strFrom As String, displayNameFrom As String, strTo As String, strSubject As String,
                                    strMessage As String) As Integer
            ' Single-address overload with HighPriority off, HTML on, no attachments and SSL off.
            ' It only checks that the required strings are non-empty; the address format is first
            ' tested when the worker builds a MailAddress. The exception from the Else branch is
            ' caught below and rethrown, so callers see its message unchanged. The function has no
            ' Return, so it yields 0, the Integer default.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso Not String.IsNullOrEmpty(strTo) AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then
                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, {strTo}, strSubject, strMessage, False, True, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        '----
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                    strFrom As String, displayNameFrom As String, strsTo() As String, strSubject As String,
                                    strMessage As String) As Integer
            ' Array form with the same defaults. The array is passed on unfiltered, and the worker
            ' trims each entry and skips empty ones. Only a non-empty array is required, so an
            ' array holding just an empty string passes here and then sends nothing, without an
            ' error.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso strsTo IsNot Nothing AndAlso strsTo.Length > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then
                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, strsTo, strSubject, strMessage, False, True, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        '----
        '' potwierdzenie oferty
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                    strFrom As String, displayNameFrom As String, ToList As List(Of String), strSubject As String,
                                    strMessage As String) As Integer
            ' List form with the default flags. Entries are kept only when they are non-empty and
            ' accepted by IsValidEmailAddress, and are then trimmed. If every entry is dropped,
            ' the worker receives an empty array, loops zero times and returns without an
            ' exception, so nothing is sent.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso ToList IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    Dim addresATo As String() = New String() {}
                    Dim toAddress As String = Nothing
                    For Each toAddress In ToList
                        If ((Not String.IsNullOrEmpty(toAddress)) AndAlso (IsValidEmailAddress(toAddress))) Then
                            ' Grows the array by one by using the current Length as the new upper
                            ' bound. A length-2 array becomes length 3, and index 2 takes the new
                            ' address. The input order is kept.
                            ReDim Preserve addresATo(addresATo.Length)
                            addresATo(addresATo.Length - 1) = toAddress.Trim()
                        End If
                    Next


                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, addresATo, strSubject, strMessage, False, True, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If
            Catch ex As Exception


                Throw ex

            End Try

            ' Return Nothing in an Integer function gives 0, so callers get 0 on every path that
            ' does not throw.
            Return Nothing
        End Function
        ' ======
        ''
        ''-- najlepszy zapewne
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                 strFrom As String, displayNameFrom As String, strTo As String, strSubject As String,
                                 strMessage As String, HighPriority As Boolean, UseHTML As Boolean) As Integer
            ' Like the single-address overload, except that the caller picks priority and HTML;
            ' SSL stays off.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso Not String.IsNullOrEmpty(strTo) AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, {strTo}, strSubject, strMessage, HighPriority, UseHTML, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''----
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                strFrom As String, displayNameFrom As String, strsTo() As String, strSubject As String,
                                strMessage As String, HighPriority As Boolean, UseHTML As Boolean) As Integer
            ' Array form with caller-chosen priority and HTML; the entries reach the worker
            ' exactly as given.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso strsTo IsNot Nothing AndAlso strsTo.Length > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, strsTo, strSubject, strMessage, HighPriority, UseHTML, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        '-----
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                    strFrom As String, displayNameFrom As String, ToList As List(Of String), strSubject As String,
                                    strMessage As String, HighPriority As Boolean, UseHTML As Boolean) As Integer
            ' List form with caller-chosen priority and HTML. Addresses are filtered and trimmed
            ' as in the default list overload, and SSL stays off.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso ToList IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    Dim addresATo As String() = New String() {}
                    Dim toAddress As String = Nothing
                    For Each toAddress In ToList
                        If ((Not String.IsNullOrEmpty(toAddress)) AndAlso (IsValidEmailAddress(toAddress))) Then
                            ReDim Preserve addresATo(addresATo.Length)
                            addresATo(addresATo.Length - 1) = toAddress.Trim()
                        End If
                    Next


                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, addresATo, strSubject, strMessage, HighPriority, UseHTML, Nothing, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''----
        '' ================================

        '' OS UZYTE DO WYSYLANIA 
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                strFrom As String, displayNameFrom As String, strTo As String, strSubject As String,
                                strMessage As String, HighPriority As Boolean, UseHTML As Boolean,
                                AttachFileList As List(Of String)) As Integer

            ' Single-address overload that also takes attachment paths. Paths that are empty or
            ' that File.Exists does not find at this moment are dropped without notice, so the
            ' message goes out without them. A Nothing or empty list gives an empty array and no
            ' attachments.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                        Not String.IsNullOrEmpty(displayNameFrom) AndAlso Not String.IsNullOrEmpty(strTo) AndAlso
                        Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then
                    ' A one-element array for the worker; strTo is neither trimmed nor
                    ' format-checked at this point.
                    Dim arrTo As String() = New String(0) {}
                    arrTo(0) = strTo
                    Dim attTab As String() = New String() {}
                    If AttachFileList IsNot Nothing Then
                        If AttachFileList.Count > 0 Then
                            For Each att In AttachFileList
                                If Not String.IsNullOrEmpty(att) AndAlso IO.File.Exists(att) Then

                                    ReDim Preserve attTab(attTab.Length)
                                    attTab(attTab.Length - 1) = att
                                End If
                            Next
                        End If
                    End If
                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, arrTo, strSubject, strMessage, HighPriority, UseHTML, attTab, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                                strFrom As String, displayNameFrom As String, ToList As List(Of String), strSubject As String,
                                strMessage As String, HighPriority As Boolean, UseHTML As Boolean, AttachFileList As List(Of String)) As Integer
            ' List overload with attachments: recipients pass through IsValidEmailAddress and
            ' attachment paths through File.Exists, then both go to the per-recipient worker with
            ' SSL off.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso ToList IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    Dim addresATo As String() = New String() {}
                    Dim toAddress As String = Nothing
                    For Each toAddress In ToList
                        If ((Not String.IsNullOrEmpty(toAddress)) AndAlso (IsValidEmailAddress(toAddress))) Then
                            ReDim Preserve addresATo(addresATo.Length)
                            addresATo(addresATo.Length - 1) = toAddress.Trim()
                        End If
                    Next

                    Dim attTab As String() = New String() {}
                    If AttachFileList IsNot Nothing Then
                        If AttachFileList.Count > 0 Then
                            For Each att In AttachFileList
                                If Not String.IsNullOrEmpty(att) AndAlso IO.File.Exists(att) Then
                                    ReDim Preserve attTab(attTab.Length)
                                    attTab(attTab.Length - 1) = att
                                End If
                            Next
                        End If
                    End If

                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, addresATo, strSubject, strMessage, HighPriority, UseHTML, attTab, False)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function


        '' W ello
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                               strFrom As String, displayNameFrom As String, ToList As List(Of String), strSubject As String,
                               strMessage As String, HighPriority As Boolean, UseHTML As Boolean, AttachFileList As List(Of String),
                               EnableSSL As Boolean) As Integer
            ' Filters exactly like the list-and-attachment overload, but passes EnableSSL through.
            ' It is the list entry point without CC for servers that need TLS.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                    Not String.IsNullOrEmpty(displayNameFrom) AndAlso ToList IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                    Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    Dim addresATo As String() = New String() {}
                    Dim toAddress As String = Nothing
                    For Each toAddress In ToList
                        If ((Not String.IsNullOrEmpty(toAddress)) AndAlso (IsValidEmailAddress(toAddress))) Then
                            ReDim Preserve addresATo(addresATo.Length)
                            addresATo(addresATo.Length - 1) = toAddress.Trim()
                        End If
                    Next

                    Dim attTab As String() = New String() {}
                    If AttachFileList IsNot Nothing Then
                        If AttachFileList.Count > 0 Then
                            For Each att In AttachFileList
                                If Not String.IsNullOrEmpty(att) AndAlso IO.File.Exists(att) Then
                                    ReDim Preserve attTab(attTab.Length)
                                    attTab(attTab.Length - 1) = att
                                End If
                            Next
                        End If
                    End If

                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, addresATo, strSubject, strMessage, HighPriority, UseHTML, attTab, EnableSSL)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function
        '---
        Public Shared Function SendEmailMessage(ByVal SmtpServer As String, ByVal SmtpPort As Integer, ByVal SmtpLogin As String, ByVal SmtpPass As String,
                           ByVal strFrom As String, displayNameFrom As String, ByVal strTo As String(), ByVal strSubject As String,
                           ByVal strMessage As String, HighPriority As Boolean, UseHTML As Boolean, AttachFileList As String(),
                           EnableSSL As Boolean) As Integer
            ' Per-recipient worker. The server must be non-empty and the port positive, otherwise
            ' it throws before sending anything. For each entry of strTo it builds and sends a
            ' separate message, so recipients never see each other's addresses and each copy
            ' carries its own attachments. strTo must not be Nothing: For Each over it throws, and
            ' the Catch below rethrows.
            Try
                If Not String.IsNullOrEmpty(SmtpServer) Then
                    If SmtpPort > 0 Then
                        Dim strToOne As String = Nothing

                        Dim firstError As Exception = Nothing
                        For Each strToOne In strTo
                            ' Any failure for one recipient is kept here and the loop goes on:
                            ' a bad address, a missing attachment, or a refused send. The first
                            ' failure is thrown after the loop, so the caller learns not all went out.
                            Try
                                If Not String.IsNullOrEmpty(strToOne) Then
                                    Using _email As New MailMessage(New MailAddress(strFrom.Trim(), displayNameFrom.Trim), New MailAddress(strToOne.Trim))
                                    ' UTF-8 body encoding, whereas the CC worker and the instance
                                    ' overload use Encoding.Default.
                                    _email.BodyEncoding = System.Text.Encoding.UTF8
                                    _email.Subject = strSubject.Trim()
                                    ' Two CRLFs are appended after the trimmed body.
                                    _email.Body = strMessage.Trim + vbCrLf + vbCrLf
                                    If HighPriority Then
                                        _email.Priority = MailPriority.High
                                    End If
                                    _email.IsBodyHtml = UseHTML
                                    If AttachFileList IsNot Nothing AndAlso AttachFileList.Length > 0 Then
                                        Dim attchm As String
                                        For Each attchm In AttachFileList
                                            ' Paths are not checked for existence here; the
                                            ' Attachment constructor opens the file, so a missing
                                            ' path makes this recipient's send fail.
                                            If attchm IsNot Nothing AndAlso attchm <> String.Empty Then
                                                Dim attch As New Attachment(attchm)
                                                _email.Attachments.Add(attch)
                                            End If
                                        Next
                                    End If

                                    ' Replaces the process-wide ServicePointManager protocol with
                                    ' TLS 1.2 alone. It is written before each recipient's send
                                    ' and stays in force for every later connection the process
                                    ' makes through it.
                                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                                    Using _smtp As New SmtpClient()
                                    _smtp.Host = SmtpServer

                                    ' Same port rule as in SendNotificationEmail: SSL on with 465
                                    ' keeps the client's default port, and every other combination
                                    ' uses SmtpPort.
                                    If Not (EnableSSL AndAlso SmtpPort = 465) Then
                                        _smtp.Port = SmtpPort
                                    End If

                                    ' SmtpClient's EnableSsl upgrades a plain connection with
                                    ' STARTTLS after connecting; it does not open an implicit TLS
                                    ' connection.
                                    _smtp.EnableSsl = EnableSSL
                                    ' Credentials are attached only when both the login and the
                                    ' password are non-empty; otherwise the client connects
                                    ' without them.
                                    If Not String.IsNullOrEmpty(SmtpLogin) AndAlso Not String.IsNullOrEmpty(SmtpPass) Then
                                        Dim netCred As New NetworkCredential(SmtpLogin, SmtpPass)
                                        _smtp.Credentials = netCred
                                    End If
                                    _smtp.Send(_email)
                                    _email.Attachments.Dispose()
                                    _email.Dispose()
                                    End Using
                                    End Using
                                End If
                            Catch sendEx As Exception
                                If firstError Is Nothing Then
                                    firstError = sendEx
                                End If
                            End Try
                        Next
                        ' Every recipient has been attempted by this point. Only the first failure
                        ' is thrown, and later ones are not reported.
                        If firstError IsNot Nothing Then
                            Throw firstError
                        End If
                    Else
                        ' The wrappers above pass the port through unchecked, so this is where 0
                        ' or a negative value is caught.
                        Throw New Exception(String.Format("Incorrect SMTPPort value: {0}", SmtpPort.ToString))
                    End If
                Else
                    Throw New Exception("SMTPServer not specified.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
            ' Yields 0 once every recipient has been sent to without error, or when every entry
            ' was empty.
            Return Nothing
        End Function


        ''' <summary>
        ''' The only path that sends real CC copies. All valid To addresses are passed on, and the
        ''' worker sends one message to all of them.
        ''' </summary>
        Public Shared Function SendEmailMessage(SMTPServer As String, SMTPPort As Integer, SMTP_Login As String, SMTP_Pass As String,
                              strFrom As String, displayNameFrom As String, ToList As List(Of String), strSubject As String,
                              strMessage As String, HighPriority As Boolean, UseHTML As Boolean,
                              AttachFileList As List(Of String), EnableSSL As Boolean, ToListCC As List(Of String)) As Integer
            ' A Nothing CC list fails the parameter check, while an empty one passes and produces
            ' a message with no CC. CC entries are filtered and trimmed the same way as To
            ' entries, and duplicates between the two lists are kept as given.
            Try
                If Not String.IsNullOrEmpty(SMTPServer) AndAlso Not String.IsNullOrEmpty(strFrom) AndAlso
                 Not String.IsNullOrEmpty(displayNameFrom) AndAlso ToList IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                  ToListCC IsNot Nothing AndAlso ToList.Count > 0 AndAlso
                 Not String.IsNullOrEmpty(strMessage) AndAlso Not String.IsNullOrEmpty(strSubject) Then

                    Dim addresATo As String() = New String() {}
                    Dim toAddress As String = Nothing
                    For Each toAddress In ToList
                        If ((Not String.IsNullOrEmpty(toAddress)) AndAlso (IsValidEmailAddress(toAddress))) Then
                            ReDim Preserve addresATo(addresATo.Length)
                            addresATo(addresATo.Length - 1) = toAddress.Trim()
                        End If
                    Next

                    Dim addressCC As String() = New String() {}
                    For Each cc In ToListCC
                        If ((Not String.IsNullOrEmpty(cc)) AndAlso (IsValidEmailAddress(cc))) Then
                            ReDim Preserve addressCC(addressCC.Length)
                            addressCC(addressCC.Length - 1) = cc.Trim()
                        End If
                    Next

                    Dim attTab As String() = New String() {}
                    If AttachFileList IsNot Nothing Then
                        If AttachFileList.Count > 0 Then
                            For Each att In AttachFileList
                                If Not String.IsNullOrEmpty(att) AndAlso IO.File.Exists(att) Then
                                    ReDim Preserve attTab(attTab.Length)
                                    attTab(attTab.Length - 1) = att
                                End If
                            Next
                        End If
                    End If

                    SendEmailMessage(SMTPServer, SMTPPort, SMTP_Login, SMTP_Pass, strFrom, displayNameFrom, addresATo, strSubject, strMessage, HighPriority, UseHTML, attTab, EnableSSL, addressCC)
                Else
                    Throw New Exception("Mail sending error! Invalid parameters for e-mail sending.")
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function


        '' itake nowe
        Public Shared Function SendEmailMessage(ByVal SmtpServer As String, ByVal SmtpPort As Integer, ByVal SmtpLogin As String, ByVal SmtpPass As String,
                                ByVal strFrom As String, displayNameFrom As String, ByVal strTo As String(), ByVal strSubject As String,
                                ByVal strMessage As String, HighPriority As Boolean, UseHTML As Boolean,
                                AttachFileList As String(), EnableSSL As Boolean, ByVal strToCC As String()) As Integer
            ' Single-message worker. strTo(0) goes into the constructor and the remaining To
            ' entries are added after it, then every CC entry, so each recipient sees the full To
            ' and CC lists. Unlike the per-recipient worker, it leaves the process TLS setting
            ' alone. Any exception stops the one shared send for everyone.
            Try
                If Not String.IsNullOrEmpty(SmtpServer) Then
                    If SmtpPort > 0 Then

                        ' Every non-empty entry of strTo becomes a recipient, and all CC
                        ' addresses go on that one message. An empty strTo array throws
                        ' IndexOutOfRangeException, which is rethrown, and nothing is sent.
                        If Not String.IsNullOrEmpty(strTo(0)) Then
                            ' If the first To entry is empty, nothing is sent and no error is
                            ' raised, even when later entries are filled.
                            Using _email As New MailMessage(New MailAddress(strFrom.Trim(), displayNameFrom.Trim), New MailAddress(strTo(0).Trim))
                            For i As Integer = 1 To strTo.Length - 1
                                If Not String.IsNullOrEmpty(strTo(i)) Then
                                    _email.To.Add(New MailAddress(strTo(i).Trim))
                                End If
                            Next
                            ' CC entries are used here without trimming or empty checks. strToCC
                            ' must not be Nothing, and a single empty or malformed entry makes
                            ' MailAddress throw, which cancels the whole message.
                            For Each strToOne As String In strToCC
                                Dim add As New MailAddress(strToOne)
                                _email.CC.Add(add)
                            Next


                            ' Encoding.Default is the system default encoding, which differs from
                            ' the per-recipient worker's UTF-8.
                            _email.BodyEncoding = System.Text.Encoding.Default
                            _email.Subject = strSubject.Trim()
                            _email.Body = strMessage.Trim + vbCrLf + vbCrLf
                            If HighPriority Then
                                _email.Priority = MailPriority.High
                            End If
                            _email.IsBodyHtml = UseHTML
                            If AttachFileList IsNot Nothing AndAlso AttachFileList.Length > 0 Then
                                For Each attchm In AttachFileList
                                    If attchm IsNot Nothing AndAlso attchm <> String.Empty Then
                                        Dim attch As New Attachment(attchm)
                                        _email.Attachments.Add(attch)
                                    End If
                                Next
                            End If
                            Using _smtp As New SmtpClient()
                            _smtp.Host = SmtpServer
                            ' Same port rule: SSL on with 465 keeps the client's default port.
                            If Not (EnableSSL AndAlso SmtpPort = 465) Then
                                _smtp.Port = SmtpPort
                            End If

                            _smtp.EnableSsl = EnableSSL


                            If Not String.IsNullOrEmpty(SmtpLogin) AndAlso Not String.IsNullOrEmpty(SmtpPass) Then
                                Dim netCred As New NetworkCredential(SmtpLogin, SmtpPass)
                                _smtp.Credentials = netCred
                            End If
                            _smtp.Send(_email)
                            End Using
                            _email.Attachments.Dispose()
                            _email.Dispose()
                            End Using

                        End If

                    Else
                        Throw New Exception(String.Format("Incorrect SMTPPort value: {0}", SmtpPort.ToString))
                    End If
                Else
                    Throw New Exception("SMTPServer not specified.")
                End If

            Catch ex As Exception

                Throw ex

            End Try
        End Function
        '' ==========================================================================================
        Public Function SendEmailMessage(EmailConfiguration As CLS_EmailSenderInfo) As Integer
            Try



                ' IsValidForSend either returns True or throws, so once it returns this branch is
                ' taken, and its exception reaches the caller through the Catch below. Each
                ' receiver gets a separate message, built and sent in turn. The first failure, for
                ' example a missing attachment file, stops the loop, and receivers earlier in the
                ' list have already been sent to. Returns 0 after the last receiver.
                If IsValidForSend(EmailConfiguration) Then
                    With EmailConfiguration
                        For Each _receiver As String In .ReceiverList

                            ' Receiver addresses are used as they are, without trimming or
                            ' validation; a malformed one throws here.
                            Using _email As New MailMessage(New MailAddress(.Sender, .DisplayName),
                                                          New MailAddress(_receiver))

                                _email.BodyEncoding = System.Text.Encoding.Default
                                _email.Subject = .Subject
                                ' Two CRLFs are added to the body. SendEmailBySendGrid has already
                                ' appended two, so messages built there end with four.
                                _email.Body = .Body + vbCrLf + vbCrLf
                                If .HighPriority Then
                                    _email.Priority = MailPriority.High
                                End If
                                _email.IsBodyHtml = .UseHtml
                                ' Paths are not checked for existence; a missing file throws from
                                ' the Attachment constructor and ends the loop.
                                If .AttachmentList IsNot Nothing AndAlso .AttachmentList.Count > 0 Then
                                    For Each _fileAttachment As String In .AttachmentList
                                        If Not String.IsNullOrEmpty(_fileAttachment) Then
                                            _email.Attachments.Add(New Attachment(_fileAttachment))
                                        End If
                                    Next
                                End If

                                ' No protocol setting is made on this path. It uses whatever
                                ' ServicePointManager holds at the time, which the per-recipient
                                ' worker may already have set to TLS 1.2.
                                Using _smtp As New SmtpClient()
                                _smtp.Host = .SmtpServer

                                If Not (.EnableSSL AndAlso .SmtpPort = 465) Then
                                    _smtp.Port = .SmtpPort
                                End If

                                _smtp.EnableSsl = .EnableSSL
                                ' IsValidForSend requires a login but not a password; with an
                                ' empty password no credentials are sent at all.
                                If Not String.IsNullOrEmpty(.SmtpLogin) AndAlso Not String.IsNullOrEmpty(.SmtpPassword) Then
                                    _smtp.Credentials = New NetworkCredential(.SmtpLogin, .SmtpPassword)
                                End If

                                _smtp.Send(_email)
                                End Using
                                _email.Attachments.Dispose()
                            End Using
                        Next
                    End With
                    Return 0
                End If

            Catch ex As Exception

                Throw ex

            End Try
            Return Nothing
        End Function
        '---
        Public Shared Function SendEmailByOutlook(sSubject As String, sBody As String, sTo As List(Of String), sCC As List(Of String), AttachFileList As List(Of String)) As Integer

            ' Sends through Outlook's COM object model instead of SMTP, so no server, credentials
            ' or sender are passed, and the body is set as HTML. Any failure is rethrown as a
            ' plain Exception that holds only the original message, so callers cannot see the
            ' original exception type. There is no Return, so the result is 0.
            Try
                Dim itmEmail As Microsoft.Office.Interop.Outlook._MailItem
                Dim aplApp As New Microsoft.Office.Interop.Outlook.Application
                Dim oitmEmail As Microsoft.Office.Interop.Outlook._MailItem
                oitmEmail = CType(aplApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem), Microsoft.Office.Interop.Outlook._MailItem)
                itmEmail = oitmEmail
                itmEmail.Subject = sSubject
                itmEmail.HTMLBody = sBody
                ' Recipients are joined with semicolons, the separator Outlook's To and CC fields
                ' use; entries are neither validated nor trimmed.
                If sTo IsNot Nothing AndAlso sTo.Count > 0 Then
                    For Each t As String In sTo
                        If (IsNothing(itmEmail.To)) Then
                            itmEmail.To = t
                        Else
                            itmEmail.To = String.Format("{0};{1}", itmEmail.To, t)
                        End If
                    Next
                End If
                If sCC IsNot Nothing AndAlso sCC.Count > 0 Then
                    For Each cc As String In sCC
                        If (IsNothing(itmEmail.CC)) Then
                            itmEmail.CC = cc
                        Else
                            itmEmail.CC = String.Format("{0};{1}", itmEmail.CC, cc)
                        End If

                    Next
                End If

                If AttachFileList IsNot Nothing AndAlso AttachFileList.Count > 0 Then
                    For Each item In AttachFileList
                        If item IsNot Nothing AndAlso item <> String.Empty Then
                            Dim FileName As String = item

                            ' The display name is the file name without folder or extension, so
                            ' C:\Docs\Offer.pdf is shown as Offer.
                            Dim DisplayName As String = IO.Path.GetFileNameWithoutExtension(item)
                            If item <> String.Empty Then
                                ' Passed as the attachment's position within the body and set to
                                ' the body's length; Int on an Integer returns it unchanged. A
                                ' Nothing sBody throws here.
                                Dim replace As Integer = Int(sBody.Length)
                                itmEmail.Attachments.Add(FileName, , replace, DisplayName)
                            End If
                        End If
                    Next
                End If
                itmEmail.Send()
            Catch ex As Exception
                Throw New Exception(ex.Message)

            End Try
        End Function
        '-------- sendGrid
        Public Shared Function SendEmailBySendGrid(SmtpServer As String, SmtpPort As Integer, SmtpLogin As String, SmtpPass As String, sSubject As String, sBody As String, sFrom As String, sFromName As String, sTo As List(Of String), sCC As List(Of String), AttachFileList As List(Of String))
            ' Builds a CLS_EmailSenderInfo with SSL and HTML forced on and sends it through the
            ' instance SendEmailMessage. To and CC addresses are merged into one receiver list, so
            ' CC recipients each get their own message rather than a copy. sTo and sCC must both
            ' be non-null, because For Each over Nothing throws. The function declares no return
            ' type, so it returns Object and yields Nothing.
            Try
                Dim cls As New CLS_Email
                Dim _email As New CLS_EmailSenderInfo
                _email.SmtpServer = SmtpServer
                _email.SmtpPort = SmtpPort
                _email.SmtpLogin = SmtpLogin
                _email.SmtpPassword = SmtpPass
                _email.Sender = sFrom.Trim
                _email.Subject = sSubject
                _email.UseHtml = True
                _email.Body = sBody.Trim() + vbCrLf + vbCrLf
                _email.DisplayName = sFromName.Trim()
                _email.EnableSSL = True
                ' Empty or Nothing attachment paths are dropped here. Existence is not checked, so
                ' a missing file fails later in the instance method.
                Dim attachlist As New Specialized.StringCollection
                If AttachFileList IsNot Nothing Then
                    If AttachFileList.Count > 0 Then
                        For Each att In AttachFileList
                            If att IsNot Nothing AndAlso att <> String.Empty Then
                                attachlist.Add(att)
                            End If
                        Next
                    End If
                End If
                _email.AttachmentList = attachlist
                Dim rec As New Specialized.StringCollection
                ' Entries are trimmed but not validated. An empty entry stays in the list and
                ' makes MailAddress throw at send time, and a Nothing entry throws here on Trim.
                For Each item In sTo
                    rec.Add(item.Trim)
                Next
                For Each item In sCC
                    rec.Add(item.Trim)
                Next
                _email.ReceiverList = rec
                cls.SendEmailMessage(_email)
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function
        '-------
        Public Function IsValidForSend(EmailConfiguration As CLS_EmailSenderInfo) As Boolean

            ' Checks the settings in a fixed order: the object itself, server, port, login,
            ' receivers, sender. It throws on the first missing item with a message naming it and
            ' otherwise returns True; it never returns False. Example: a configuration with a
            ' server but port 0 throws the port message even when the login and receivers are also
            ' missing. Password, subject, body and attachments are not checked.
            If EmailConfiguration Is Nothing Then
                Throw New Exception("There is no e-mail settings.")
            Else
                With EmailConfiguration
                    If String.IsNullOrEmpty(.SmtpServer) Then
                        Throw New Exception("There is no SMTP Server definition in e-mail settings.")
                    ElseIf .SmtpPort <= 0 Then
                        Throw New Exception("There is no SMTP Port definition in e-mail settings.")
                    ElseIf String.IsNullOrEmpty(.SmtpLogin) Then
                        Throw New Exception("There is no SMTP Login definition in e-mail settings.")
                    ElseIf .ReceiverList Is Nothing OrElse .ReceiverList.Count <= 0 Then
                        Throw New Exception("There is no e-mail recipient defined in e-mail settings.")
                    ElseIf String.IsNullOrEmpty(.Sender) Then
                        Throw New Exception("There is no default e-mail sender defined in e-mail settings.")
                    End If
                End With
                Return True
            End If

        End Function


        Public Shared Function IsValidEmailAddress(EmailAddress As String) As Boolean
            Dim _pattern As String = "^(([-!#$%&'+/=^_`{|}~\w])+(\.([-!#$%&'+/=^_`{|}~\w])+)*)@((([-\w])+\.)+[a-zA-Z]{2,63})$|(.*<(([-!#$%&'+/=^_`{|}~\w])+(\.([-!#$%&'+/=^_`{|}~\w])+)*)@((([-\w])+\.)+[a-zA-Z]{2,63})>$)"

            Try
                Dim _arrEmail As String() = EmailAddress.Split(";")
                If _arrEmail IsNot Nothing Then
                    If _arrEmail.Length > 0 Then
                        Dim _email As String = Nothing
                        For Each _email In _arrEmail
                            If Not String.IsNullOrEmpty(_email) AndAlso _
                                Not String.IsNullOrEmpty(_email.Trim) Then
                                If Not Text.RegularExpressions.Regex.Match(_email.Trim, _pattern).Success Then
                                    Return False
                                End If
                            End If
                        Next
                    End If
                End If
                Return True

            Catch ex As Exception
                Console.WriteLine(String.Format("Error validation(CLS_Email.IsValidEmailAddress): {0}", ex.Message))
                Throw ex
            End Try

        End Function
        '
        Public Shared Function PerformMailTo(EmailAddress As String, Optional Subject As String = "", Optional Body As String = "") As Boolean
            Try
                Dim _return As Boolean = True
                Dim _mailTo As String = EmailAddress
                If LCase(Left(_mailTo, 7)) <> "mailto:" Then
                    _mailTo = String.Format("mailto:{0}", _mailTo)
                End If
                If Subject <> String.Empty Then
                    _mailTo = _mailTo + "?subject=" + Uri.EscapeDataString(Subject)
                End If
                ''
                If Body <> String.Empty Then
                    _mailTo = _mailTo & IIf(Subject = String.Empty, "?body=", "&body=")
                    _mailTo = String.Format("{0}{1}", _mailTo, Uri.EscapeDataString(Body))
                End If

                System.Diagnostics.Process.Start(_mailTo)
                Return _return

            Catch ex As Exception
                ' The original exception is written to the console and kept only as text in the
                ' new message, after the 'Error PerformMailTo:' prefix.
                Dim _error As String = String.Format("Error PerformMailTo: {0}", ex.Message)
                Console.WriteLine(_error)
                Throw New Exception(_error)
            End Try


        End Function


    End Class
End Namespace
