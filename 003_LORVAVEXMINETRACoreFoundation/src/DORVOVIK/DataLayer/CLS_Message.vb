Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace DORVOVIK.DataLayer
    ''' <summary>
    ''' Data access for the Messages table. Each public method builds SQL text with String.Format
    ''' and runs it through SqlHelper using ConnectionString. Rows become CLS_MessageInfo objects
    ''' through GetEntity. The two GetStatus and two GetMessageType overloads translate between the
    ''' entity enums and the "0"/"1" codes stored in the table.
    ''' </summary>
    Public Class CLS_Message
        ''' <summary>
        ''' Filled by the constructor from configuration. It stays Nothing when the configuration is
        ''' absent or its pass connection string is empty, so a caller must then set it before any
        ''' query runs.
        ''' </summary>
        Property ConnectionString As String
        Sub New()
            ' The property is assigned only when CONFIG exists and PassConnectionString has text.
            ' In every other case no value is assigned here.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.PassConnectionString) Then ConnectionString = [GLOBAL].CONFIG.PassConnectionString
        End Sub
        ''' <summary>
        ''' Counts messages addressed to UserId that have IsReaded=0 and Status=0. ReceiverCodes
        ''' holds a comma-separated list of user ids. The four tests match a lone id, the first id,
        ''' a middle id and the last id. For UserId 7, "3,7,12" matches through '%,7,%'. "17,4" does
        ''' not match '7,%', because the text starts with '1'.
        ''' </summary>
        Public Function GetNewMessageCount(ByVal UserId As Integer) As Integer
            Try
                ' The scalar from ExecuteScalar is converted implicitly to the Integer return
                ' type.
                Return SqlHelper.ExecuteScalar(String.Format("
Select Count(1) 
From Messages 
Where ((TO_NUMBER(ReceiverCodes) = {0}) 
Or (ReceiverCodes Like '{0},%') 
Or (ReceiverCodes Like '%,{0},%') 
Or (ReceiverCodes Like '%,{0}')) 
And IsReaded=0
And Status=0", UserId), ConnectionString)
            Catch ex As Exception
                ' Most methods here follow this pattern: they write the message to the console,
                ' then throw a new Exception carrying only a prefixed copy of the message text.
                ' The original exception is not attached as InnerException, so callers lose its
                ' type and stack trace.
                Console.WriteLine(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Counts flags, meaning MessageType=1 rows with Status=0, addressed to UserId whose
        ''' CreationDate..FinalDate window contains the current date and time. Decode(count,0,1,0)=1
        ''' holds only when the BANG_ACTIVIDAD subquery counts zero rows. The subquery never refers
        ''' to the Messages row, so this condition has the same outcome for every candidate row: it
        ''' admits all of them or none.
        ''' </summary>
        Public Function GetNewFlagsCount(ByVal UserId As Integer) As Integer
            Try
                ' Builds the time of day as two-digit hours, minutes and seconds. For example,
                ' 9:05:03 becomes "09:05:03". The query pairs this with the date formatted as
                ' dd/MM/yyyy to match the mask 'DD/MM/YYYY HH24:MI:SS'.
                Dim HourAndMinute = "{0}:{1}:{2}"
                Dim strTimeHour As String = String.Format(HourAndMinute, Format(DateTime.Now.TimeOfDay.Hours, "00"), Format(DateTime.Now.TimeOfDay.Minutes, "00"), Format(DateTime.Now.TimeOfDay.Seconds, "00"))
                ' Placeholder {0} is the user id, {1} is today's date and {2} is the time string
                ' built above. The date text and the mask must keep the same order and separators,
                ' or TO_DATE fails.
                Return SqlHelper.ExecuteScalar(String.Format("
Select Count(1) 
From Messages 
Where ((TO_NUMBER(ReceiverCodes) = {0}) 
Or (ReceiverCodes Like '{0},%') 
Or (ReceiverCodes Like '%,{0},%') 
Or (ReceiverCodes Like '%,{0}'))
And Status=0
And MessageType=1
And Decode((SELECT Distinct Nvl(COUNT(CO_USER),0) FROM BANG_ACTIVIDAD WHERE CO_USER={0} AND FIELD IN (SELECT CODE FROM TWBI000T WHERE TWBI000T.DIRECTORY IN (SELECT TWBI000T.DIRECTORY FROM TWBI000T INNER JOIN BANG_ACTIVIDAD B2 ON B2.FIELD = TWBI000T.CODE WHERE B2.DELETED IS NULL AND B2.CO_USER = {0})) AND DELETED IS NULL),0,1,0) = 1
And (TO_DATE('{1} {2}','DD/MM/YYYY HH24:MI:SS') BETWEEN CreationDate AND FinalDate)", UserId, Format(Date.Now, "dd/MM/yyyy"), strTimeHour), ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Returns unread plain messages (type 0) plus unread flags (type 1, Status 0) whose date
        ''' window contains today, joined to activity data. Only today's date is passed here, with
        ''' no time part, unlike GetNewFlagsCount. The join DREL.ID = A.ActivityId has no outer
        ''' marker, so messages without a matching DREL row are left out. MensajeHito concatenates
        ''' field, activity, real-or-forecast date and real-or-forecast check date, separated by
        ''' '°'.
        ''' </summary>
        Public Function GetNewFlags(ByVal UserId As Integer) As List(Of EntityObjects.CLS_MessageInfo)
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("
Select ID,MessageType,ReceiverCodes,SenderId,CreationDate RegisterDate,NeedReadConfirmation,
CONCAT(MessagerUserName, CONCAT(' ', CONCAT(MessagerName, CONCAT(' ', MessagerLastName)))) SenderName,
A.Message,A.Message2,A.Message3,HTMLField,IsReaded,A.Status,A.CreationDate,
CreationHour,A.InitialHour,InitialDate,FinalDate,A.ActivityId,A.DestinationId,A.IdConfirmationMessage,A.DestinoMails,A.Asunto,A.Ubicacion,A.ScheduleCode,A.IdHelp1,A.IdHelp2,A.IdHelp3,A.Ayuda1,A.Ayuda2,A.Ayuda3,
CONCAT(B.FIELD,CONCAT('°',(CONCAT(B.ACTIVITY, CONCAT('°', (CONCAT(Nvl(DREL.DATE_REAL,DREL.DATE_FORECAST), CONCAT('°', Nvl(DREL.DATE_REAL_COMPROBATE,DREL.DATE_FORECAST_COMPROBATE)))))))))) MensajeHito
From Messages A, 
(SELECT TWBI000T.NAME_1 AS FIELD, BA.CODE AS ID, TWBI000T.NAME_1 AS ACTIVITY, BA.CO_RELATION, BA.DATE_FORECAST, BA.DATE_COMPROBATE, BA.DATE_REAL, BA.DATE_FORECAST_COMPROBATE,BA.DATE_REAL_COMPROBATE
FROM TWBI000T BA
INNER JOIN TWBI000T ON BA.CODE = TWBI000T.CODE
WHERE BA.DELETED IS NULL) DREL,
(SELECT Distinct TWBI000T.CODE AS FIELD, TWBI000T.NAME_1 AS DOMAIN, TWBI000T.LAUNCH_DATE 
FROM BANG_ACTIVIDAD 
INNER JOIN TWBI000T ON BANG_ACTIVIDAD.FIELD = TWBI000T.CODE 
AND BANG_ACTIVIDAD.INSTANCE_LABEL = TWBI000T.INSTANCE_LABEL 
AND BANG_ACTIVIDAD.DELETED IS NULL 
WHERE BANG_ACTIVIDAD.DELETED IS NULL) B
Where ((TO_NUMBER(ReceiverCodes) = {0}) 
Or (ReceiverCodes Like '{0},%') 
Or (ReceiverCodes Like '%,{0},%') 
Or (ReceiverCodes Like '%,{0}')) 
And ((MessageType=0 AND IsReaded=0) OR (MessageType=1 AND IsReaded=0 And (TO_DATE('{1}','DD/MM/YYYY HH24:MI:SS') BETWEEN A.CreationDate AND A.FinalDate And A.Status=0)))
And DREL.ID = A.ActivityId And B.FIELD = DREL.CO_RELATION(+)", UserId, Format(Date.Now, "dd/MM/yyyy")), ConnectionString)
                ' A Nothing or empty table yields an empty list, never Nothing. Each row is mapped
                ' through GetEntity, so a column missing from the select list makes the whole call
                ' fail.
                Dim ListResult As New List(Of EntityObjects.CLS_MessageInfo)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            ListResult.Add(GetEntity(dr))
                        Next
                    End If
                End If
                Return ListResult
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar el numero de mensajes de un usuario: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Returns Nothing when no row has this Id. Only the first row is used when several rows
        ''' match.
        ''' </summary>
        Public Function GetMessage(ByVal Id As Integer) As EntityObjects.CLS_MessageInfo
            Dim Result As EntityObjects.CLS_MessageInfo = Nothing
            Try
                ' GetEntity reads columns by name, so the Select * result must contain every
                ' column it touches. A missing column raises an ArgumentException inside
                ' GetEntity, which is then rewrapped twice.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From Messages Where Id={0}", Id), ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Dim RetVal As EntityObjects.CLS_MessageInfo = GetEntity(dt.Rows(0))
                        Result = RetVal
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al cargar la informacion de un mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al cargar la informacion de un mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Maps one row to a CLS_MessageInfo. Nullable columns are copied only when not DBNull,
        ''' leaving the entity's own defaults otherwise. Text columns read through ToString, so
        ''' DBNull becomes "". A Nothing row throws.
        ''' </summary>
        Private Function GetEntity(ByVal dr As DataRow) As EntityObjects.CLS_MessageInfo
            Dim Result As EntityObjects.CLS_MessageInfo
            Try
                If dr IsNot Nothing Then
                    Dim temp As New EntityObjects.CLS_MessageInfo
                    With temp
                        If Not IsDBNull(dr("CreationDate")) Then .CreationDate = dr("CreationDate")
                        ' CreationHour is read without a DBNull check. DBNull.ToString yields "",
                        ' so a null becomes an empty string after Trim.
                        .CreationHour = dr("CreationHour").ToString.Trim
                        If Not IsDBNull(dr("DestinationId")) Then .DestinationId = dr("DestinationId")
                        If Not IsDBNull(dr("FinalDate")) Then .FinalDate = dr("FinalDate")
                        If Not IsDBNull(dr("InitialDate")) Then .InitialDate = dr("InitialDate")
                        If Not IsDBNull(dr("ID")) Then .Id = dr("ID")
                        ' Reassembles the text that GetInsertScript and GetUpdateString split into
                        ' three 80-character columns. For example, a 200-character message stored
                        ' as 80, 80 and 40 characters comes back whole. DBNull parts format as
                        ' empty strings.
                        .Message = String.Format("{0}{1}{2}", dr("Message"), dr("Message2"), dr("Message3"))
                        ' Uses the string overload. An empty value, including DBNull, makes that
                        ' overload throw, so a row without MessageType fails the whole mapping.
                        .MessageType = GetMessageType(dr("MessageType").ToString)
                        If Not IsDBNull(dr("NeedReadConfirmation")) Then .NeedReadConfirmation = dr("NeedReadConfirmation")
                        If Not IsDBNull(dr("SenderId")) Then .SenderId = dr("SenderId")
                        .SenderName = dr("SenderName").ToString
                        ' Unlike MessageType, an empty or unknown Status does not throw; the enum
                        ' keeps its default value.
                        .Status = GetStatus(dr("Status").ToString)
                        .Asunto = dr("Asunto").ToString
                        .Ubicacion = dr("Ubicacion").ToString
                        .ScheduleCode = dr("ScheduleCode").ToString
                        If Not IsDBNull(dr("HTMLField")) Then .HTMLField = dr("HTMLField")
                        If Not IsDBNull(dr("ActivityId")) Then .ActivityId = dr("ActivityId")
                        If Not IsDBNull(dr("IdConfirmationMessage")) Then .IdConfirmationMessage = dr("IdConfirmationMessage")
                        If Not IsDBNull(dr("DestinoMails")) Then .DestinoMails = dr("DestinoMails")
                        If Not IsDBNull(dr("InitialHour")) Then .InitialHour = dr("InitialHour")
                    End With
                    Result = temp
                Else
                    Throw New Exception("No ha sido cargada la informacion para cargar la informacion de un mensaje")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al cargar la informacion de un mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al cargar la informacion de un mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Query by example. Each of ten properties is compared with a freshly constructed
        ''' CLS_MessageInfo, and an AND clause is added only for values that differ from that
        ''' default. For instance, with only ActivityId=5 and Asunto "X" set, the SQL becomes
        ''' "Select * From Messages Where 1=1 AND ActivityId=5 AND Asunto='X'". Returns Nothing for
        ''' a Nothing argument, otherwise a list that may be empty. There is no Try here, so
        ''' SqlHelper errors reach the caller unwrapped.
        ''' </summary>
        Public Function FindBy(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As List(Of EntityObjects.CLS_MessageInfo)
            Dim Result As List(Of EntityObjects.CLS_MessageInfo) = Nothing
            If MessageInfo IsNot Nothing Then
                Dim sql As String = ""
                Dim DefaultInfo As New EntityObjects.CLS_MessageInfo
                With MessageInfo
                    If Not .ActivityId = DefaultInfo.ActivityId Then
                        sql &= String.Format(" AND {0}={1}", "ActivityId", .ActivityId)
                    End If
                    ' String properties are compared with the default case-insensitively. A value
                    ' that differs from the default only by letter case therefore adds no filter.
                    If String.Compare(.Asunto, DefaultInfo.Asunto, True) <> 0 Then
                        sql &= String.Format(" AND {0}='{1}'", "Asunto", Funciones.sqlEscape(.Asunto))
                    End If
                    If Not .DestinationId = DefaultInfo.DestinationId Then
                        sql &= String.Format(" AND {0}={1}", "DestinationId", .DestinationId)
                    End If
                    If Not .Id = DefaultInfo.Id Then
                        sql &= String.Format(" AND {0}={1}", "ID", .Id)
                    End If
                    ' The filter tests only the Message column, which holds the first 80
                    ' characters of stored text. Message2 and Message3 are not searched.
                    If String.Compare(.Message, DefaultInfo.Message, True) <> 0 Then
                        sql &= String.Format(" AND {0}='{1}'", "Message", Funciones.sqlEscape(.Message))
                    End If
                    If Not .MessageType = DefaultInfo.MessageType Then
                        ' The enum is written as its "0"/"1" code through GetMessageType,
                        ' unquoted.
                        sql &= String.Format(" AND {0}={1}", "MessageType", Me.GetMessageType(.MessageType))
                    End If
                    If Not .SenderId = DefaultInfo.SenderId Then
                        sql &= String.Format(" AND {0}={1}", "SenderId", .SenderId)
                    End If
                    If Not .Status = DefaultInfo.Status Then
                        ' Status is likewise written through GetStatus as an unquoted code.
                        sql &= String.Format(" AND {0}={1}", "Status", Me.GetStatus(.Status))
                    End If
                    If String.Compare(.ScheduleCode, DefaultInfo.ScheduleCode, True) <> 0 Then
                        sql &= String.Format(" AND {0}='{1}'", "ScheduleCode", Funciones.sqlEscape(.ScheduleCode))
                    End If
                    If String.Compare(.HTMLField, DefaultInfo.HTMLField, True) <> 0 Then
                        sql &= String.Format(" AND {0}='{1}'", "HTMLField", Funciones.sqlEscape(.HTMLField))
                    End If
                End With
                ' The "1=1" prefix lets every collected clause begin with " AND", whether or not
                ' any filter was added.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From Messages Where {0}{1}", "1=1", sql), ConnectionString)
                Dim TemList As New List(Of EntityObjects.CLS_MessageInfo)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            TemList.Add(GetEntity(dr))
                        Next
                    End If
                End If
                Result = TemList
            End If
            Return Result
        End Function
        ''' <summary>
        ''' Returns, newest first, the plain messages (type 0) addressed to UserId, read or not.
        ''' Three Integer columns are added for display. Readed is 1 when Status is "1".
        ''' NeedReadConfirmationReaded mirrors NeedReadConfirmation. ProyPlanningReaded is always 0.
        ''' </summary>
        Public Function GetAllMessageByUser(ByVal UserId As Integer) As DataTable
            Dim Result As DataTable = Nothing
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From Messages Where ((TO_NUMBER(ReceiverCodes) = {0}) Or (ReceiverCodes Like '{0},%') Or (ReceiverCodes Like '%,{0},%') Or (ReceiverCodes Like '%,{0}')) And MessageType=0 Order By CreationDate Desc", UserId), ConnectionString)
                Dim ColReaded As New DataColumn("Readed", GetType(Integer))
                Dim ColProyPlanningReaded As New DataColumn("ProyPlanningReaded", GetType(Integer))
                Dim ColNeedReadConfirmationReaded As New DataColumn("NeedReadConfirmationReaded", GetType(Integer))
                ' The default is set before the column is added, so existing rows are filled with
                ' 0 when it joins the table. The other two new columns have no default and are
                ' filled in the loop below.
                ColProyPlanningReaded.DefaultValue = 0
                dt.Columns.Add(ColReaded)
                dt.Columns.Add(ColProyPlanningReaded)
                dt.Columns.Add(ColNeedReadConfirmationReaded)
                For Each row As DataRow In dt.Rows
                    ' These comparisons use late binding against the string "1". Any Status other
                    ' than "1" yields Readed 0, including the value 0 that SetNotReaded writes.
                    If row("Status") = "1" Then
                        row("Readed") = 1
                    Else
                        row("Readed") = 0
                    End If
                    If row("NeedReadConfirmation") = "1" Then
                        row("NeedReadConfirmationReaded") = 1
                    Else
                        row("NeedReadConfirmationReaded") = 0
                    End If
                Next
                Result = dt
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el recuperar el mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar el mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns every message sent by SenderId, of any type, newest first.
        ''' </summary>
        Public Function GetAllSendedMessageByUser(ByVal SenderId As Integer) As DataTable
            Dim Result As DataTable = Nothing
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From Messages Where SenderId = {0} Order By CreationDate Desc", SenderId), ConnectionString)
                If dt IsNot Nothing Then
                    ' Rows.Count is used as a Boolean, so any nonzero count adds the column. An
                    ' empty result comes back without a Readed column, and callers binding to that
                    ' column must allow for this.
                    If dt.Rows.Count Then
                        ' This column has no type given, so it is a String column whose default 0
                        ' is stored as text, unlike the Integer Readed column in
                        ' GetAllMessageByUser.
                        Dim ColReaded As New DataColumn("Readed")
                        ColReaded.DefaultValue = 0
                        dt.Columns.Add(ColReaded)
                    End If
                End If
                Result = dt
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el recuperar el mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar el mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns all flags (type 1) addressed to UserId, newest first. Unlike GetNewFlags, it
        ''' does not filter by Status, IsReaded or date window.
        ''' </summary>
        Public Function GetAllFlagsByUser(ByVal UserId As Integer) As DataTable
            Dim Result As DataTable = Nothing
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From Messages Where ((TO_NUMBER(ReceiverCodes) = {0}) Or (ReceiverCodes Like '{0},%') Or (ReceiverCodes Like '%,{0},%') Or (ReceiverCodes Like '%,{0}')) And MessageType=1 Order By CreationDate Desc", UserId), ConnectionString)
                Result = dt
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el recuperar hitos: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el recuperar hitos: {0}", ex.Message))
            End Try
            Return Result
        End Function


        ''' <summary>
        ''' Converts GetAllFlagsByUser's table into entities. It has no Try of its own; errors
        ''' arrive already wrapped by GetAllFlagsByUser or GetEntity.
        ''' </summary>
        Public Function GetFlagsByUser(ByVal UserId As Integer) As List(Of EntityObjects.CLS_MessageInfo)
            Dim dt As DataTable = GetAllFlagsByUser(UserId)
            Dim Result As New List(Of EntityObjects.CLS_MessageInfo)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        Result.Add(GetEntity(dr))
                    Next
                End If
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Builds the Insert statement text, or returns "" for a Nothing argument. The text starts
        ''' with an empty line from AppendLine(). Placeholder {24}, CreationHour, sits out of
        ''' numeric order, right after CreationDate. CreationDate {3} receives
        ''' Now.ToShortTimeString. Status is always written as 0. The Message text is split with Mid
        ''' into characters 1–80, 81–160 and 161–240, and anything beyond 240 is not stored. For
        ''' example, a 100-character message gives Message 1–80, Message2 81–100 and an empty
        ''' Message3.
        ''' </summary>
        Public Function GetInsertScript(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As String
            Dim Result As String = String.Empty
            Try
                If MessageInfo IsNot Nothing Then
                    With MessageInfo
                        Dim InsertString As New StringBuilder("")
                        InsertString.AppendLine()
                        ' Dates not later than the cutoff, including an unset Date.MinValue,
                        ' become the literal Null. Later dates are written through To_Date with
                        ' only their day, month and year, so any time part is dropped.
                        ' NeedReadConfirmation is written as 1 or 0.
                        InsertString.AppendLine(String.Format("Insert Into Messages (MessageType,DestinationId,SenderName,CreationDate,CreationHour,SenderId,NeedReadConfirmation,Message,Message2,Message3,InitialDate,FinalDate,Status,Asunto,Ubicacion,ScheduleCode,ActivityId,HTMLField,IdConfirmationMessage,DestinoMails,IdHelp1,IdHelp2,IdHelp3,Ayuda1,Ayuda2,Ayuda3) values ({0},{1},'{2}','{3}','{24}',{4},{5},'{6}','{7}','{8}',{9},{10},0,'{11}','{12}','{13}',{14},'{15}',{16},'{17}',{18},{19},{20},'{21}','{22}','{23}')", Me.GetMessageType(.MessageType), .DestinationId, Funciones.sqlEscape(.SenderName), Now.ToShortTimeString(), .SenderId, IIf(.NeedReadConfirmation, 1, 0), Funciones.sqlEscape(Mid(.Message, 1, 80)), Funciones.sqlEscape(Mid(.Message, 81, 80)), Funciones.sqlEscape(Mid(.Message, 161, 80)), IIf(.InitialDate > New Date(1950, 1, 1), String.Format("To_Date('{0}', 'dd/MM/yyyy')", Format(.InitialDate, "dd/MM/yyyy")), "Null"), IIf(.FinalDate > New Date(1950, 1, 1), String.Format("To_Date('{0}', 'dd/MM/yyyy')", Format(.FinalDate, "dd/MM/yyyy")), "Null"), Funciones.sqlEscape(.Asunto), Funciones.sqlEscape(.Ubicacion), Funciones.sqlEscape(.ScheduleCode), .ActivityId, Funciones.sqlEscape(.HTMLField), .IdConfirmationMessage, Funciones.sqlEscape(.DestinoMails), .IdHelp1, .IdHelp2, .IdHelp3, Funciones.sqlEscape(.Ayuda1), Funciones.sqlEscape(.Ayuda2), Funciones.sqlEscape(.Ayuda3), Funciones.sqlEscape(.CreationHour)))
                        Result = InsertString.ToString
                    End With
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el script de insercion: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el script de insercion: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Appends a Returning clause to the generated insert and returns the scalar
        ''' SqlHelper.ExecuteScalar yields, converted to Integer. GetInsertScript must therefore end
        ''' with the values list and no terminator.
        ''' </summary>
        Public Function Insert(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As Integer
            Try
                Return SqlHelper.ExecuteScalar(Me.GetInsertScript(MessageInfo) & " Returning Id into :rtId", ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar el insert: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar el insert: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Builds an Update that overwrites a fixed set of columns for the row whose ID equals
        ''' MessageInfo.Id. Returns Nothing for a Nothing argument, unlike GetInsertScript, which
        ''' returns "". MessageType, DestinationId, sender fields, creation fields, DestinoMails and
        ''' the help columns are never changed by this statement.
        ''' </summary>
        Public Function GetUpdateString(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As String
            Dim Result As String = Nothing
            Try
                If MessageInfo IsNot Nothing Then
                    With MessageInfo
                        Dim UpdateString As New StringBuilder("Update Messages Set ")
                        UpdateString.AppendLine()
                        ' Status is written as a quoted '0' or '1' code from GetStatus, whereas
                        ' SetNotReaded writes an unquoted 0.
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Status", Me.GetStatus(.Status)))
                        ' The same 80-character split as the insert applies, so GetEntity can
                        ' rejoin the three parts.
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Message", Funciones.sqlEscape(Mid(.Message, 1, 80))))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Message2", Funciones.sqlEscape(Mid(.Message, 81, 80))))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Message3", Funciones.sqlEscape(Mid(.Message, 161, 80))))
                        ' The same date rule as the insert applies: dates not after the cutoff
                        ' become Null, and later ones keep only the day.
                        UpdateString.AppendLine(String.Format("{0}={1},", "InitialDate", IIf(.InitialDate > New Date(1950, 1, 1), String.Format("To_Date('{0}', 'dd/MM/yyyy')", Format(.InitialDate, "dd/MM/yyyy")), "Null")))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Asunto", Funciones.sqlEscape(.Asunto)))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "Ubicacion", Funciones.sqlEscape(.Ubicacion)))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "ScheduleCode", Funciones.sqlEscape(.ScheduleCode)))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "ActivityId", Funciones.sqlEscape(.ActivityId)))
                        UpdateString.AppendLine(String.Format("{0}={1},", "FinalDate", IIf(.FinalDate > New Date(1950, 1, 1), String.Format("To_Date('{0}', 'dd/MM/yyyy')", Format(.FinalDate, "dd/MM/yyyy")), "Null")))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "HTMLField", Funciones.sqlEscape(.HTMLField)))
                        UpdateString.AppendLine(String.Format("{0}='{1}',", "NeedReadConfirmation", Funciones.sqlEscape(.NeedReadConfirmation)))
                        ' Every assignment above ends with a comma and this last one has none. An
                        ' added column must keep that pattern so the text before WHERE stays
                        ' valid.
                        UpdateString.AppendLine(String.Format("{0}='{1}'", "IdConfirmationMessage", Funciones.sqlEscape(.IdConfirmationMessage)))
                        UpdateString.AppendLine(String.Format(" WHERE ID={0}", .Id))
                        Result = UpdateString.ToString
                    End With
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el script de actualizacion: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el script de actualizacion: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Runs GetUpdateString's text with a Returning clause and converts the scalar result to
        ''' Integer. A Nothing argument leaves only the Returning clause as the statement.
        ''' </summary>
        Public Function Update(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As Integer
            Try
                Return SqlHelper.ExecuteScalar(Me.GetUpdateString(MessageInfo) + " Returning Id into :retID", ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar la actualizacion: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar la actualizacion: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Deletes the row with this Id and returns the converted ExecuteScalar result.
        ''' </summary>
        Public Function Delete(ByVal MessageId As Integer) As Integer
            Try
                Return SqlHelper.ExecuteScalar(String.Format("Delete From Messages Where Id={0}", MessageId), ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar la eliminacion: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar la eliminacion: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Maps the enum to its stored code: NeedReadConfirmation to "0", Readed to "1", and any
        ''' other value to "". Used by FindBy and GetUpdateString.
        ''' </summary>
        Private Function GetStatus(ByVal Status As EntityObjects.CLS_MessageInfo.eStatus) As String
            Dim Result As String
            Try
                Result = String.Empty
                Select Case Status
                    Case EntityObjects.CLS_MessageInfo.eStatus.NeedReadConfirmation
                        Result = "0"
                    Case EntityObjects.CLS_MessageInfo.eStatus.Readed
                        Result = "1"
                End Select
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Maps Message to "0" and Flag to "1". Any other value yields "", which the callers then
        ''' place directly in SQL.
        ''' </summary>
        Private Function GetMessageType(ByVal MessageType As EntityObjects.CLS_MessageInfo.eMessageType) As String
            Dim Result As String
            Try
                Result = String.Empty
                Select Case MessageType
                    Case EntityObjects.CLS_MessageInfo.eMessageType.Message
                        Result = "0"
                    Case EntityObjects.CLS_MessageInfo.eMessageType.Flag
                        Result = "1"
                End Select
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Parses the stored code back to the enum. Text other than "0" or "1" leaves Result at the
        ''' enum's default value. Nothing or "" throws, and the throw is caught and rewrapped here,
        ''' so the message carries two prefixes.
        ''' </summary>
        Private Function GetMessageType(ByVal MessageType As String) As EntityObjects.CLS_MessageInfo.eMessageType
            Dim Result As EntityObjects.CLS_MessageInfo.eMessageType
            Try
                If Not String.IsNullOrEmpty(MessageType) Then
                    Select Case MessageType
                        Case "0"
                            Result = EntityObjects.CLS_MessageInfo.eMessageType.Message
                        Case "1"
                            Result = EntityObjects.CLS_MessageInfo.eMessageType.Flag
                    End Select
                Else
                    Throw New Exception("No ha sido manipulado el tipo de mensaje")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el tipo de mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el tipo de mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Same mapping as the MessageType parser, but empty or unknown input returns the enum
        ''' default silently instead of throwing.
        ''' </summary>
        Private Function GetStatus(ByVal Status As String) As EntityObjects.CLS_MessageInfo.eStatus
            Dim Result As EntityObjects.CLS_MessageInfo.eStatus
            Try
                If Not String.IsNullOrEmpty(Status) Then
                    Select Case Status
                        Case "0"
                            Result = EntityObjects.CLS_MessageInfo.eStatus.NeedReadConfirmation
                        Case "1"
                            Result = EntityObjects.CLS_MessageInfo.eStatus.Readed
                    End Select
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el estado del mensaje: {0}", ex.Message))
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Sets Status to 0 for one message. IsReaded is not touched, so GetNewMessageCount counts
        ''' the message again only if its IsReaded is already 0.
        ''' </summary>
        Public Function SetNotReaded(ByVal Id As Integer) As Integer
            Try
                Return SqlHelper.ExecuteScalar(String.Format("Update Messages Set {0}=0 Where Id={1}", "Status", Id), ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al ejecutar la actualizacion: {0}", ex.Message))
                Throw New Exception(String.Format("Error al ejecutar la actualizacion: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Removes every row of Messages with no condition. The error message is built once and
        ''' used for both the console and the thrown exception.
        ''' </summary>
        Public Sub DeleteAllMessage()
            Try
                SqlHelper.ExecuteScalar(String.Format("Delete From Messages"), ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al ejecutar la actualizacion: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the same delete as Delete, but on failure throws a new Exception with the bare
        ''' message, with no console output and no prefix.
        ''' </summary>
        Public Function DeleteSendedMail(ByVal Id As Integer) As Integer
            Try
                Return SqlHelper.ExecuteScalar(String.Format("Delete From Messages Where Id={0}", Id), ConnectionString)
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function
    End Class
End Namespace
