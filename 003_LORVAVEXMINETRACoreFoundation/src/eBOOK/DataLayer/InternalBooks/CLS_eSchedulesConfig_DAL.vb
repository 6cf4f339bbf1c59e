Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_eSchedulesConfig_DAL
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.InternalBooks
''' <summary>
''' Reads and writes schedule configuration records and fetches the calendar data they describe.
''' Each reading method copies this instance's ConnectionString into a new CLS_MAESTRA to resolve
''' the physical table name, builds SQL text with String.Format and runs it through SqlHelper. Each
''' catch block throws a new Exception built from the failure's ex.Message only, so callers see
''' nested message text rather than the original exception type.
''' </summary>
Public Class CLS_eSchedulesConfig_DAL
    ''' <summary>
    ''' Public name of the book; the methods in this class do not read it and pass p.a(6908926) to
    ''' CLS_MAESTRA, Functions.InsertinBook and Functions.UpdateinBook instead.
    ''' </summary>
    Public Const BookName As String = "eSchedulesConfig"
    ''' <summary>
    ''' Connection string asociada a la conexion al Motor de Base de datos
    ''' </summary>
    ''' <value>CadenaConexion</value>
    ''' <returns>Connection string asociada a la conexion al Motor de Base 
    ''' de datos</returns>
    Public Property ConnectionString() As String
        Set(ByVal value As String)
            cf = value
        End Set
        Get
            Return cf
        End Get
    End Property
    ''' <summary>
    ''' Backing field for ConnectionString. It stays Nothing when the constructor finds no system
    ''' connection string, and every method reads it through the property, so it must be set before
    ''' any call.
    ''' </summary>
    Private cf As String

    'Constructor
    Public Sub New()
        ' The AndAlso stops the property read when [GLOBAL].CONFIG is Nothing. An empty
        ' SystemConnectionString is not copied, which leaves ConnectionString at Nothing for the
        ' caller to assign.
        If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Obtiene un objeto con los datos de un elemento de la tabla
    ''' </summary>
    ''' <param name="Id">Identificador del elemento a consultar</param>
    ''' <returns>Objecto con informacion</returns>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_eSchedulesConfig_Info
        Try
            ' A fresh CLS_MAESTRA gets this instance's connection string, so the header table name
            ' is resolved against the same database the query later runs on; the same steps repeat
            ' in every reading method below.
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(p.a(6908926))
            Dim strTableName As String
            strTableName = strDocTableName
            m.GetDetailTableName(p.a(6908926))
            ' Only the header table name is checked. A blank name ends the call with an exception
            ' whose text is p.a(6916160) formatted with the book key.
            If String.IsNullOrWhiteSpace(strTableName) Then
                Throw New Exception(String.Format(p.a(6916160), p.a(6908926)))
            End If

            ' Id is formatted straight into the query text. Only row 0 of the result is mapped, so
            ' any further rows are ignored; a Nothing table and an empty table both give Nothing.
            Dim query As String = String.Format(p.a(6916235), strTableName, Id)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
            If dt Is Nothing Then Return Nothing
            If dt.Rows.Count > 0 Then Return RowToObject(dt.Rows(0))
            Return Nothing
        Catch ex As Exception
            ' Any failure, including the blank-table exception thrown just above, is caught here
            ' and replaced by a new exception, so callers get the p.a(7044568) message wrapping
            ' the inner text.
            Throw New Exception(String.Format(p.a(7044568), ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Maps one row to a new CLS_eSchedulesConfig_Info. Each column is read only when it is not
    ''' DBNull, so a null column leaves the property at whatever value the new object starts with.
    ''' The nested StartDateInfo, EndDateInfo and mapping objects are written in place, which relies
    ''' on the new object already holding them. A column missing from the row makes the indexer
    ''' throw, and the catch turns that into the p.a(6916997) message. The column keys match those
    ''' in ObjectToFieldValueList, so a saved object reads back with the same values.
    ''' </summary>
    Private Function RowToObject(ByVal dr As DataRow) As CLS_eSchedulesConfig_Info
        Try
            If dr Is Nothing Then Return Nothing
            Dim obj As New CLS_eSchedulesConfig_Info

            ' The Id column is read here but never written by ObjectToFieldValueList; Delete is
            ' the only method that writes it, and it writes a negated value.
            If Not IsDBNull(dr(p.a(7070092))) Then obj.Id = CType(dr(p.a(7070092)), Integer)

            If Not IsDBNull(dr(p.a(7049856))) Then obj.Code = CType(dr(p.a(7049856)), String)
            If Not IsDBNull(dr(p.a(7073383))) Then obj.Name = CType(dr(p.a(7073383)), String)
            If Not IsDBNull(dr(p.a(7070366))) Then obj.Description = CType(dr(p.a(7070366)), String)

            ' AptStartDateTimeOfDay and AptEndDateTimeOfDay stay as text here. GetAppointments
            ' parses them with TimeSpan.TryParse, so a value that does not parse is simply not
            ' applied instead of failing at load time.
            If Not IsDBNull(dr(p.a(6908881))) Then obj.OutOfInterval = CType(dr(p.a(6908881)), Boolean)
            If Not IsDBNull(dr(p.a(6908453))) Then obj.AptStartDateTimeOfDay = CType(dr(p.a(6908453)), String)
            If Not IsDBNull(dr(p.a(6908417))) Then obj.AptEndDateTimeOfDay = CType(dr(p.a(6908417)), String)
            If Not IsDBNull(dr(p.a(6908446))) Then obj.AppointmentFilterId = CType(dr(p.a(6908446)), Integer)
            If Not IsDBNull(dr(p.a(6908524))) Then obj.ResourceFilterId = CType(dr(p.a(6908524)), Integer)
            If Not IsDBNull(dr(p.a(6908482))) Then obj.FlyoutHtmlText = CType(dr(p.a(6908482)), String)
            If Not IsDBNull(dr(p.a(6922266))) Then obj.RefreshDataTime = CType(dr(p.a(6922266)), Integer)

            If Not IsDBNull(dr(p.a(6922713))) Then obj.AddProcessId = CType(dr(p.a(6922713)), Integer)
            If Not IsDBNull(dr(p.a(6922284))) Then obj.EditProcessId = CType(dr(p.a(6922284)), Integer)
            If Not IsDBNull(dr(p.a(6922240))) Then obj.DeleteProcessId = CType(dr(p.a(6922240)), Integer)

            ' Type and IntervalType are cast to enums. A number outside the defined values still
            ' converts, then matches no Case in GetStartDate or GetEndDate, which leaves their
            ' 1900-01-01 default.
            If Not IsDBNull(dr(p.a(6908503))) Then obj.StartDateInfo.Type = CType(dr(p.a(6908503)), eDateType)
            If Not IsDBNull(dr(p.a(6908587))) Then obj.StartDateInfo.IntervalValue = CType(dr(p.a(6908587)), Integer)
            If Not IsDBNull(dr(p.a(6908548))) Then obj.StartDateInfo.IntervalType = CType(dr(p.a(6908548)), CLS_eSchedulesConfig_Info.eIntervalType)
            If Not IsDBNull(dr(p.a(6908640))) Then obj.StartDateInfo.StartDate = CType(dr(p.a(6908640)), Date)
            If Not IsDBNull(dr(p.a(6908656))) Then obj.StartDateInfo.BookName = CType(dr(p.a(6908656)), String)
            If Not IsDBNull(dr(p.a(6908616))) Then obj.StartDateInfo.FieldName = CType(dr(p.a(6908616)), String)
            If Not IsDBNull(dr(p.a(6909217))) Then obj.StartDateInfo.DocumentNumber = CType(dr(p.a(6909217)), Integer)
            If Not IsDBNull(dr(p.a(6909239))) Then obj.StartDateInfo.Exclude = CType(dr(p.a(6909239)), Boolean)

            ' EndDateInfo has its own set of columns parallel to StartDateInfo, with AptEndDate in
            ' place of StartDate. GetEndDate reads AptEndDate for both the PARAMETER and
            ' SPECIFIC_DATE cases.
            If Not IsDBNull(dr(p.a(6909198))) Then obj.EndDateInfo.Type = CType(dr(p.a(6909198)), eDateType)
            If Not IsDBNull(dr(p.a(6909212))) Then obj.EndDateInfo.IntervalType = CType(dr(p.a(6909212)), CLS_eSchedulesConfig_Info.eIntervalType)
            If Not IsDBNull(dr(p.a(6909306))) Then obj.EndDateInfo.IntervalValue = CType(dr(p.a(6909306)), Integer)
            If Not IsDBNull(dr(p.a(6909265))) Then obj.EndDateInfo.AptEndDate = CType(dr(p.a(6909265)), Date)
            If Not IsDBNull(dr(p.a(6909347))) Then obj.EndDateInfo.BookName = CType(dr(p.a(6909347)), String)
            If Not IsDBNull(dr(p.a(6909365))) Then obj.EndDateInfo.FieldName = CType(dr(p.a(6909365)), String)
            If Not IsDBNull(dr(p.a(6909324))) Then obj.EndDateInfo.DocumentNumber = CType(dr(p.a(6909324)), Integer)
            If Not IsDBNull(dr(p.a(6909340))) Then obj.EndDateInfo.Exclude = CType(dr(p.a(6909340)), Boolean)

            ' Each data source name below is later passed to CLS_MAESTRA.GetHeaderTableName by the
            ' matching Get method. Each mapping holds column names of that source table, read as
            ' text and used to build the SELECT list.
            If Not IsDBNull(dr(p.a(6909425))) Then obj.AppointmentDataSource = CType(dr(p.a(6909425)), String)
            If Not IsDBNull(dr(p.a(6909381))) Then obj.AppointmentMapping.AppointmentId = CType(dr(p.a(6909381)), String)
            If Not IsDBNull(dr(p.a(6909393))) Then obj.AppointmentMapping.Subject = CType(dr(p.a(6909393)), String)
            If Not IsDBNull(dr(p.a(6908966))) Then obj.AppointmentMapping.Description = CType(dr(p.a(6908966)), String)
            If Not IsDBNull(dr(p.a(6908987))) Then obj.AppointmentMapping.End = CType(dr(p.a(6908987)), String)
            If Not IsDBNull(dr(p.a(6908932))) Then obj.AppointmentMapping.Start = CType(dr(p.a(6908932)), String)
            If Not IsDBNull(dr(p.a(6908951))) Then obj.AppointmentMapping.AllDay = CType(dr(p.a(6908951)), String)
            If Not IsDBNull(dr(p.a(6909031))) Then obj.AppointmentMapping.Label = CType(dr(p.a(6909031)), String)
            If Not IsDBNull(dr(p.a(6909046))) Then obj.AppointmentMapping.Status = CType(dr(p.a(6909046)), String)
            If Not IsDBNull(dr(p.a(6908998))) Then obj.AppointmentMapping.Location = CType(dr(p.a(6908998)), String)
            If Not IsDBNull(dr(p.a(6909012))) Then obj.AppointmentMapping.ResourceId = CType(dr(p.a(6909012)), String)

            If Not IsDBNull(dr(p.a(6909096))) Then obj.AppointmentStatusDataSource = CType(dr(p.a(6909096)), String)
            If Not IsDBNull(dr(p.a(6909059))) Then obj.AppointmentStatusMapping.Id = CType(dr(p.a(6909059)), String)
            If Not IsDBNull(dr(p.a(6909074))) Then obj.AppointmentStatusMapping.DisplayName = CType(dr(p.a(6909074)), String)
            If Not IsDBNull(dr(p.a(6909162))) Then obj.AppointmentStatusMapping.Color = CType(dr(p.a(6909162)), String)

            If Not IsDBNull(dr(p.a(6909176))) Then obj.AppointmentLabelDataSource = CType(dr(p.a(6909176)), String)
            If Not IsDBNull(dr(p.a(6909139))) Then obj.AppointmentLabelMapping.Id = CType(dr(p.a(6909139)), String)
            If Not IsDBNull(dr(p.a(6909730))) Then obj.AppointmentLabelMapping.DisplayName = CType(dr(p.a(6909730)), String)
            If Not IsDBNull(dr(p.a(6909754))) Then obj.AppointmentLabelMapping.Color = CType(dr(p.a(6909754)), String)

            If Not IsDBNull(dr(p.a(6909704))) Then obj.ResourceDataSource = CType(dr(p.a(6909704)), String)
            If Not IsDBNull(dr(p.a(6909724))) Then obj.ResourceMapping.Id = CType(dr(p.a(6909724)), String)
            If Not IsDBNull(dr(p.a(6909800))) Then obj.ResourceMapping.DisplayName = CType(dr(p.a(6909800)), String)
            If Not IsDBNull(dr(p.a(6909821))) Then obj.ResourceMapping.ParentId = CType(dr(p.a(6909821)), String)
            If Not IsDBNull(dr(p.a(6909779))) Then obj.ResourceMapping.StatusId = CType(dr(p.a(6909779)), String)
            If Not IsDBNull(dr(p.a(6909857))) Then obj.ResourceMapping.Image = CType(dr(p.a(6909857)), String)

            If Not IsDBNull(dr(p.a(6909872))) Then obj.ResourceStatusDataSource = CType(dr(p.a(6909872)), String)
            If Not IsDBNull(dr(p.a(6909835))) Then obj.ResourceStatusMapping.Id = CType(dr(p.a(6909835)), String)
            If Not IsDBNull(dr(p.a(6909850))) Then obj.ResourceStatusMapping.DisplayName = CType(dr(p.a(6909850)), String)
            If Not IsDBNull(dr(p.a(6909938))) Then obj.ResourceStatusMapping.Color = CType(dr(p.a(6909938)), String)
            If Not IsDBNull(dr(p.a(6909888))) Then obj.ResourceStatusMapping.Image = CType(dr(p.a(6909888)), String)

            Return obj
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6916997), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Inserts
    ''' </summary>
    ''' <param name="EntityObject">Objetct with new data</param>
    ''' <returns>Identifier number if insert</returns>
    Public Function Insert(ByVal EntityObject As CLS_eSchedulesConfig_Info) As Integer
        Try
            If Not EntityObject Is Nothing Then
                ' InsertinBook receives the full field list and its integer result is returned
                ' unchanged; the third argument is Nothing here and in Update.
                Dim res As Integer = Functions.InsertinBook(p.a(6908926), ObjectToFieldValueList(EntityObject), Nothing, ConnectionString)
                Return res
            Else
                ' A Nothing argument throws inside the Try, so it is caught at once and reported
                ' through the p.a(6917070) message, both on the console and in the rethrown
                ' exception.
                Throw New Exception(p.a(6917088))
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format(p.a(6917070), ex.Message))
            Throw New Exception(String.Format(p.a(6917070), ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Updates
    ''' </summary>
    ''' <param name="EntityObject">Objetct with new data</param>
    ''' <returns>number</returns>
    Public Function Update(ByVal EntityObject As CLS_eSchedulesConfig_Info) As Integer
        Try
            If Not EntityObject Is Nothing Then
                ' The record to change is chosen by EntityObject.Id. Id is not part of the field
                ' list itself, so Update never changes a record's Id.
                Dim res As Integer = Functions.UpdateinBook(p.a(6908926), ObjectToFieldValueList(EntityObject), Nothing, EntityObject.Id, ConnectionString)
                Return res
            Else
                Throw New Exception(p.a(6917088))
            End If
        Catch ex As Exception
            ' Uses the same console-then-rethrow handling as Insert, with the p.a(6917084)
            ' message; a Nothing argument reuses the p.a(6917088) text.
            Console.WriteLine(String.Format(p.a(6917084), ex.Message))
            Throw New Exception(String.Format(p.a(6917084), ex.Message))

        End Try
    End Function

    ''' <summary>
    ''' Builds the field list shared by Insert and Update. Every property that RowToObject reads has
    ''' an entry here except Id. Each entry is tagged with a FieldType for Functions: Clave for
    ''' Code, SiNo for the flags, Numero for ids, enums and intervals, Fecha for the two dates and
    ''' Texto for the rest. Enum values are passed as they are and typed Numero.
    ''' </summary>
    Private Function ObjectToFieldValueList(ByVal EntityObject As CLS_eSchedulesConfig_Info) As List(Of CLS_FieldValues)
        Try
            Dim FieldList As New List(Of CLS_FieldValues)

            ' Dates earlier than this are left out of the list, so an unset DateTime, whose
            ' default is year 1, is never sent as a value for its column.
            Dim zeroDateTime As New DateTime(1753, 1, 1)
            With EntityObject
                FieldList.Add(New CLS_FieldValues(p.a(7049856), .Code, FieldType.Clave))
                FieldList.Add(New CLS_FieldValues(p.a(7073383), .Name, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(7070366), .Description, FieldType.Texto))

                FieldList.Add(New CLS_FieldValues(p.a(6908881), .OutOfInterval, FieldType.SiNo))
                FieldList.Add(New CLS_FieldValues(p.a(6908453), .AptStartDateTimeOfDay, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908417), .AptEndDateTimeOfDay, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908446), .AppointmentFilterId, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6908524), .ResourceFilterId, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6908482), .FlyoutHtmlText, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6922266), .RefreshDataTime, FieldType.Numero))

                FieldList.Add(New CLS_FieldValues(p.a(6922713), .AddProcessId, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6922284), .EditProcessId, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6922240), .DeleteProcessId, FieldType.Numero))

                FieldList.Add(New CLS_FieldValues(p.a(6908503), .StartDateInfo.Type, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6908548), .StartDateInfo.IntervalType, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6908587), .StartDateInfo.IntervalValue, FieldType.Numero))
                ' Example: a StartDate still at its default is earlier than 1753-01-01, so no
                ' entry is added for that column; any date from 1753-01-01 on is sent with
                ' FieldType.Fecha.
                If .StartDateInfo.StartDate >= zeroDateTime Then FieldList.Add(New CLS_FieldValues(p.a(6908640), .StartDateInfo.StartDate, FieldType.Fecha))
                FieldList.Add(New CLS_FieldValues(p.a(6908656), .StartDateInfo.BookName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908616), .StartDateInfo.FieldName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909217), .StartDateInfo.DocumentNumber, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6909239), .StartDateInfo.Exclude, FieldType.SiNo))

                FieldList.Add(New CLS_FieldValues(p.a(6909198), .EndDateInfo.Type, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6909212), .EndDateInfo.IntervalType, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6909306), .EndDateInfo.IntervalValue, FieldType.Numero))
                ' The same cut-off applies to AptEndDate, the only date held by EndDateInfo.
                If .EndDateInfo.AptEndDate >= zeroDateTime Then FieldList.Add(New CLS_FieldValues(p.a(6909265), .EndDateInfo.AptEndDate, FieldType.Fecha))
                FieldList.Add(New CLS_FieldValues(p.a(6909347), .EndDateInfo.BookName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909365), .EndDateInfo.FieldName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909324), .EndDateInfo.DocumentNumber, FieldType.Numero))
                FieldList.Add(New CLS_FieldValues(p.a(6909340), .EndDateInfo.Exclude, FieldType.SiNo))

                FieldList.Add(New CLS_FieldValues(p.a(6909425), .AppointmentDataSource, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909381), .AppointmentMapping.AppointmentId, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909393), .AppointmentMapping.Subject, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908966), .AppointmentMapping.Description, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908987), .AppointmentMapping.End, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908932), .AppointmentMapping.Start, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908951), .AppointmentMapping.AllDay, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909031), .AppointmentMapping.Label, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909046), .AppointmentMapping.Status, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6908998), .AppointmentMapping.Location, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909012), .AppointmentMapping.ResourceId, FieldType.Texto))

                FieldList.Add(New CLS_FieldValues(p.a(6909096), .AppointmentStatusDataSource, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909059), .AppointmentStatusMapping.Id, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909074), .AppointmentStatusMapping.DisplayName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909162), .AppointmentStatusMapping.Color, FieldType.Texto))

                FieldList.Add(New CLS_FieldValues(p.a(6909176), .AppointmentLabelDataSource, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909139), .AppointmentLabelMapping.Id, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909730), .AppointmentLabelMapping.DisplayName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909754), .AppointmentLabelMapping.Color, FieldType.Texto))

                FieldList.Add(New CLS_FieldValues(p.a(6909704), .ResourceDataSource, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909724), .ResourceMapping.Id, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909800), .ResourceMapping.DisplayName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909821), .ResourceMapping.ParentId, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909779), .ResourceMapping.StatusId, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909857), .ResourceMapping.Image, FieldType.Texto))

                FieldList.Add(New CLS_FieldValues(p.a(6909872), .ResourceStatusDataSource, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909835), .ResourceStatusMapping.Id, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909850), .ResourceStatusMapping.DisplayName, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909938), .ResourceStatusMapping.Color, FieldType.Texto))
                FieldList.Add(New CLS_FieldValues(p.a(6909888), .ResourceStatusMapping.Image, FieldType.Texto))

            End With

            Return FieldList
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6916608), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Does not remove the row: it writes -Math.Abs(Id) into the Id column of the record found by
    ''' Id. Example: Id 42 writes -42, and Id -42 also writes -42, so the stored value is negative
    ''' either way. The UpdateinBook result is returned unchanged, and errors go to the console and
    ''' the rethrown exception with the p.a(6916658) message.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Try
            Dim FieldList As New List(Of CLS_FieldValues)
            FieldList.Add(New CLS_FieldValues(p.a(7070092), -Math.Abs(Id), FieldType.Numero))
            Dim res As Integer = Functions.UpdateinBook(p.a(6908926), FieldList, Nothing, Id, ConnectionString)
            Return res
        Catch ex As Exception
            Console.WriteLine(String.Format(p.a(6916658), ex.Message))
            Throw New Exception(String.Format(p.a(6916658), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Trae datos generales, apto para creacion de combos o tablas resumen
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        ' Runs the p.a(6909489) query over the header table and returns the DataTable untouched;
        ' unlike the calendar methods, no Decimal-to-Double conversion is applied.
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(p.a(6908926))
            Dim strTableName As String
            strTableName = strDocTableName
            If String.IsNullOrWhiteSpace(strTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If
            Dim query As String = String.Format(p.a(6909489), strTableName)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
            Return dt
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6916873), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Searchs a specific configuration and returns its own ID
    ''' </summary>
    Public Function GetId(ByVal Code As String) As Integer
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(p.a(6908926))
            Dim strTableName As String
            strTableName = strDocTableName
            If String.IsNullOrWhiteSpace(strTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If
            ' Single quotes in Code are doubled before it goes into the query text, so ab'c is
            ' sent as ab''c. A Nothing code passes Nothing to String.Format, which formats it as
            ' empty.
            Dim query As String = String.Format(p.a(6909528), strTableName, If(Code Is Nothing, Nothing, Code.Replace("'", "''")))
            ' A Nothing or DBNull scalar, as when no record has the code, gives 0, so callers must
            ' treat 0 as not found. A found value is converted to Integer with CType.
            Dim iD As Object = SqlHelper.ExecuteScalar(query, ConnectionString)
            If Not iD Is Nothing Then
                If Not IsDBNull(iD) Then Return CType(iD, Integer)
            End If
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6916519), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Devuelve el valor de un campo tipo fecha asociado al cnonfiguracion prorporcionada
    ''' </summary>
    ''' <param name="BookName">Libro</param>
    ''' <param name="FieldName">Campo</param>
    ''' <param name="Id">Id del registro a buscar</param>
    Public Function GetDate(ByVal BookName As String, ByVal FieldName As String, ByVal Id As Integer) As DateTime
        ' Unlike the other readers, the table comes from the BookName argument, and FieldName and
        ' Id are formatted into the query text. GetStartDate and GetEndDate call it for their
        ' BOOKFIELD case.
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(BookName)
            Dim strTableName As String
            strTableName = strDocTableName
            If String.IsNullOrWhiteSpace(strTableName) Then
                Throw New Exception(String.Format(p.a(6909910), BookName))
            End If
            Dim query As String = String.Format(p.a(6909599), strTableName, FieldName, Id)
            Dim result As Object = SqlHelper.ExecuteScalar(query, ConnectionString)
            If Not result Is Nothing Then
                If Not IsDBNull(result) Then Return Convert.ToDateTime(result)
            End If
            ' Return Nothing in a DateTime function yields DateTime's default value, year 1, when
            ' the field is empty or no row matches. GetStartDate and GetEndDate then raise that to
            ' their 1900-01-01 floor.
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6909659), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Trae las citas que coincidan con la configuracion del calendario
    ''' </summary>
    ''' <param name="SchedulesConfigInfo">Informacion del calendario</param>
    ''' <param name="Filter">Filtro adicional</param>
    Public Function GetAppointments(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
        ' Builds and runs the appointment query for one configuration. It computes the date range
        ' from StartDateInfo and EndDateInfo, builds a SELECT list from the mapped source columns,
        ' and adds columns referenced by FlyoutHtmlText. It filters rows by the range and the
        ' optional Filter, can overwrite the time of day of start and end values, and finally
        ' converts Decimal columns to Double.
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(SchedulesConfigInfo.AppointmentDataSource)
            If String.IsNullOrWhiteSpace(strDocTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            ' The range is anchored on today at midnight by the local clock, so the same
            ' configuration returns different rows on different days.
            Dim NowDate As DateTime = Now
            Dim BaseDate As Date = NowDate.Date
            Dim AptRangeStartDate As DateTime = GetStartDate(BaseDate, SchedulesConfigInfo.StartDateInfo)
            ' The end is computed from the range start, not from today, so an end Interval of
            ' CURRENT_DATE or DAYS counts from the start. Example: start DAYS 5 and end DAYS 3
            ' give an end eight days after today.
            Dim AptRangeEndDate As DateTime = GetEndDate(AptRangeStartDate, SchedulesConfigInfo.EndDateInfo)
            Dim ExternalEndDate As DateTime = AptRangeEndDate
            Dim ExternalStartDate As DateTime = AptRangeStartDate
            ' When the end falls before the start, the end is raised to the start, so the range is
            ' never inverted. Example: start DAYS 5 and end DAYS -3 give an end two days after
            ' today, which is before the start, so the end becomes the start day.
            If ExternalEndDate < AptRangeStartDate Then ExternalEndDate = AptRangeStartDate

            ' The builder starts with the p.a(7070092) column, the same key RowToObject and Delete
            ' use for Id. Each mapped column that is set is appended after a p.a(7059558)
            ' separator through the p.a(6906158) format, with the source column and a fixed second
            ' value. Blank mappings are skipped, so the output holds only the fields that were
            ' mapped.
            Dim columns As New System.Text.StringBuilder(p.a(7070092))
            With SchedulesConfigInfo.AppointmentMapping
                If Not String.IsNullOrWhiteSpace(.AppointmentId) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .AppointmentId, p.a(6906115)))
                    String.Format(p.a(6906135), .AppointmentId)
                End If
                If Not String.IsNullOrWhiteSpace(.Subject) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Subject, p.a(6906217)))
                End If
                If Not String.IsNullOrWhiteSpace(.Description) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Description, p.a(7070366)))
                End If

                ' The Start and End mappings also feed the date condition below, where they are
                ' formatted in whether or not they were added to the column list here.
                If Not String.IsNullOrWhiteSpace(.Start) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Start, p.a(6906235)))
                End If
                If Not String.IsNullOrWhiteSpace(.End) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .End, p.a(6906183)))
                End If
                If Not String.IsNullOrWhiteSpace(.ResourceId) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .ResourceId, p.a(6906189)))
                End If
                If Not String.IsNullOrWhiteSpace(.Status) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Status, p.a(7064649)))
                End If
                If Not String.IsNullOrWhiteSpace(.Label) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Label, p.a(6906274)))
                End If
                If Not String.IsNullOrWhiteSpace(.Location) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .Location, p.a(6899813)))
                End If
                If Not String.IsNullOrWhiteSpace(.AllDay) Then
                    If columns.Length > 0 Then columns.Append(p.a(7059558))
                    columns.Append(String.Format(p.a(6906158), .AllDay, p.a(6899736)))
                End If
            End With

            'Adiciona las columnas de campos de referencia previstos en el FlyOuthtmlText
            If Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.FlyoutHtmlText) Then
                ' Runs only when FlyoutHtmlText has text. The p.a(6906286) query returns rows
                ' whose p.a(7077128) value is taken as a field name, then upper-cased and trimmed.
                Dim query As String = String.Format(p.a(6906286), strDocTableName)
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        For Each row As DataRow In dt.Rows
                            Dim FieldName As String = row(p.a(7077128)).ToString.ToUpper.Trim
                            ' A field is added only when the upper-cased flyout text contains it
                            ' in the p.a(6942117) form and the upper-cased column list does not
                            ' already contain it in the p.a(6906364) form. Both sides are
                            ' upper-cased, so the match ignores case.
                            If Not String.IsNullOrWhiteSpace((FieldName)) AndAlso SchedulesConfigInfo.FlyoutHtmlText.ToUpper.Contains(String.Format(p.a(6942117), FieldName)) AndAlso Not columns.ToString.ToUpper.Contains(String.Format(p.a(6906364), FieldName)) Then
                                If columns.Length > 0 Then columns.Append(p.a(7059558))
                                columns.Append(String.Format(p.a(6942117), FieldName))
                            End If
                        Next
                    End If
                End If
            End If
            'PREPARA ULTIMAS CONDICIONES DE FILTRO
            Dim df As String = p.a(7074423)
            ' The two branches swap which range bound is compared with the Start and End mappings.
            ' With OutOfInterval set, Start is checked against the range end and End against the
            ' range start; otherwise Start is checked against the range start and End against the
            ' range end. Both dates are written as text with the df format.
            Dim cnd As New Text.StringBuilder
            With SchedulesConfigInfo.AppointmentMapping
                If SchedulesConfigInfo.OutOfInterval Then
                    cnd.AppendFormat(p.a(6906319), .Start, ExternalEndDate.ToString(df), .End, ExternalStartDate.ToString(df))
                Else
                    cnd.AppendFormat(p.a(6905909), .Start, ExternalStartDate.ToString(df), .End, ExternalEndDate.ToString(df))
                End If
            End With


            Dim query2 As New Text.StringBuilder
            ' An empty or whitespace Filter passes Nothing to the format. Otherwise the trimmed
            ' Filter goes into the query text after the p.a(7020630) prefix.
            query2.AppendFormat(p.a(6905955), strDocTableName, columns.ToString, cnd.ToString, If(String.IsNullOrWhiteSpace(Filter), Nothing, p.a(7020630) & Filter.Trim))
            Dim dt2 As DataTable = SqlHelper.ExecuteDatatable(query2.ToString, ConnectionString)

            Dim useAptHourStart As Boolean
            Dim AptHourStart As New TimeSpan
            ' A time-of-day override applies only when the text parses with TimeSpan.TryParse.
            ' Blank or unparsable text leaves the flag False, and the source times stay as they
            ' are.
            If Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.AptStartDateTimeOfDay) Then useAptHourStart = TimeSpan.TryParse(SchedulesConfigInfo.AptStartDateTimeOfDay, AptHourStart)

            Dim useAptHourEnd As Boolean
            Dim AptHourEnd As New TimeSpan
            If Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.AptEndDateTimeOfDay) Then useAptHourEnd = TimeSpan.TryParse(SchedulesConfigInfo.AptEndDateTimeOfDay, AptHourEnd)

            ' Rows are edited in place. Each non-empty value in the p.a(6906235) column (paired
            ' with the Start mapping) or the p.a(6906183) column (paired with End) is converted to
            ' DateTime and rebuilt with the same date and the configured hours, minutes and
            ' seconds. Example: 2:15 PM with an override of 08:30 becomes 08:30:00 on the same
            ' day. Any days part of the TimeSpan and any milliseconds are dropped.
            If useAptHourStart OrElse useAptHourEnd Then
                With SchedulesConfigInfo.AppointmentMapping
                    Dim row As DataRow
                    For Each row In dt2.Rows
                        If useAptHourStart AndAlso Not String.IsNullOrWhiteSpace(row(p.a(6906235)).ToString) Then
                            Try
                                ' The value is converted from its text form, so parsing follows
                                ' the current culture. A value that cannot be converted throws and
                                ' aborts the whole call, not just that row.
                                Dim d As DateTime = Convert.ToDateTime(row(p.a(6906235)).ToString)
                                row(p.a(6906235)) = New DateTime(d.Year, d.Month, d.Day, AptHourStart.Hours, AptHourStart.Minutes, AptHourStart.Seconds)
                            Catch ex As Exception
                                Throw New Exception(String.Format(p.a(6905944), ex.Message))
                            End Try
                        End If

                        If useAptHourEnd AndAlso Not String.IsNullOrWhiteSpace(row(p.a(6906183)).ToString) Then
                            Try
                                Dim d As DateTime = Convert.ToDateTime(row(p.a(6906183)).ToString)
                                row(p.a(6906183)) = New DateTime(d.Year, d.Month, d.Day, AptHourEnd.Hours, AptHourEnd.Minutes, AptHourEnd.Seconds)
                            Catch ex As Exception
                                Throw New Exception(String.Format(p.a(6906013), ex.Message))
                            End Try
                        End If
                    Next
                End With
            End If

            ' The result passes through ConvertCharColumnsToDouble, so Decimal columns in the
            ' returned table are typed Double.
            Return ConvertCharColumnsToDouble(dt2)
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6898091), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Follows the pattern of GetAppointments for appointment statuses. The table comes from
    ''' AppointmentStatusDataSource, the SELECT list holds the p.a(7070092) column plus the mapped
    ''' Id, DisplayName and Color, and the query is formatted with p.a(6906626).
    ''' </summary>
    Public Function GetAppointmentStatuses(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info) As DataTable
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(SchedulesConfigInfo.AppointmentStatusDataSource)
            If String.IsNullOrWhiteSpace(strDocTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            Dim fldKey As String = String.Empty
            Dim fields As New Text.StringBuilder(p.a(7070092))
            With SchedulesConfigInfo.AppointmentStatusMapping
                If Not String.IsNullOrWhiteSpace(.Id) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Id, p.a(7064640)))
                    ' fldKey is filled only when an Id column is mapped and is passed as the third
                    ' format argument; with no Id mapping it stays String.Empty.
                    fldKey = String.Format(p.a(6906135), .Id)
                End If
                If Not String.IsNullOrWhiteSpace(.DisplayName) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .DisplayName, p.a(6906656)))
                End If
                If Not String.IsNullOrWhiteSpace(.Color) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Color, p.a(6906678)))
                End If
            End With

            Dim sqlCmd As New Text.StringBuilder
            sqlCmd.AppendFormat(p.a(6906626), strDocTableName, fields.ToString, fldKey)
            Dim dtSchedulesStatus As DataTable = SqlHelper.ExecuteDatatable(sqlCmd.ToString, ConnectionString)
            Return ConvertCharColumnsToDouble(dtSchedulesStatus)
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906732), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Works like GetAppointmentStatuses but uses the label data source and mapping. It shares the
    ''' same query format and second values, so statuses and labels come back with the same column
    ''' layout.
    ''' </summary>
    Public Function GetAppointmentLabels(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info) As DataTable
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(SchedulesConfigInfo.AppointmentLabelDataSource)
            If String.IsNullOrWhiteSpace(strDocTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            Dim fldKey As String = String.Empty
            Dim fields As New Text.StringBuilder(p.a(7070092))
            With SchedulesConfigInfo.AppointmentLabelMapping
                If Not String.IsNullOrWhiteSpace(.Id) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Id, p.a(7064640)))
                    fldKey = String.Format(p.a(6906135), .Id)
                End If
                If Not String.IsNullOrWhiteSpace(.DisplayName) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .DisplayName, p.a(6906656)))
                End If
                If Not String.IsNullOrWhiteSpace(.Color) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Color, p.a(6906678)))
                End If
            End With

            Dim sqlCmd As New Text.StringBuilder
            sqlCmd.AppendFormat(p.a(6906626), strDocTableName, fields.ToString, fldKey)
            Dim dtSchedulesLabel As DataTable = SqlHelper.ExecuteDatatable(sqlCmd.ToString, ConnectionString)
            Return ConvertCharColumnsToDouble(dtSchedulesLabel)
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906706), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Resources add ParentId and StatusId columns. Unlike statuses and labels, they accept an
    ''' extra Filter, added after the p.a(7020630) prefix when not blank. The p.a(6906802) format
    ''' takes the key as its fourth argument.
    ''' </summary>
    Public Function GetResources(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(SchedulesConfigInfo.ResourceDataSource)
            If String.IsNullOrWhiteSpace(strDocTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            Dim fldKey As String = String.Empty
            Dim fields As New Text.StringBuilder(p.a(7070092))
            With SchedulesConfigInfo.ResourceMapping
                If Not String.IsNullOrWhiteSpace(.Id) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Id, p.a(7064640)))
                    fldKey = String.Format(p.a(6906135), .Id)
                End If
                If Not String.IsNullOrWhiteSpace(.DisplayName) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .DisplayName, p.a(6906656)))
                End If
                If Not String.IsNullOrWhiteSpace(.ParentId) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .ParentId, p.a(7040130)))
                End If
                If Not String.IsNullOrWhiteSpace(.StatusId) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .StatusId, p.a(6959181)))
                End If
            End With

            Dim sqlCmd As New Text.StringBuilder
            sqlCmd.AppendFormat(p.a(6906802), strDocTableName, fields.ToString, If(String.IsNullOrWhiteSpace(Filter), Nothing, p.a(7020630) & Filter.Trim), fldKey)
            Dim dtSchedulesResource As DataTable = SqlHelper.ExecuteDatatable(sqlCmd.ToString, ConnectionString)
            Return ConvertCharColumnsToDouble(dtSchedulesResource)
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906851), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Resource statuses map Id, DisplayName, Color and Image and reuse the p.a(6906626) query
    ''' format, with no extra filter.
    ''' </summary>
    Public Function GetResourceStatuses(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info) As DataTable
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(SchedulesConfigInfo.ResourceStatusDataSource)
            If String.IsNullOrWhiteSpace(strDocTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            Dim fldKey As String = String.Empty
            Dim fields As New Text.StringBuilder(p.a(7070092))
            With SchedulesConfigInfo.ResourceStatusMapping
                If Not String.IsNullOrWhiteSpace(.Id) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Id, p.a(7064640)))
                    fldKey = String.Format(p.a(6906135), .Id)
                End If
                If Not String.IsNullOrWhiteSpace(.DisplayName) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .DisplayName, p.a(6906656)))
                End If
                If Not String.IsNullOrWhiteSpace(.Color) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Color, p.a(6906678)))
                End If
                If Not String.IsNullOrWhiteSpace(.Image) Then
                    If fields.Length > 0 Then fields.Append(p.a(7059558))
                    fields.Append(String.Format(p.a(6906158), .Image, p.a(6906875)))
                End If
            End With

            Dim sqlCmd As New Text.StringBuilder
            sqlCmd.AppendFormat(p.a(6906626), strDocTableName, fields.ToString, fldKey)
            Dim dtSchedulesResource As DataTable = SqlHelper.ExecuteDatatable(sqlCmd.ToString, ConnectionString)
            Return ConvertCharColumnsToDouble(dtSchedulesResource)
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906823), ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Calcula la fecha de inicio del rango de Fechas del calendario
    ''' </summary>
    ''' <param name="BaseDate">Fecha base</param>
    ''' <param name="StartDateInfo">Informacion</param>
    Public Function GetStartDate(ByVal BaseDate As Date, ByVal StartDateInfo As CLS_StartDate_Info) As DateTime
        ' Picks the range start by Type: BOOKFIELD reads a date through GetDate, PARAMETER takes
        ' StartDate, and Interval chooses by IntervalType relative to BaseDate. A Type or
        ' IntervalType that matches no Case leaves the 1900-01-01 default.
        Try
            Dim minDate As Date = New Date(1900, 1, 1)
            Dim startDate As Date = minDate
            With StartDateInfo
                Select Case .Type
                    Case eDateType.BOOKFIELD
                        Try
                            ' A GetDate failure is wrapped with the book and field names and then
                            ' wrapped again by the outer catch, so the final message nests three
                            ' levels.
                            startDate = GetDate(.BookName, .FieldName, .DocumentNumber)
                        Catch ex As Exception
                            Throw New Exception(String.Format(p.a(6906406), .BookName, .FieldName, ex.Message))
                        End Try
                    Case eDateType.PARAMETER
                        startDate = .StartDate
                    Case eDateType.Interval
                        Select Case .IntervalType
                            Case CLS_eSchedulesConfig_Info.eIntervalType.CURRENT_DATE
                                startDate = BaseDate
                            Case CLS_eSchedulesConfig_Info.eIntervalType.SPECIFIC_DATE
                                startDate = .StartDate
                            Case CLS_eSchedulesConfig_Info.eIntervalType.DAYS
                                startDate = BaseDate.AddDays(.IntervalValue)
                            Case CLS_eSchedulesConfig_Info.eIntervalType.WEEKS
                                ' Steps to the Sunday of the week IntervalValue weeks away, since
                                ' DayOfWeek counts Sunday as 0. Example: on a Wednesday (3),
                                ' IntervalValue 0 gives BaseDate minus 3 days, the Sunday before,
                                ' and IntervalValue 1 gives plus 4 days, the next Sunday.
                                startDate = BaseDate.AddDays(7 * .IntervalValue - CInt(BaseDate.DayOfWeek))
                            Case CLS_eSchedulesConfig_Info.eIntervalType.MONTHS
                                ' Gives the 1st of the month IntervalValue months away. Example:
                                ' from the 20th of a month, IntervalValue -1 gives the 1st of the
                                ' previous month.
                                startDate = (New DateTime(BaseDate.Year, BaseDate.Month, 1)).AddMonths(.IntervalValue)
                            Case CLS_eSchedulesConfig_Info.eIntervalType.YEARS
                                ' Gives 1 January of the year IntervalValue years away.
                                startDate = (New DateTime(BaseDate.Year, 1, 1)).AddYears(.IntervalValue)
                        End Select
                End Select
            End With
            ' The floor is applied before Exclude, so an excluded start is at least 1900-01-02.
            ' Exclude moves the start one day later, which leaves the computed day itself out.
            If startDate < minDate Then startDate = minDate
            If StartDateInfo.Exclude Then startDate = startDate.AddDays(1)
            Return startDate
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906484), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Calcula la fecha final del rango de fechas 
    ''' </summary>
    ''' <param name="BaseDate">Fecha inicial</param>
    ''' <param name="EndDateInfo">Configuracion</param>
    Public Function GetEndDate(ByVal BaseDate As Date, ByVal EndDateInfo As CLS_EndDate_Info) As Date
        ' Mirrors GetStartDate for the range end, but Interval results land on the last day of the
        ' period: Saturday for WEEKS, the month's last day for MONTHS, 31 December for YEARS. When
        ' called from GetAppointments, BaseDate is the computed range start.
        Try
            Dim minDate As Date = New Date(1900, 1, 1)
            Dim endDate As Date = minDate
            With EndDateInfo
                Select Case .Type
                    Case eDateType.BOOKFIELD
                        Try
                            endDate = GetDate(.BookName, .FieldName, .DocumentNumber)
                        Catch ex As Exception
                            Throw New Exception(String.Format(p.a(6906444), .BookName, .FieldName, ex.Message))
                        End Try
                    Case eDateType.PARAMETER
                        endDate = .AptEndDate
                    Case eDateType.Interval
                        Select Case .IntervalType
                            Case CLS_eSchedulesConfig_Info.eIntervalType.CURRENT_DATE
                                endDate = BaseDate
                            Case CLS_eSchedulesConfig_Info.eIntervalType.SPECIFIC_DATE
                                endDate = .AptEndDate
                            Case CLS_eSchedulesConfig_Info.eIntervalType.DAYS
                                endDate = BaseDate.AddDays(.IntervalValue)
                            Case CLS_eSchedulesConfig_Info.eIntervalType.WEEKS
                                ' Example: BaseDate on a Wednesday (3) with IntervalValue 0 gives
                                ' plus 3 days, the Saturday of the same week; IntervalValue 1
                                ' gives the Saturday of the next week.
                                endDate = BaseDate.AddDays(7 * .IntervalValue - CInt(BaseDate.DayOfWeek) + 6)
                            Case CLS_eSchedulesConfig_Info.eIntervalType.MONTHS
                                ' Example: BaseDate on the 10th with IntervalValue 0 gives the 1st
                                ' of that month, plus one month, minus one day, which is the last
                                ' day of the same month. IntervalValue 2 gives the last day of the
                                ' month two months later.
                                Dim baseDateMonth As New Date(BaseDate.Year, BaseDate.Month, 1)
                                baseDateMonth = baseDateMonth.AddMonths(1 + .IntervalValue)
                                endDate = baseDateMonth.AddDays(-1)
                            Case CLS_eSchedulesConfig_Info.eIntervalType.YEARS
                                ' Works the same way by years: IntervalValue 0 gives 31 December
                                ' of BaseDate's year, and 1 gives 31 December of the next year.
                                Dim baseDateYear As New Date(BaseDate.Year, 1, 1)
                                baseDateYear = baseDateYear.AddYears(1 + .IntervalValue)
                                endDate = baseDateYear.AddDays(-1)
                        End Select
                End Select
            End With
            ' Here Exclude moves the end one day earlier before the floor is applied, the reverse
            ' of GetStartDate's order, so the end never goes below 1900-01-01.
            If EndDateInfo.Exclude Then endDate = endDate.AddDays(-1)
            If endDate < minDate Then endDate = minDate
            Return endDate
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6906524), ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Runs the p.a(6906614) query against the header table with Id formatted into the text and
    ''' returns the DataTable without conversion.
    ''' </summary>
    Public Function GetDate_Types(ByVal Id As Integer) As DataTable
        Try
            Dim m As New CLS_MAESTRA
            m.ConnectionString = ConnectionString
            Dim strDocTableName As String = m.GetHeaderTableName(p.a(6908926))
            Dim strTableName As String
            strTableName = strDocTableName
            If String.IsNullOrWhiteSpace(strTableName) Then
                Throw New Exception(String.Format(p.a(6909910), p.a(6908926)))
            End If

            Dim query As String = String.Format(p.a(6906614), strTableName, Id)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
            Return dt
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6907195), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Despite its name, this method retypes every Decimal column as Double and leaves all other
    ''' types as they are. It clones the schema, changes column types on the still-empty clone, then
    ''' copies each row into the retyped columns with ImportRow. When the source has no rows, the
    ''' clone is returned with its original column types.
    ''' </summary>
    Private Function ConvertCharColumnsToDouble(ByVal dt As DataTable) As DataTable
        Dim dtDestino As DataTable
        Dim c As Integer
        Try
            'Clonar la estructura de la Tabla
            dtDestino = dt.Clone

            If Not dt Is Nothing Then

                If dt.Rows.Count > 0 Then
                    'Hacer cambios en la Estructura Para la Subtabla
                    Dim cl As DataColumn
                    For Each cl In dtDestino.Columns
                        If cl.DataType = GetType(Decimal) Then cl.DataType = GetType(Double)
                    Next

                    For c = 0 To dt.Rows.Count - 1

                        dtDestino.ImportRow(dt.Rows(c))
                    Next
                End If
            End If


            Return dtDestino
        Catch ex As Exception
            Throw New Exception(String.Format(p.a(6907152), ex.Message))
        End Try
    End Function


End Class
End Namespace
