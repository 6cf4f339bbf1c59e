' Business-layer wrapper for schedule appointments that sits over a data-layer class of the same
' name, held in one shared field, so the connection string and schedule configuration set here
' reach every data call. Save validates an activity and then does one of three things: inserts it,
' updates it in place, or, when the day or assigned user of a still-open activity changes, writes
' a cancelled history row before updating the live one. SaveAppointment persists without that
' logic. NotifyActivity creates or refreshes an internal message and may email it, while
' SendActivityByEmail sends a plain SMTP summary. The IInternalBook members expose the book's
' name, description, version, header mode and a fixed list of template field descriptors.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.Interfaces
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Constantes
Imports LORVAVEX.EVRERA.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer


Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Business object for the appointment book. Every data operation goes through the single
    ''' m_ScheduleAppointmentDAL instance, so callers must set ConnectionString, and
    ''' ScheduleConfigInfo where a method reads it, on this object before calling data methods.
    ''' </summary>
    Public Class CLS_ScheduleAppointment
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Returned unchanged by the BookName property, and m_BookDescription by BookDescription,
        ''' so these constants are what IInternalBook consumers see.
        ''' </summary>
        Public Const m_BookName As String = "Agenda_Sistema"
        Public Const m_BookDescription As String = "Citas de la Agenda"
        ''' <summary>
        ''' One data-layer object per business object. ConnectionString and ScheduleConfigInfo are
        ''' stored on it rather than here, so replacing this field discards both settings.
        ''' </summary>
        Public m_ScheduleAppointmentDAL As Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_ScheduleAppointment = New Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_ScheduleAppointment
        ''' <summary>
        ''' FixedHeaderTable returns a literal True rather than reading this constant, so changing
        ''' the value here does not change what the interface reports.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Pure pass-through to the data layer, with no local copy. Reading it returns whatever the
        ''' DAL currently holds.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_ScheduleAppointmentDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_ScheduleAppointmentDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Also stored only on the DAL. GetSimpleReport dereferences it, so it must be assigned
        ''' before a report is requested.
        ''' </summary>
        Public Property ScheduleConfigInfo As CLS_ScheduleConfigInfo
            Get
                Return m_ScheduleAppointmentDAL.ScheduleConfigInfo
            End Get
            Set(ByVal value As CLS_ScheduleConfigInfo)
                m_ScheduleAppointmentDAL.ScheduleConfigInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Loads one appointment by Id straight from the data layer. Save relies on it to read the
        ''' stored version of a record before deciding how to persist changes.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As CLS_ScheduleAppointmentInfo

            Return m_ScheduleAppointmentDAL.GetEntityObject(Id)

        End Function

        ''' <summary>
        ''' Returns the record's Id after persisting: the new Id on insert, or the unchanged Id on
        ''' update. Any exception, including validation failures and the reschedule refusal, is
        ''' logged to the console and rethrown as a new Exception whose message is prefixed with
        ''' "EXCEPTION =".
        ''' </summary>
        Public Function Save(ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Integer

            Dim UpScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo

            Try

                ' With a Nothing argument nothing is saved and the function falls off its end, so
                ' Visual Basic returns the Integer default of 0.
                If ScheduleAppointmentInfo IsNot Nothing Then

                    With ScheduleAppointmentInfo
                        ' This is the same object reference as the argument, not a copy, so the Id
                        ' assigned on insert and the dates set below are visible through both
                        ' names and to the caller.
                        UpScheduleAppointmentInfo = ScheduleAppointmentInfo
                        ' validate either returns True or throws, so the False branch never runs
                        ' and invalid input always ends in the Catch below.
                        If validate(ScheduleAppointmentInfo) Then
                            ' An Id of 0 marks a new activity. The Id returned by Insert is
                            ' written back so the Return below reports it.
                            If UpScheduleAppointmentInfo.Id = 0 Then
                                ScheduleAppointmentInfo.Id = m_ScheduleAppointmentDAL.Insert(ScheduleAppointmentInfo)
                            Else
                                ' The stored record, not the incoming one, decides the branch. If
                                ' the lookup yields Nothing, reading StatusId raises an exception
                                ' that the Catch wraps like any other.
                                Dim UpdScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo = GetEntityObject(UpScheduleAppointmentInfo.Id)
                                ' Only a stored status of PROGRAMADA or REPROGRAMADA may be
                                ' changed. Any other stored status falls to Case Else and is
                                ' refused.
                                Select Case UpdScheduleAppointmentInfo.StatusId
                                    Case CLS_ScheduleAppointmentInfo.eStatus.PROGRAMADA, CLS_ScheduleAppointmentInfo.eStatus.REPROGRAMADA
                                        'solo se puede reprogramar si no ha sido ejecutada ni cancelada
                                        'se crea una nueva actividad
                                        'se coloca la misma fecha de la programacion original
                                        UpScheduleAppointmentInfo.ModificationDate = Now
                                        ' These two checks look at the incoming status. An open
                                        ' activity being marked EJECUTADA gets its EndDate
                                        ' stamped, and one being marked CANCELADA gets its
                                        ' CancelationDate stamped, before either persistence path
                                        ' runs.
                                        If UpScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.EJECUTADA Then
                                            UpScheduleAppointmentInfo.EndDate = Now
                                        End If
                                        If UpScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.CANCELADA Then
                                            UpScheduleAppointmentInfo.CancelationDate = Now
                                        End If
                                        ' Captured before the stored object is rewritten below,
                                        ' because its StartDate is needed both for the comparison
                                        ' and for the history comment.
                                        Dim LastStartDate As Date = UpdScheduleAppointmentInfo.StartDate
                                        ' Only the calendar day is compared, via culture-formatted
                                        ' short date strings, together with the assigned user.
                                        ' Moving an activity from 09:00 to 15:00 on the same day
                                        ' for the same user is therefore a plain update, while
                                        ' moving it to the next day or reassigning it takes the
                                        ' Else path.
                                        If LastStartDate.ToShortDateString = UpScheduleAppointmentInfo.StartDate.ToShortDateString _
                                            AndAlso UpdScheduleAppointmentInfo.AssignedUser = UpScheduleAppointmentInfo.AssignedUser Then

                                            ' Same day and same user: the incoming record
                                            ' overwrites the stored row with no history kept.
                                            m_ScheduleAppointmentDAL.Update(ScheduleAppointmentInfo)

                                        Else
                                            ' The freshly loaded stored record is turned into a
                                            ' cancelled history entry. It keeps the original start
                                            ' date, user and activity data, and it is inserted as
                                            ' a separate row further down.
                                            With UpdScheduleAppointmentInfo

                                                ' Zeroing the Id makes the later Insert create a new
                                                ' row instead of touching the existing record, which
                                                ' keeps its Id and receives the incoming values.
                                                .Id = 0
                                                .CancelationDate = Now
                                                ' Appends a note to the old comment naming the
                                                ' activity type and the original date. That date is
                                                ' the first 10 characters of the date's
                                                ' culture-dependent string form.
                                                .Comment = String.Format("{0} Cambio de Agenda del proceso {1} originalmente programada para el día {2}", .Comment, .ActivityTypeName, Mid(LastStartDate.Date, 1, 10))
                                                .ModificationDate = Now
                                                .ReprogDate = Now
                                                .StatusId = CLS_ScheduleAppointmentInfo.eStatus.CANCELADA

                                            End With
                                            'se coloca actividad anterior cancelada
                                            ScheduleAppointmentInfo.ModificationDate = Now
                                            ' The live record is marked as rescheduled now.
                                            ' EndDate records where it used to start and
                                            ' EstimatedDate records where it now starts, so both
                                            ' dates survive on the updated row.
                                            ScheduleAppointmentInfo.ReprogDate = Now
                                            ' Uses the stored StartDate, which the With block
                                            ' above did not change, so this is the pre-reschedule
                                            ' start.
                                            ScheduleAppointmentInfo.EndDate = UpdScheduleAppointmentInfo.StartDate
                                            ScheduleAppointmentInfo.EstimatedDate = ScheduleAppointmentInfo.StartDate
                                            'se coloca actividad anterior reprogramada                
                                            m_ScheduleAppointmentDAL.Insert(UpdScheduleAppointmentInfo)
                                            'se actualiza la actividad actual
                                            m_ScheduleAppointmentDAL.Update(ScheduleAppointmentInfo)

                                        End If
                                    ' Any stored status other than the two open ones ends up here.
                                    ' The message is then prefixed with "EXCEPTION =" by the
                                    ' Catch.
                                    Case Else
                                        Throw New Exception("No se puede reprogramar una activdad programada. Ha cambiado la fecha de la programación original")
                                End Select

                            End If

                        End If
                        ' Returned for both insert and update, because the assignment on the
                        ' insert path writes the new Id into this shared reference.
                        Return UpScheduleAppointmentInfo.Id
                    End With

                End If

            Catch ex As Exception
                ' Rewrapping nests prefixes. A negative StartHour is first reported by validate as
                ' "EXCEPTION =La hora..." and then arrives here, so the caller receives "EXCEPTION
                ' =EXCEPTION =La hora...".
                Dim msgTxt As String = String.Format("EXCEPTION ={0}", ex.Message)
                Console.WriteLine(msgTxt)
                Throw New Exception(msgTxt)
            End Try

        End Function

        ''' <summary>
        ''' Simpler persistence path: no validation, no status check and no history row. Records
        ''' with an Id of 0 go to InsertAppointment and all others to UpdateAppointment. A Nothing
        ''' argument returns 0.
        ''' </summary>
        Public Function SaveAppointment(ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Integer

            Try

                If ScheduleAppointmentInfo IsNot Nothing Then

                    With ScheduleAppointmentInfo
                        If ScheduleAppointmentInfo.Id = 0 Then
                            ' The Id from InsertAppointment is stored on the argument so the .Id
                            ' returned below is the new key.
                            ScheduleAppointmentInfo.Id = m_ScheduleAppointmentDAL.InsertAppointment(ScheduleAppointmentInfo)
                        Else
                            m_ScheduleAppointmentDAL.UpdateAppointment(ScheduleAppointmentInfo)
                        End If
                        ' Inside the With block .Id is the argument's Id, which the insert has
                        ' already updated by this point.
                        Return .Id
                    End With

                End If


            Catch ex As Exception
                Dim msgTxt As String = String.Format("EXCEPTION ={0}", ex.Message)
                Console.WriteLine(msgTxt)
                Throw New Exception(msgTxt)
            End Try

        End Function


        ''' <summary>
        ''' Creates or refreshes one notification message per activity and schedule code, and emails
        ''' it only in the case checked after saving. Returns True once a message is saved. Returns
        ''' the Boolean default False when Notify is off or the user Id is not positive.
        ''' </summary>
        Public Function NotifyActivity(ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo, UserInfo As CLS_UserInfo, WelraviaCfg As CLS_WelraviaConfigurationInfo) As Boolean

            ' All three arguments are required up front and missing ones throw immediately, even
            ' when Notify is off and nothing would be sent.
            If ScheduleAppointmentInfo Is Nothing Then
                Throw New Exception("No se suministró información de la actividad")
            End If
            If UserInfo Is Nothing Then
                Throw New Exception("No se suministró información del Usuario")
            End If
            If WelraviaCfg Is Nothing Then
                Throw New Exception("No se suministró configuración de la aplicación")
            End If

            If ScheduleAppointmentInfo.Notify Then
                If UserInfo IsNot Nothing Then
                    ' A user Id of 0 or less skips notification silently rather than throwing.
                    If UserInfo.Id > 0 Then
                        Dim ph As New CLS_Message
                        Dim NewMessageInfo As New CLS_MessageInfo
                        Dim LastMessageInfoList As List(Of CLS_MessageInfo)
                        Dim LastMessageInfo As CLS_MessageInfo

                        ' This probe object carries only the activity Id and schedule code as
                        ' search keys. If FindBy returns nothing usable, the same object becomes
                        ' the new message.
                        NewMessageInfo.ActivityId = ScheduleAppointmentInfo.Id
                        NewMessageInfo.ScheduleCode = ScheduleAppointmentInfo.ScheduleConfigCode
                        LastMessageInfoList = ph.FindBy(NewMessageInfo)
                        If LastMessageInfoList IsNot Nothing Then
                            If LastMessageInfoList.Count > 0 Then
                                ' When earlier messages exist for this activity and schedule, the
                                ' first one is reused and overwritten, so repeated calls refresh
                                ' one message instead of adding duplicates.
                                NewMessageInfo = LastMessageInfoList.Item(0)
                            End If
                        End If

                        LastMessageInfo = NewMessageInfo
                        With LastMessageInfo
                            .ActivityId = ScheduleAppointmentInfo.Id
                            ' Subject and body both take the comment cut to at most 500
                            ' characters. A 700-character comment keeps its first 500.
                            .Asunto = Mid(ScheduleAppointmentInfo.Comment, 1, 500)
                            .CreationDate = Now
                            .CreationHour = ScheduleAppointmentInfo.StartDate.ToShortTimeString()
                            .DestinationId = UserInfo.Id
                            ' The message window is fixed at 30 minutes from the activity start: a
                            ' 09:00 start gives InitialDate 09:00 and FinalDate 09:30.
                            .FinalDate = ScheduleAppointmentInfo.StartDate.AddMinutes(30)
                            .InitialDate = ScheduleAppointmentInfo.StartDate
                            .Message = Mid(ScheduleAppointmentInfo.Comment, 1, 500)
                            .MessageType = CLS_MessageInfo.eMessageType.Notification
                            .ScheduleCode = ScheduleAppointmentInfo.ScheduleConfigCode
                            .Status = CLS_MessageInfo.eStatus.Creado
                            ' The sender is the current gUsuario when one is set. Otherwise the
                            ' fixed system sender Id 1 and the system name are used.
                            If gUsuario IsNot Nothing Then
                                .SenderId = gUsuario.ID
                                .SenderName = gUsuario.Nombre
                            Else
                                .SenderId = 1
                                .SenderName = "Zalnobexsystem"
                            End If
                            ' An activity already cancelled or executed still gets its message
                            ' saved, but with status Cancelado, which also keeps the email step
                            ' below from running.
                            If ScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.CANCELADA _
                                OrElse ScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.EJECUTADA Then
                                .Status = CLS_MessageInfo.eStatus.Cancelado
                            End If
                        End With
                        ' The message is saved before the email decision, so the record exists
                        ' even if the email step throws.
                        ph.Save(LastMessageInfo)

                        ' Email goes out only when the saved message still reports Id 0 and status
                        ' Creado. Both operands of And are evaluated.
                        If LastMessageInfo.Id = 0 And LastMessageInfo.Status = CLS_MessageInfo.eStatus.Creado Then
                            ph.SendNotificationEmail(LastMessageInfo, WelraviaCfg)
                        End If

                        ' Reached only on the notify path. Every other path falls through and
                        ' returns False.
                        Return True
                    End If
                End If
            End If

        End Function

        ''' <summary>
        ''' Sends the activity summary by SMTP to the assigned user. Nothing is sent, and no error
        ''' is raised, when the user has no address, has UseMail off, or when the SMTP server or
        ''' password in WelraviaCfg is empty.
        ''' </summary>
        Public Function SendActivityByEmail(ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo, AssignedUser As CLS_UserInfo, WelraviaCfg As CLS_WelraviaConfigurationInfo) As Boolean

            ' The activity and the assigned user are checked here. WelraviaCfg is read without a
            ' Nothing check further down, so callers must always pass a configuration.
            If ScheduleAppointmentInfo Is Nothing Then
                Throw New Exception("No se suministró información de la actividad")
            End If
            If AssignedUser Is Nothing Then
                Throw New Exception("No se suministró información del usuario asignado")
            End If

            With ScheduleAppointmentInfo

                ' Both conditions must hold: a non-empty Email and UseMail set. Otherwise the
                ' function falls through and returns False.
                If Not String.IsNullOrEmpty(AssignedUser.Email) Then
                    If AssignedUser.UseMail Then
                        Dim bodyMessage As New Text.StringBuilder

                        ' The body is plain text built line by line, with the date and time taken
                        ' from StartDate in the current culture's short formats.
                        bodyMessage.AppendLine(String.Format("ACTIVIDAD:   {0}", .ActivityTypeName))
                        bodyMessage.AppendLine(String.Format("Fecha:       {0}   Hora:  {1}", .StartDate.ToShortDateString, .StartDate.ToShortTimeString))
                        ' The asset line is included only when HelpId1 is positive, so activities
                        ' with no first asset omit it.
                        If .HelpId1 > 0 Then
                            bodyMessage.AppendLine(String.Format("Activo:                   {0}", .Help1))
                        End If
                        bodyMessage.AppendLine(String.Format("Descripción:           {0}", .Comment))

                        bodyMessage.AppendLine("Realizado por:  ")
                        bodyMessage.AppendLine(" Asunto: Aviso de la Agenda de Mantenimiento")
                        ' fin mensaje

                        Dim DestinationMail() As String = Split(AssignedUser.Email, ";")
                        ' DestinationMail, split from Email on semicolons just above, allows
                        ' several recipients: "a@x;b@y" yields two entries.
                        With WelraviaCfg
                            ' A configured server and password are both required. With either one
                            ' empty the send is skipped and the function returns False.
                            If Not String.IsNullOrEmpty(.SmtpServer) AndAlso Not String.IsNullOrEmpty(.SmtpPass) Then
                                ' SmtpLogin serves as both the login and the sender address, and
                                ' gUsuario.Nombre as the display name. Without a logged-in
                                ' gUsuario, the system sender name is used instead.
                                CLS_Email.SendEmailMessage(.SmtpServer,
                                                          .SmtpPort,
                                                          .SmtpLogin,
                                                          .SmtpPass,
                                                          .SmtpLogin, If(gUsuario IsNot Nothing, gUsuario.Nombre, "Zalnobexsystem"), DestinationMail, "Agenda de Mantenimiento", bodyMessage.ToString, False, True, Nothing, WelraviaCfg.SmtpSSL)
                                ' True means SendEmailMessage returned without throwing. Failures
                                ' inside it propagate to the caller, since this method has no
                                ' Catch.
                                Return True
                            End If

                        End With
                    End If

                End If
            End With

        End Function


        ''' <summary>
        ''' Throws on the first broken rule and otherwise returns True, so it never returns False. A
        ''' Nothing argument passes validation.
        ''' </summary>
        Private Function validate(AppointmentInfo As CLS_ScheduleAppointmentInfo) As Boolean
            Try

                If AppointmentInfo IsNot Nothing Then
                    With AppointmentInfo

                        ' Only lower bounds are checked: StartHour 25 or StartMinute 75 pass,
                        ' while -1 fails.
                        If .StartHour < 0 Then Throw New Exception("La hora de programación no puede ser negativa")
                        If .StartMinute < 0 Then Throw New Exception("El minuto de programación no puede ser negativo")
                        ' Type name and assigned user must be non-empty strings. Whitespace-only
                        ' values are accepted because IsNullOrEmpty does not trim.
                        If String.IsNullOrEmpty(.ActivityTypeName) Then Throw New Exception("El proceso a realizar no puede ser nulo")
                        If String.IsNullOrEmpty(.AssignedUser) Then Throw New Exception("La persona responsable de la actividad no puede ser nulo")
                        ' A StatusId of 0 is accepted. Only negative values are refused.
                        If .StatusId < 0 Then Throw New Exception("El estado de la actividad no es válido")

                    End With
                End If

                Return True

            Catch ex As Exception
                ' Same prefix-and-rethrow pattern as Save, which is why callers of Save see the
                ' prefix twice for validation errors.
                Dim msgTxt As String = String.Format("EXCEPTION ={0}", ex.Message)
                Console.WriteLine(msgTxt)
                Throw New Exception(msgTxt)
            End Try

        End Function

        ''' <summary>
        ''' Query by example, delegated directly to the data layer, which decides which properties
        ''' of the argument act as filters.
        ''' </summary>
        Public Function FindBy(ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As List(Of CLS_ScheduleAppointmentInfo)

            Return m_ScheduleAppointmentDAL.FindBy(ScheduleAppointmentInfo)

        End Function

        ''' <summary>
        ''' Returns the data layer's report for the given predefined filter. Before that, if the
        ''' current ScheduleConfigInfo has no ViewName, it is saved through CLS_ScheduleConfigBAL so
        ''' the report runs against a saved configuration.
        ''' </summary>
        Public Function GetSimpleReport(PredefinedFilter As String) As DataTable

            ' Dereferences ScheduleConfigInfo, so the property must have been set on this object
            ' before the call.
            If String.IsNullOrEmpty(ScheduleConfigInfo.ViewName) Then
                Dim ah As New CLS_ScheduleConfigBAL
                Dim p As Integer = ah.Save(ScheduleConfigInfo)
            End If

            ' PredefinedFilter is passed through unchanged. Its meaning is defined by the data
            ' layer.
            Return m_ScheduleAppointmentDAL.GetSimpleReport(PredefinedFilter)

        End Function

        ''' <summary>
        ''' Builds a new CLS_ScheduleAppointmentInfo by copying property values through
        ''' CLS_Reflection. Returns Nothing for a Nothing argument, and wraps any copy failure with
        ''' the "EXCEPTION =" prefix.
        ''' </summary>
        Public Function Copy(ScheduleAppointment As CLS_ScheduleAppointmentInfo) As CLS_ScheduleAppointmentInfo

            Dim result As CLS_ScheduleAppointmentInfo = Nothing

            Try

                If ScheduleAppointment IsNot Nothing Then

                    ' DirectCast requires CopyPropertyValues to return an object of exactly this
                    ' type or a subtype, otherwise an InvalidCastException is wrapped and thrown.
                    result = DirectCast(CLS_Reflection.CopyPropertyValues(ScheduleAppointment), CLS_ScheduleAppointmentInfo)

                End If

            Catch ex As Exception
                Dim msgTxt As String = String.Format("EXCEPTION ={0}", ex.Message)
                Console.WriteLine(msgTxt)
                Throw New Exception(msgTxt)
            End Try

            Return result

        End Function

        ''' <summary>
        ''' Pass-through count of expired activities for a user and reference date. The
        ''' ScheduleConfigInfo parameter shadows the property of the same name, so the argument is
        ''' used, not the stored configuration.
        ''' </summary>
        Public Function GetExpiredActivitiesNumber(ScheduleConfigInfo As CLS_ScheduleConfigInfo, UserLogin As String, ReferenceDate As Date) As Integer

            Return m_ScheduleAppointmentDAL.GetExpiredActivitiesNumber(ScheduleConfigInfo, UserLogin, ReferenceDate)

        End Function

        ''' <summary>
        ''' Unlike the other methods, failures here are not rethrown: the message is logged and -1
        ''' is returned, so callers must check for -1 instead of catching.
        ''' </summary>
        Public Function DeleteAppointment(Id As Integer) As Long

            Try
                Return m_ScheduleAppointmentDAL.DeleteAppointment(Id)

            Catch ex As Exception
                Console.WriteLine(String.Format("EXCEPTION ={0}", ex.Message))
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Returns the data layer's table of appointments for the login and schedule
        ''' configurations. Failures are rethrown with the "EXCEPTION =" prefix, without the console
        ''' logging other methods do.
        ''' </summary>
        Public Function GetAppointments(UserLogin As String, SchedulesConfig As List(Of CLS_ScheduleConfigInfo)) As DataTable

            Try
                Return m_ScheduleAppointmentDAL.GetAppointments(UserLogin, SchedulesConfig)

            Catch ex As Exception
                Throw New Exception(String.Format("EXCEPTION ={0}", ex.Message))

            End Try

        End Function

        ''' <summary>
        ''' Constant version text reported through IInternalBook.
        ''' </summary>
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "5.2.3.3 (Diciembre-2021)"
            End Get
        End Property

        ''' <summary>
        ''' Always True regardless of m_FixedTableName.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds, on every call, a fresh ordered collection describing the book's fields. Each
        ''' descriptor sits at X 5, and Y grows by 20 per entry from 5 to 905, so list order matches
        ''' vertical layout. Every entry uses SectionType "E". Errors are logged and rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Dim Template_Field_Collection As CLS_Template_Field_Collection = Nothing

            Try

                Template_Field_Collection = New CLS_Template_Field_Collection
                Dim Template_Field As New CLS_Template_Fields

                ' First descriptor is the integer Id: mandatory, read-only and at TabIndex 0.
                ' Later entries advance TabIndex by 4 up to 132, then by 2 and 4.
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id"
                    .FieldName = "Id"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                Template_Field_Collection.Add(Template_Field)

                Dim Template_Field_2 As New CLS_Template_Fields

                With Template_Field_2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "nombre de la agenda"
                    .FieldName = "nombre de la agenda"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                Template_Field_Collection.Add(Template_Field_2)

                Dim Template_Field_3 As New CLS_Template_Fields
                With Template_Field_3
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre"
                    .FieldName = "Nombre de la Actividad"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                Template_Field_Collection.Add(Template_Field_3)

                Dim Template_Field_4 As New CLS_Template_Fields
                With Template_Field_4
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "descripción / activo asociado"
                    .FieldName = "descripción / activo asociado"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                Template_Field_Collection.Add(Template_Field_4)

                Dim Template_Field_5 As New CLS_Template_Fields
                With Template_Field_5
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Tipo de Actividad"
                    .FieldName = "Tipo de Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                Template_Field_Collection.Add(Template_Field_5)

                Dim Template_Field_6 As New CLS_Template_Fields
                With Template_Field_6
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Comentario de la Actividad"
                    .FieldName = "Comentario de la Actividad"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                Template_Field_Collection.Add(Template_Field_6)


                Dim Template_Field_7 As New CLS_Template_Fields
                With Template_Field_7
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Día de la actividad"
                    .FieldName = "Día de la actividad"
                    .FieldType = "Date"
                    .isMandatory = True
                    .Length = 0
                    ' Some descriptors carry a one-letter Letter value (A to J, M, N, O, P, Q, U,
                    ' V, W), while the rest leave it empty.
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                Template_Field_Collection.Add(Template_Field_7)

                Dim Template_Field_8 As New CLS_Template_Fields
                With Template_Field_8
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Mes de la actividad"
                    .FieldName = "Mes de la actividad"
                    .FieldType = "Date"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 28
                End With
                Template_Field_Collection.Add(Template_Field_8)

                Dim Template_Field_9 As New CLS_Template_Fields
                With Template_Field_9
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Año de la actividad"
                    .FieldName = "Año de la actividad"
                    .FieldType = "Date"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 32
                End With
                Template_Field_Collection.Add(Template_Field_9)

                ' Reusing the variable is only valid because each block assigns a New instance.
                ' Without New, the same object would be added repeatedly and the last With block
                ' would overwrite every earlier entry.
                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Tiempo estimado de duración"
                    .FieldName = "Duración Estimada"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "Hora programada"
                    .FieldName = "Hora programada"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 40
                End With
                Template_Field_Collection.Add(Template_Field)


                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "Minuto programado"
                    .FieldName = "Minuto programado"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 44
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 245
                    .Description = "Primer activo asociado a la Actividad"
                    .FieldName = "Primer activo asociado a la Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "F"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 48
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 265
                    .Description = "Segundo activo asociado a la Actividad"
                    .FieldName = "Segundo activo asociado a la Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "G"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 52
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 285
                    .Description = "Tercer activo asociado a la Actividad"
                    .FieldName = "Tercer activo asociado a la Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "H"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 56
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 305
                    .Description = "Primer Proceso Asociado a la Actividad"
                    .FieldName = "Primer Proceso asociado a la Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "I"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 60
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 325
                    .Description = "Segumndo Proceso Asociado a la Actividad"
                    .FieldName = "Segundo Proceso Asociado a la Actividad"
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "J"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 64
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 345
                    .Description = "Marca de Notificación por  Correo"
                    .FieldName = "Notificar"
                    .FieldType = "Boolean"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 68
                End With
                Template_Field_Collection.Add(Template_Field)


                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 365
                    .Description = "Notificaciòn por Correo Electrónico Enviada"
                    .FieldName = "Correo Enviado"
                    .FieldType = "Boolean"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 72
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 385
                    .Description = "Marca para Actividad Ejecutada"
                    .FieldName = "Ejecutado"
                    .FieldType = "Boolean"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 76
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 405
                    .Description = "Marcado para Actividad Cancelada"
                    .FieldName = "Cancelado"
                    .FieldType = "Boolean"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 80
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 425
                    .Description = "Marcado para Actividad Reprogramada"
                    .FieldName = "Reprogramado"
                    .FieldType = "Boolean"
                    .isMandatory = True
                    .Length = 0
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 84
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 445
                    .Description = "Código del año de la Actividad"
                    .FieldName = "Código de Inspección"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 88
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 465
                    .Description = "Añoorden de la Actividad"
                    .FieldName = "Orden de la Actividad"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 92
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 485
                    .Description = "orden de mantenimiento"
                    .FieldName = "orden de mantenimiento"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 96
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 505
                    .Description = "orden de mantenimiento"
                    .FieldName = "orden de servicio"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 100
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 525
                    .Description = "acción de la actividad programada"
                    .FieldName = "acción "
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "M"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 104
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 545
                    .Description = "objeto de la actividad programada"
                    .FieldName = "objeto "
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "O"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 108
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 565
                    .Description = "operación de la actividad programada"
                    .FieldName = "operación "
                    .FieldType = "Int"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "N"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 112
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 585
                    .Description = "Actividad de la programación"
                    .FieldName = "Act. Programada"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 116
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 605
                    .Description = "Desborde A de la actividad"
                    .FieldName = "Desborde A"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "P"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 120
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 625
                    .Description = "Tiempo de Intervalo"
                    .FieldName = "Tiempo Intervalo"
                    .FieldType = "Text"
                    ' From here several descriptors are not mandatory (isMandatory False), unlike
                    ' the entries above.
                    .isMandatory = False
                    .Length = 0
                    .Letter = "U"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 124
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 645
                    .Description = "Unidad de Tiempo para el Desborde A"
                    .FieldName = "Desborde A uTiempo"
                    .FieldType = "Text"
                    .isMandatory = False
                    .Length = 0
                    .Letter = "Q"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 128
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 665
                    ' The only descriptor that sets a DefaultValue, and the only one typed
                    ' "TextBox", with Length 50.
                    .DefaultValue = "SIN_NOMBRE"
                    .Description = "Nombre de Atributo Variable donde se almacena la Actividad Programada"
                    .FieldName = "Tipo de Programación"
                    .FieldType = "TextBox"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 132
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 685
                    .Description = "Agenda de mantenimiento"
                    .FieldName = "Agenda de mantenimiento"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 134
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 705
                    .Description = "Variable Asociada Activo 1"
                    .FieldName = "Var. Asociada Activo 1"
                    .FieldType = "Int"
                    .isMandatory = False
                    .Length = 0
                    .Letter = "V"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 136
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 725
                    .Description = "Variable Asociada Proceso 1"
                    .FieldName = "Var. Asociada Proceso 1"
                    .FieldType = "Int"
                    .isMandatory = False
                    .Length = 0
                    .Letter = "W"
                    ' The first descriptor marked editable (Read_Only False). Apart from the
                    ' inspection-point fields at the end, all others are read-only.
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 140
                End With
                Template_Field_Collection.Add(Template_Field)

                ' From this entry on, no TabIndex is assigned, so these descriptors keep whatever
                ' default CLS_Template_Fields provides.
                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 745
                    .Description = "Colección de Actividades Programadas"
                    .FieldName = "Colección Act. Programadas"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 765
                    .Description = "Código de la Ruta de la Actividad"
                    .FieldName = "Ruta de la Actividad"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 785
                    .Description = "Programación asignada al usuario"
                    .FieldName = "Programación asignada al usuario"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 805
                    .Description = "Estado de la Actividad"
                    .FieldName = "Estado de la Actividad"
                    .FieldType = "Text"
                    .isMandatory = True
                    .Length = 1
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                ' Shares the FieldName "Estado de la Actividad" with the previous entry, but is
                ' typed "TAC", optional and editable. Code that looks descriptors up by FieldName
                ' will find two matches.
                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 825
                    .Description = "Estado de la Actividad"
                    .FieldName = "Estado de la Actividad"
                    .FieldType = "TAC"
                    .isMandatory = False
                    .Length = 1
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)


                ' The last four descriptors describe an inspection point. All are optional and
                ' editable, with text lengths capped at 200 where a length is set.
                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 845
                    .Description = "Ubicación del Punto de Inspección"
                    .FieldName = "Ubicación del Punto"
                    .FieldType = "Text"
                    .isMandatory = False
                    .Length = 200
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 865
                    .Description = "Estado del Punto de Inspección"
                    .FieldName = "Estado del Punto"
                    .FieldType = "TAC"
                    .isMandatory = False
                    .Length = 0
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 885
                    .Description = "Comentario del Punto de Inspección"
                    .FieldName = "Comentario del Punto"
                    .FieldType = "Text"
                    .isMandatory = False
                    .Length = 200
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 905
                    .Description = "Marcado de Feroz"
                    .FieldName = "Marcado de Feroz"
                    .FieldType = "TAC"
                    .isMandatory = False
                    .Length = 0
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                End With
                Template_Field_Collection.Add(Template_Field)

                ' Returned only after every descriptor has been added. A failure part-way never
                ' yields a partial collection because the Catch rethrows.
                Return Template_Field_Collection

            Catch ex As Exception
                ' Logs a fixed message plus the exception text, then rethrows the same exception
                ' object rather than wrapping it.
                Console.WriteLine("Error Obteniendo Estructura de Plantilla de Registro de programmación : " & ex.Message)
                Throw ex
            End Try

        End Function
    End Class

End Namespace
