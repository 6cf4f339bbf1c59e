#Region " Imports "

Imports System.Text
Imports LORVAVEX.EVRERA

#End Region

Namespace eBOOK.DataLayer.InternalBooks

#Region " Class CLS_ScheduleAppointment "

	''' <summary>
	''' Reads and writes appointment records of an eBOOK schedule book and maps each row to
	''' CLS_ScheduleAppointmentInfo and back. Most methods first settle which table to use: when
	''' ScheduleConfigInfo is set, its BookId selects the book and its Code becomes the AGC_PK_Clave
	''' value; otherwise the fixed BookName serves as both. Reads get the table from
	''' CLS_MAESTRA.GetHeaderTableName, run a query and pass each row to GetEntityObject(Row).
	''' Writes build a list of CLS_FieldValues and hand it to Functions.InsertinBook or
	''' UpdateinBook. ConnectionString must be set before any call. DeleteAppointment stores the
	''' negated key, and FindBy only keeps rows with AGE_PK_CODIGO&gt;0, so deleted rows drop out of
	''' its searches.
	''' </summary>
	Public Class CLS_ScheduleAppointment

#Region " Constants "

		''' <summary>
		''' Book name used when ScheduleConfigInfo is Nothing. It goes to GetHeaderTableName,
		''' InsertinBook and UpdateinBook in place of a BookId. FindBy, GetSimpleReport and
		''' GetExpiredActivitiesNumber also use it as the AGC_PK_Clave value they filter on.
		''' </summary>
		Public Const BookName As String = "Agenda_Sistema"

#End Region

#Region " PUBLIC PROPERTIES "

		''' <summary>
		''' Connection string handed to every query helper and to each CLS_MAESTRA created by these
		''' methods. The constructor fills it from the global system configuration when it can;
		''' otherwise it stays Nothing until the caller assigns it.
		''' </summary>
		Public Property ConnectionString As String

		''' <summary>
		''' Optional schedule configuration. When set, its BookId picks the table and book for reads
		''' and writes. Its Code fills AGC_PK_Clave in filters and in any entity whose
		''' ScheduleConfigCode is empty. GetExpiredActivitiesNumber takes its own parameter instead,
		''' and GetAppointments does not read this property.
		''' </summary>
		Public Property ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

#End Region

#Region " Public Methods "

		Public Sub New()
			' The system connection string is copied only when the global configuration exists and
			' the string is non-empty. In any other case ConnectionString keeps its default of
			' Nothing, so an instance built before the configuration is loaded has to be given one
			' by hand.
			If LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing = False _
			  AndAlso String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) = False Then
				Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
			End If
		End Sub

		''' <summary>
		''' Loads one appointment by its AGE_PK_CODIGO key. It resolves the table the same way the
		''' write methods pick their book, selects all columns for that key and maps the first row
		''' through GetEntityObject(Row). It returns Nothing when the table name can't be resolved
		''' or no row matches.
		''' </summary>
		Public Function GetEntityObject(ByVal Id As Long) As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo
			Dim oReturn As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo = Nothing
			Try
				Dim oMaestra As New CLS_MAESTRA
				oMaestra.ConnectionString = Me.ConnectionString
				Dim TableName As String
				If Me.ScheduleConfigInfo Is Nothing = False Then
					' With a configuration the table comes from its BookId; without one it comes
					' from BookName.
					TableName = oMaestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
					Dim ScheduleCode As String = Me.ScheduleConfigInfo.Code
				Else
					TableName = oMaestra.GetHeaderTableName(BookName)
				End If

				' An empty table name skips the query entirely, so the method returns Nothing
				' instead of raising an error.
				If String.IsNullOrEmpty(TableName) = False Then
					' The key is a Long and is formatted into the SQL text without quotes; for Id
					' 42 the statement ends with "Where AGE_PK_CODIGO=42". A key negated by
					' DeleteAppointment no longer matches the positive Id.
					Dim DataTable As System.Data.DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable( _
					  String.Format("Select *From {0} Where {1}={2}", TableName, "AGE_PK_CODIGO", Id), Me.ConnectionString)
					' Only Rows(0) is mapped, even if more rows come back.
					If Not DataTable Is Nothing AndAlso DataTable.Rows.Count > 0 Then
						Dim Row As System.Data.DataRow = DataTable.Rows(0)
						oReturn = Me.GetEntityObject(Row)
					End If
				End If
			Catch ex As Exception
				' Errors go only to the console and are then thrown again for the caller to
				' handle.
				Console.WriteLine(String.Format("GetEntityObject: {0}", ex.Message))
				Throw ex
			End Try
			Return oReturn
		End Function

		''' <summary>
		''' Maps one DataRow of the appointment table to a new entity. Nullable columns such as
		''' dates, numeric codes and status are assigned only when they are not DBNull, so a null
		''' leaves the entity's default value in place. Text columns go through ToString.Trim, which
		''' turns DBNull into an empty string and strips padding. Every column named here must exist
		''' in the row, or the DataRow indexer throws. A Nothing row raises an exception instead of
		''' returning an empty entity.
		''' </summary>
		Public Function GetEntityObject(ByVal Row As System.Data.DataRow) As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo
			Try
				Dim oReturn As New eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo
				If Row Is Nothing = False Then
					With oReturn
						If Information.IsDBNull(Row("AGE_PK_CODIGO")) = False Then
							' These assignments convert implicitly from Object, so a column value
							' that can't convert to the property's type throws here, and the catch
							' below logs and rethrows it.
							.Id = Row("AGE_PK_CODIGO")
						End If
						If Information.IsDBNull(Row("AGE_FECHA_CREACION")) = False Then
							.CreationDate = Row("AGE_FECHA_CREACION")
						End If
						' A text column is read without a DBNull check because ToString on DBNull
						' already yields an empty string.
						.ActivityTypeName = Row("AGE_TIPO_ACTIVIDAD").ToString.Trim
						.AssignedUser = Row("AGE_USR_ASIGNADO").ToString.Trim
						If Information.IsDBNull(Row("AGE_FECHA_CANCELACION")) = False Then
							.CancelationDate = Row("AGE_FECHA_CANCELACION")
						End If
						.Comment = Row("AGE_COMENTARIO").ToString.Trim
						If Information.IsDBNull(Row("AGE_FECHA_FIN")) = False Then
							.EndDate = Row("AGE_FECHA_FIN")
						End If
						If Information.IsDBNull(Row("AGE_FECHA_ESTIMADA")) = False Then
							.EstimatedDate = Row("AGE_FECHA_ESTIMADA")
						End If
						.Help1 = Row("AGE_AY1").ToString.Trim
						If Information.IsDBNull(Row("AGE_AY_CODIGO1")) = False Then
							.HelpId1 = Row("AGE_AY_CODIGO1")
						End If
						.Help2 = Row("AGE_AY2").ToString.Trim
						If Information.IsDBNull(Row("AGE_AY_CODIGO2")) = False Then
							.HelpId2 = Row("AGE_AY_CODIGO2")
						End If
						.Help3 = Row("AGE_AY3").ToString.Trim
						If Information.IsDBNull(Row("AGE_AY_CODIGO3")) = False Then
							.HelpId3 = Row("AGE_AY_CODIGO3")
						End If
						.HighPriority = Row("AGE_ALTA_PRIORIDAD").ToString.Trim
						If Information.IsDBNull(Row("AGE_FECHA_MODIFICACION")) = False Then
							.ModificationDate = Row("AGE_FECHA_MODIFICACION")
						End If
						If Information.IsDBNull(Row("AGE_FECHA_ORIGINAL")) = False Then
							.OriginalDate = Row("AGE_FECHA_ORIGINAL")
						End If
						If Information.IsDBNull(Row("AGE_FECHA_REPROGRAMACION")) = False Then
							.ReprogDate = Row("AGE_FECHA_REPROGRAMACION")
						End If
						If Information.IsDBNull(Row("AGE_FECHA_INICIO")) = False Then
							.StartDate = Row("AGE_FECHA_INICIO")
						End If
						If Information.IsDBNull(Row("AGE_HORA_INICIO")) = False Then
							.StartHour = Row("AGE_HORA_INICIO")
						End If
						If Information.IsDBNull(Row("AGE_MINUTO_INICIO")) = False Then
							.StartMinute = Row("AGE_MINUTO_INICIO")
						End If
						If Information.IsDBNull(Row("AGE_ESTADO")) = False Then
							.StatusId = Row("AGE_ESTADO")
						End If
						.SubActivityTypeName = Row("AGE_SUBTIPO_ACTIVIDAD").ToString.Trim
						.Supervisor = Row("AGE_USR_Supervisor").ToString.Trim
						' The schedule code column is AGC_PK_Clave, the same column that FindBy,
						' GetSimpleReport and GetExpiredActivitiesNumber filter on.
						.ScheduleConfigCode = Row("AGC_PK_Clave").ToString.Trim
						' Notify becomes True only when AGE_NOTIFY equals 1. A 0, any other number
						' or DBNull leaves it at its default. AndAlso keeps the comparison from
						' running on DBNull.
						If Information.IsDBNull(Row("AGE_NOTIFY")) = False AndAlso Row("AGE_NOTIFY") = 1 Then
							.Notify = True
						End If
						.Resultado = Row("AGE_Resultado").ToString.Trim
						.Meta = Row("AGC_FK_Meta").ToString.Trim
						.Supervisor2 = Row("AGE_Supervisor2").ToString.Trim
						.AsignadoPor = Row("AGE_AsignadoPor").ToString.Trim
						.Enterado = Row("AGE_Enterado").ToString.Trim
						' AllDay follows the same rule as Notify: only a stored 1 sets it, which
						' matches the "1"/"0" the insert and update methods write.
						If Information.IsDBNull(Row("AGE_AllDay")) = False AndAlso Row("AGE_AllDay") = 1 Then
							.AllDay = True
						End If

						.Location = Row("AGE_Location").ToString.Trim
						If Information.IsDBNull(Row("AGE_PercentComplete")) = False Then
							' PercentComplete is read as trimmed text and converted on assignment
							' to the property's type.
							.PercentComplete = Row("AGE_PercentComplete").ToString.Trim
						End If

						.ReminderInfo = Row("AGE_ReminderInfo").ToString.Trim
						If Information.IsDBNull(Row("AGE_Type")) = False Then
							' Type is read as trimmed text only when present, so a null AGE_Type
							' keeps the entity default.
							.Type = Row("AGE_Type").ToString.Trim
						End If
					End With
					Return oReturn
				Else
					' Reached only for a Nothing row. The catch below logs this exception and
					' rethrows it.
					Throw New Exception("No fué posible obtener la entidad. Los datos no fueron cargados desde la base.")
				End If
			Catch ex As Exception
				Console.WriteLine(String.Format("GetEntityObject: {0}", ex.Message))
				Throw ex
			End Try
		End Function

		''' <summary>
		''' Inserts a new appointment into the configured book, or into BookName when no
		''' configuration is set, and returns whatever Functions.InsertinBook returns. Unlike
		''' InsertAppointment, this list leaves out the cancellation, end and rescheduling dates and
		''' the AllDay, Location, PercentComplete, ReminderInfo and Type columns. Exceptions are
		''' logged and rethrown.
		''' </summary>
		Public Function Insert(ByVal SchedulaAppointmentInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) As Integer
			Try
				Dim oFieldValueList As New List(Of Common.DataLayer.CLS_FieldValues)
				With SchedulaAppointmentInfo
					' A blank ScheduleConfigCode is filled from the configuration before the list
					' is built. This changes the caller's entity, which keeps the code after the
					' call.
					If Me.ScheduleConfigInfo Is Nothing = False Then
						If String.IsNullOrEmpty(.ScheduleConfigCode) Then
							.ScheduleConfigCode = Me.ScheduleConfigInfo.Code
						End If
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_TIPO_ACTIVIDAD", .ActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_ASIGNADO", .AssignedUser, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_COMENTARIO", .Comment, ModEnums.FieldType.Texto))
					' Dates on or before 1 January 1901 count as unset and are not sent, so a Date
					' left at its default of year 1 is omitted instead of written. For example, a
					' default EstimatedDate adds no AGE_FECHA_ESTIMADA entry, while any later
					' value adds one Fecha entry.
					If .EstimatedDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ESTIMADA", .EstimatedDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY1", .Help1, ModEnums.FieldType.Texto))
					' Numeric help codes are always sent, even when left at their default.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO1", .HelpId1, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY2", .Help2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO2", .HelpId2, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY3", .Help3, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO3", .HelpId3, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ALTA_PRIORIDAD", .HighPriority, ModEnums.FieldType.Texto))
					If .ModificationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_MODIFICACION", .ModificationDate, ModEnums.FieldType.Fecha))
					End If
					If .OriginalDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ORIGINAL", .OriginalDate, ModEnums.FieldType.Fecha))
					End If
					If .StartDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_INICIO", .StartDate, ModEnums.FieldType.Fecha))
					End If
					' StartHour and StartMinute are passed as Texto fields.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_HORA_INICIO", .StartHour, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_MINUTO_INICIO", .StartMinute, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ESTADO", .StatusId, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_SUBTIPO_ACTIVIDAD", .SubActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_Supervisor", .Supervisor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_PK_Clave", .ScheduleConfigCode, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Resultado", .Resultado, ModEnums.FieldType.Texto))

					' The same seven fixed "ND" entries appear in all four write methods, whatever
					' the entity holds. The first is tagged Texto and the other six Numero.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_UserCveOriginal", "ND", ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvedep", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvegpo", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveunims", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveuadmin", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvecc", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_ActividadComercial", "ND", ModEnums.FieldType.Numero))

					' IIf returns an Object holding 1 or 0, which is converted to the string "1"
					' or "0". GetEntityObject maps a stored 1 back to True.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_NOTIFY", CType(IIf(.Notify = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_FK_Meta", .Meta, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Enterado", .Enterado, ModEnums.FieldType.Texto))

				End With

				' With no configuration the book is named by BookName; otherwise it is named by
				' BookId. The same rule picks the table that GetEntityObject and FindBy read from.
				If Me.ScheduleConfigInfo Is Nothing Then
					Return Functions.InsertinBook(BookName, oFieldValueList, Nothing, Me.ConnectionString)
				Else
					Return Functions.InsertinBook(Me.ScheduleConfigInfo.BookId, oFieldValueList, Nothing, Me.ConnectionString)
				End If

			Catch ex As Exception
				Console.WriteLine(String.Format("Insert: {0}", ex.Message))
				Throw ex
			End Try
		End Function

		''' <summary>
		''' Updates the row whose key is the entity's Id and sends every field, including
		''' AGE_PK_CODIGO itself. Unlike Insert, it always sends AGE_FECHA_INICIO, even when
		''' StartDate is unset, and it never sends OriginalDate. In Debug builds failures are
		''' rethrown. In Release builds they are logged and the method returns -1, so callers must
		''' treat -1 as failure.
		''' </summary>
		Public Function Update(ByVal ScheduleAppointmentInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) As Long
			Try
				Dim oFieldValueList As New List(Of Common.DataLayer.CLS_FieldValues)
				With ScheduleAppointmentInfo
					If Me.ScheduleConfigInfo Is Nothing = False Then
						If String.IsNullOrEmpty(.ScheduleConfigCode) Then
							.ScheduleConfigCode = Me.ScheduleConfigInfo.Code
						End If
					End If
					' The Id is written back as a field and is also passed separately to
					' UpdateinBook to identify the row.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_PK_CODIGO", .Id, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_TIPO_ACTIVIDAD", .ActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_ASIGNADO", .AssignedUser, ModEnums.FieldType.Texto))
					' Cancellation, end, estimated, modification and rescheduling dates are sent
					' only when they fall after 1 January 1901.
					If .CancelationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_CANCELACION", .CancelationDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_COMENTARIO", .Comment, ModEnums.FieldType.Texto))
					If .EndDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_FIN", .EndDate, ModEnums.FieldType.Fecha))
					End If
					If .EstimatedDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ESTIMADA", .EstimatedDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY1", .Help1, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO1", .HelpId1, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY2", .Help2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO2", .HelpId2, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY3", .Help3, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO3", .HelpId3, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ALTA_PRIORIDAD", .HighPriority, ModEnums.FieldType.Texto))
					If .ModificationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_MODIFICACION", .ModificationDate, ModEnums.FieldType.Fecha))
					End If
					If .ReprogDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_REPROGRAMACION", .ReprogDate, ModEnums.FieldType.Fecha))
					End If
					' StartDate has no 1901 guard here, so an unset start date is passed through
					' as it is.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_INICIO", .StartDate, ModEnums.FieldType.Fecha))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_HORA_INICIO", .StartHour, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_MINUTO_INICIO", .StartMinute, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ESTADO", .StatusId, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_SUBTIPO_ACTIVIDAD", .SubActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_Supervisor", .Supervisor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_PK_Clave", .ScheduleConfigCode, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Resultado", .Resultado, ModEnums.FieldType.Texto))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_UserCveOriginal", "ND", ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvedep", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvegpo", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveunims", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveuadmin", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvecc", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_ActividadComercial", "ND", ModEnums.FieldType.Numero))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_NOTIFY", CType(IIf(.Notify = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_FK_Meta", .Meta, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Enterado", .Enterado, ModEnums.FieldType.Texto))
				End With

				' Same book choice as Insert; UpdateinBook also receives the Id of the row to
				' change.
				If Me.ScheduleConfigInfo Is Nothing Then
					Return Functions.UpdateinBook(BookName, oFieldValueList, Nothing, ScheduleAppointmentInfo.Id, Me.ConnectionString)
				Else
					Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, oFieldValueList, Nothing, ScheduleAppointmentInfo.Id, Me.ConnectionString)
				End If
			Catch ex As Exception
				' The conditional compilation below sets the failure mode: Debug rethrows, while
				' Release swallows the error and returns -1.
				Console.WriteLine(String.Format("Update: {0}", ex.Message))

#If (DEBUG) Then
				Throw ex
#Else
					Return -1
#End If

			End Try
		End Function

		''' <summary>
		''' Searches the book for appointments that match a sample entity. Each property whose value
		''' differs from that of a newly constructed entity adds an equality term, and the terms are
		''' joined with AND; properties left at the constructor's defaults add nothing. The filter
		''' always ends with AGE_PK_CODIGO&gt;0 and the schedule code. The method returns Nothing,
		''' not an empty list, when no rows match. Errors are logged and rethrown as a new Exception
		''' carrying "FindBy: " and the original message.
		''' </summary>
		Public Function FindBy(ByVal ScheduleAppointment As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo)
			Dim oReturn As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) = Nothing
			Try
				'La entidad es requerida
				If ScheduleAppointment Is Nothing = False Then
					Dim oMaestra As New CLS_MAESTRA
					oMaestra.ConnectionString = Me.ConnectionString
					Dim TableName As String
					' Falls back to BookName as the code when no configuration is set, matching
					' the default book.
					Dim ScheduleCode As String = String.Empty
					If Me.ScheduleConfigInfo Is Nothing = False Then
						TableName = oMaestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
						ScheduleCode = Me.ScheduleConfigInfo.Code
					Else
						TableName = oMaestra.GetHeaderTableName(BookName)
						ScheduleCode = BookName
					End If

					If String.IsNullOrEmpty(TableName) = False Then
						'Obtener los datos de la entidad actual
						Dim ExistingEntity As New eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo
						' Each block below appends " AND " only when the filter already holds a
						' term, so the first term has no leading operator.
						Dim Filter As New StringBuilder

						'Comparar la entidad actual contra la BD para saber que propiedades cambiaron

						With ScheduleAppointment
							' Text properties are compared trimmed and case-insensitively, but the
							' filter value is the untrimmed property passed through sqlEscape.
							' Trim is called on both sides, so neither the sample's nor the
							' default's value may be Nothing. For example, a sample with
							' ActivityTypeName "Call", when that differs from the default, adds
							' AGE_TIPO_ACTIVIDAD='Call'.
							If .ActivityTypeName.Trim.ToUpper <> ExistingEntity.ActivityTypeName.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_TIPO_ACTIVIDAD", LORVAVEX.EVRERA.Funciones.sqlEscape(.ActivityTypeName)))
							End If

							If .AssignedUser.Trim.ToUpper <> ExistingEntity.AssignedUser.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_USR_ASIGNADO", LORVAVEX.EVRERA.Funciones.sqlEscape(.AssignedUser)))
							End If

							' Dates are written quoted with the "s" sortable pattern
							' (yyyy-MM-ddTHH:mm:ss), so the match is on the exact second.
							If .CancelationDate <> ExistingEntity.CancelationDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_CANCELACION", .CancelationDate))
							End If

							If .Comment.Trim.ToUpper <> ExistingEntity.Comment.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_COMENTARIO", LORVAVEX.EVRERA.Funciones.sqlEscape(.Comment)))
							End If

							If .EndDate <> ExistingEntity.EndDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_FIN", .EndDate))
							End If

							If .EstimatedDate <> ExistingEntity.EstimatedDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_ESTIMADA", .EstimatedDate))
							End If

							If .Help1.Trim.ToUpper <> ExistingEntity.Help1.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_AY1", LORVAVEX.EVRERA.Funciones.sqlEscape(.Help1)))
							End If

							' Numeric codes are compared directly and written without quotes.
							If .HelpId1 <> ExistingEntity.HelpId1 Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_AY_CODIGO1", .HelpId1))
							End If

							If .Help2.Trim.ToUpper <> ExistingEntity.Help2.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_AY2", LORVAVEX.EVRERA.Funciones.sqlEscape(.Help2)))
							End If

							If .HelpId2 <> ExistingEntity.HelpId2 Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_AY_CODIGO2", .HelpId2))
							End If

							If .Help3.Trim.ToUpper <> ExistingEntity.Help3.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_AY3", LORVAVEX.EVRERA.Funciones.sqlEscape(.Help3)))
							End If

							If .HelpId3 <> ExistingEntity.HelpId3 Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_AY_CODIGO3", .HelpId3))
							End If

							If .HighPriority.Trim.ToUpper <> ExistingEntity.HighPriority.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_ALTA_PRIORIDAD", LORVAVEX.EVRERA.Funciones.sqlEscape(.HighPriority)))
							End If

							' A non-default Id narrows the search to that key, on top of the >0
							' term appended at the end.
							If .Id <> ExistingEntity.Id Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_PK_CODIGO", .Id))
							End If

							If .ModificationDate <> ExistingEntity.ModificationDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_MODIFICACION", .ModificationDate))
							End If

							If .OriginalDate <> ExistingEntity.OriginalDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_ORIGINAL", .OriginalDate))
							End If

							If .ReprogDate <> ExistingEntity.ReprogDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_REPROGRAMACION", .ReprogDate))
							End If

							If .StartDate <> ExistingEntity.StartDate Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1:s}'", "AGE_FECHA_INICIO", .StartDate))
							End If

							' Hour and minute are written unquoted, as numbers.
							If .StartHour <> ExistingEntity.StartHour Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_HORA_INICIO", .StartHour))
							End If

							If .StartMinute <> ExistingEntity.StartMinute Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_MINUTO_INICIO", .StartMinute))
							End If

							If .StatusId <> ExistingEntity.StatusId Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}={1}", "AGE_ESTADO", .StatusId))
							End If

							If .SubActivityTypeName.Trim.ToUpper <> ExistingEntity.SubActivityTypeName.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_SUBTIPO_ACTIVIDAD", LORVAVEX.EVRERA.Funciones.sqlEscape(.SubActivityTypeName)))
							End If

							If .Supervisor.Trim.ToUpper <> ExistingEntity.Supervisor.Trim.ToUpper Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGE_USR_Supervisor", LORVAVEX.EVRERA.Funciones.sqlEscape(.Supervisor)))
							End If

							' String.Compare ignoring case also accepts Nothing on either side,
							' unlike the Trim comparisons above. This term and the closing
							' AGC_PK_Clave term both apply to the same column, and a row must
							' satisfy both.
							If String.Compare(.ScheduleConfigCode, ExistingEntity.ScheduleConfigCode, True) <> 0 Then
								If Filter.ToString.Trim <> String.Empty Then
									Filter.Append(" AND ")
								End If
								Filter.Append(String.Format("{0}='{1}'", "AGC_PK_Clave", LORVAVEX.EVRERA.Funciones.sqlEscape(.ScheduleConfigCode)))
							End If
						End With

						' The closing terms are always added. AGE_PK_CODIGO>0 drops rows whose key
						' DeleteAppointment negated, and AGC_PK_Clave limits the results to the
						' current schedule (its Code or BookName). A sample left entirely at its
						' defaults produces a WHERE clause with only these two terms and returns
						' every live appointment of the schedule.
						If Filter.ToString.Trim <> String.Empty Then
							Filter.Append(" AND ")
						End If
						Filter.Append(String.Format("{0}>0 AND {1}='{2}'", _
						  "AGE_PK_CODIGO", "AGC_PK_Clave", EscapeSqlText(ScheduleCode)))

						' The table name comes from the book definition and is inserted without
						' brackets.
						Dim Table As System.Data.DataTable = _
							  Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable( _
							  String.Format("SELECT *FROM {0} WHERE {1}", _
									  TableName, _
										Filter.ToString), Me.ConnectionString)

						' Each row is mapped with GetEntityObject(Row), so a row missing any
						' mapped column makes the whole search fail.
						If Table Is Nothing = False AndAlso Table.Rows.Count > 0 Then
							oReturn = New List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo)
							For Each CurrentRow As System.Data.DataRow In Table.Rows
								oReturn.Add(Me.GetEntityObject(CurrentRow))
							Next
						End If
					Else
						' Raised when GetHeaderTableName returns an empty name. The catch below
						' wraps it like any other error.
						Throw New Exception(String.Format("No se pudo localizar la definición del libro {0}", BookName))
					End If
				Else
					Throw New Exception("Se requiere una entidad para hace la búsqueda.")
				End If
			Catch ex As Exception
				' The wrapping keeps only the message text, so callers receive a plain Exception
				' and not the original exception type.
				Dim Message As String = String.Format("FindBy: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
			Return oReturn
		End Function

		''' <summary>
		''' Returns a flat report of the schedule's appointments joined with their activity rows, as
		''' a DataTable. PredefinedFilter is copied into the WHERE clause as it is, so it must be a
		''' valid SQL condition and may refer to the Head and Activity aliases. The schedule code
		''' term is always ANDed after it. There is no catch here, so errors reach the caller
		''' unchanged, and a table name that can't be resolved raises an exception.
		''' </summary>
		Public Function GetSimpleReport(ByVal PredefinedFilter As String) As System.Data.DataTable
			Dim Table As System.Data.DataTable = Nothing
			Dim oMaestra As New CLS_MAESTRA
			oMaestra.ConnectionString = Me.ConnectionString
			Dim TableName As String
			Dim ScheduleCode As String
			If Me.ScheduleConfigInfo Is Nothing = False Then
				TableName = oMaestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
				ScheduleCode = Me.ScheduleConfigInfo.Code
			Else
				TableName = oMaestra.GetHeaderTableName(BookName)
				ScheduleCode = BookName
			End If

			If String.IsNullOrEmpty(TableName) = False Then

				Dim Filter As New StringBuilder

				' For example, "Head.AGE_Estado=1" becomes "Head.AGE_Estado=1 AND
				' AGC_PK_Clave='…'", while an empty or Nothing filter leaves only the schedule
				' code term. AND binds tighter than OR, so a filter that contains OR needs its own
				' parentheses to stay inside the schedule.
				If String.IsNullOrEmpty(PredefinedFilter) = False Then
					Filter.Append(PredefinedFilter)
				End If

				If String.IsNullOrEmpty(Filter.ToString.Trim) = False Then
					Filter.Append(" AND ")
				End If
				' The code is escaped with EscapeSqlText, so a quote inside it is doubled before
				' it is placed in the literal.
				Filter.Append(String.Format("{0}='{1}'", "AGC_PK_Clave", EscapeSqlText(ScheduleCode)))

				Dim Query As New StringBuilder

				' rn numbers the rows that share an AGE_PK_Codigo. The join can return several
				' activity rows for one appointment; the first gets 1 and the rest get 2, 3 and so
				' on. The column is returned but not filtered on here.
				Query.Append(String.Format("SELECT Head.AGE_PK_Codigo, Head.AGE_Fecha_Creacion, Activity.Act_Codigo_Naturaleza, Activity.Act_Codigo_Tipo, Activity.Act_Tipoh as 'Tipo actividad', Activity.Act_SubTipo, Activity.Act_Modoh as 'Modalidad', Activity.Act_Asunto AS Asunto, Head.AGE_Estado, Head.AGE_Fecha_Cancelacion, Activity.Act_DruUsr1 AS Cliente, ROW_NUMBER() OVER(PARTITION BY Head.AGE_PK_Codigo ORDER BY AGE_PK_Codigo DESC) rn FROM [{0}] AS Head ", TableName))
				' Activities are linked where ACT_PK_Here equals the appointment key. INNER JOIN
				' drops appointments that have no matching activity row.
				Query.Append(String.Format(" INNER JOIN [Actividades] AS Activity ON Activity.ACT_PK_Here = Head.AGE_PK_Codigo  Where {0}", Filter))

				Table = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Query.ToString, Me.ConnectionString)
			Else
				Throw New Exception("No fude posible localizar el libro de agenda.")
			End If

			Return Table
		End Function

		''' <summary>
		''' Counts a schedule's appointments whose estimated date is on or before ReferenceDate. The
		''' ScheduleConfigInfo parameter, not the property of the same name, picks the table and
		''' code; Nothing falls back to BookName. A public schedule counts every matching
		''' appointment, and any other schedule counts only those assigned to UserLogin. The result
		''' is 0 when the scalar comes back as Nothing.
		''' </summary>
		Public Function GetExpiredActivitiesNumber(ByVal ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo, ByVal UserLogin As String, ByVal ReferenceDate As Date) As Integer
			Dim oMaestra As New CLS_MAESTRA
			oMaestra.ConnectionString = Me.ConnectionString

			Dim ScheduleCode As String = String.Empty
			Dim TableName As String
			If ScheduleConfigInfo Is Nothing = False Then
				TableName = oMaestra.GetHeaderTableName(ScheduleConfigInfo.BookId)
				ScheduleCode = ScheduleConfigInfo.Code
			Else
				TableName = oMaestra.GetHeaderTableName(CLS_ScheduleAppointment.BookName)
				ScheduleCode = CLS_ScheduleAppointment.BookName
			End If

			Dim Query As String = String.Format("SELECT Count(*) FROM {0} AS H WHERE ", TableName)
			If ScheduleConfigInfo Is Nothing = False AndAlso ScheduleConfigInfo.IsPublic Then
				' ReferenceDate is written as a dd/MM/yyyy text literal with two-digit day and
				' month, so the database must read that literal as day first. The time part of
				' ReferenceDate is dropped.
				Query &= String.Format("AGE_FECHA_ESTIMADA<='{0}' AND {1}='{2}'", Format(ReferenceDate, "dd/MM/yyyy"), "AGC_PK_Clave", EscapeSqlText(ScheduleCode))
			Else
				' In the non-public branch the login is escaped and compared exactly against
				' AGE_USR_ASIGNADO.
				Query &= String.Format("AGE_USR_ASIGNADO='{0}' AND " & _
				   "AGE_FECHA_ESTIMADA<='{1}' AND {2}='{3}'", EscapeSqlText(UserLogin), _
				   Format(ReferenceDate, "dd/MM/yyyy"), "AGC_PK_Clave", EscapeSqlText(ScheduleCode))
			End If

			Dim CurrentRecordCount As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(Query, Me.ConnectionString)
			Dim ResultedValue As Integer
			' When ExecuteScalar returns Nothing, ResultedValue stays 0. Count(*) itself yields a
			' number even when no rows match.
			If CurrentRecordCount Is Nothing = False Then
				ResultedValue = CType(CurrentRecordCount, Integer)
			End If

			Return ResultedValue
		End Function

		''' <summary>
		''' Inserts a new appointment with the fuller column set. Beyond Insert's fields, it sends
		''' the cancellation, end and rescheduling dates when they are set, and it always sends
		''' AllDay, Location, PercentComplete, ReminderInfo and Type. It returns the InsertinBook
		''' result; errors are logged under "Insert:" and rethrown.
		''' </summary>
		Public Function InsertAppointment(ByVal SchedulaAppointmentInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) As Integer
			Try
				Dim oFieldValueList As New List(Of Common.DataLayer.CLS_FieldValues)
				With SchedulaAppointmentInfo
					If Me.ScheduleConfigInfo Is Nothing = False Then
						If String.IsNullOrEmpty(.ScheduleConfigCode) Then
							.ScheduleConfigCode = Me.ScheduleConfigInfo.Code
						End If
					End If

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_TIPO_ACTIVIDAD", .ActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_ASIGNADO", .AssignedUser, ModEnums.FieldType.Texto))

					' #12:00:00 AM# is the Date literal for midnight of the default date, so this
					' tests whether CancelationDate, EndDate and ReprogDate have been set at all.
					' The other dates use the 1901 threshold, so a value between year 1 and 1901
					' passes this test but would fail that one.
					If .CancelationDate <> #12:00:00 AM# Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_CANCELACION", .CancelationDate, ModEnums.FieldType.Fecha))
					End If

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_COMENTARIO", .Comment, ModEnums.FieldType.Texto))

					If .EndDate <> #12:00:00 AM# Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_FIN", .EndDate, ModEnums.FieldType.Fecha))
					End If

					' Estimated, modification, original and start dates keep the 1901 threshold
					' used by Insert.
					If .EstimatedDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ESTIMADA", .EstimatedDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY1", .Help1, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO1", .HelpId1, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY2", .Help2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO2", .HelpId2, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY3", .Help3, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO3", .HelpId3, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ALTA_PRIORIDAD", .HighPriority, ModEnums.FieldType.Texto))
					If .ModificationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_MODIFICACION", .ModificationDate, ModEnums.FieldType.Fecha))
					End If

					If .OriginalDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ORIGINAL", .OriginalDate, ModEnums.FieldType.Fecha))
					End If
					If .ReprogDate <> #12:00:00 AM# Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_REPROGRAMACION", .ReprogDate, ModEnums.FieldType.Fecha))
					End If
					If .StartDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_INICIO", .StartDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_HORA_INICIO", .StartHour, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_MINUTO_INICIO", .StartMinute, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ESTADO", .StatusId, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_SUBTIPO_ACTIVIDAD", .SubActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_Supervisor", .Supervisor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_PK_Clave", .ScheduleConfigCode, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Resultado", .Resultado, ModEnums.FieldType.Texto))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_UserCveOriginal", "ND", ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvedep", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvegpo", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveunims", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveuadmin", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvecc", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_ActividadComercial", "ND", ModEnums.FieldType.Numero))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_NOTIFY", CType(IIf(.Notify = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_FK_Meta", .Meta, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Enterado", .Enterado, ModEnums.FieldType.Texto))

					' AllDay is converted to "1" or "0" like Notify. PercentComplete and Type are
					' tagged Numero and are always sent, even when left at their defaults.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AllDay", CType(IIf(.AllDay = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Location", .Location, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_PercentComplete", .PercentComplete, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ReminderInfo", .ReminderInfo, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Type", .Type, ModEnums.FieldType.Numero))

				End With

				' Same book selection as Insert, through the qualified class constant.
				If Me.ScheduleConfigInfo Is Nothing Then
					Return Functions.InsertinBook(CLS_ScheduleAppointment.BookName, oFieldValueList, Nothing, Me.ConnectionString)
				Else
					Return Functions.InsertinBook(Me.ScheduleConfigInfo.BookId, oFieldValueList, Nothing, Me.ConnectionString)
				End If

			Catch ex As Exception
				Dim Message As String = String.Format("Insert: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw ex
			End Try
		End Function

		''' <summary>
		''' Updates using the fuller column set of InsertAppointment, but it guards the
		''' cancellation, end and rescheduling dates with the 1901 threshold instead of the midnight
		''' literal. As in Update, StartDate is always sent and OriginalDate never is. Failure
		''' handling also matches Update: rethrow in Debug, log and return -1 in Release.
		''' </summary>
		Public Function UpdateAppointment(ByVal ScheduleAppointmentInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo) As Long
			Try
				Dim oFieldValueList As New List(Of Common.DataLayer.CLS_FieldValues)
				With ScheduleAppointmentInfo
					If Me.ScheduleConfigInfo Is Nothing = False Then
						If String.IsNullOrEmpty(.ScheduleConfigCode) Then
							.ScheduleConfigCode = Me.ScheduleConfigInfo.Code
						End If
					End If
					' The key is written as a field and also passed to UpdateinBook as the row to
					' change.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_PK_CODIGO", .Id, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_TIPO_ACTIVIDAD", .ActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_ASIGNADO", .AssignedUser, ModEnums.FieldType.Texto))
					If .CancelationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_CANCELACION", .CancelationDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_COMENTARIO", .Comment, ModEnums.FieldType.Texto))
					If .EndDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_FIN", .EndDate, ModEnums.FieldType.Fecha))
					End If
					If .EstimatedDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_ESTIMADA", .EstimatedDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY1", .Help1, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO1", .HelpId1, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY2", .Help2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO2", .HelpId2, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY3", .Help3, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AY_CODIGO3", .HelpId3, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ALTA_PRIORIDAD", .HighPriority, ModEnums.FieldType.Texto))
					If .ModificationDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_MODIFICACION", .ModificationDate, ModEnums.FieldType.Fecha))
					End If
					If .ReprogDate > New Date(1901, 1, 1) Then
						oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_REPROGRAMACION", .ReprogDate, ModEnums.FieldType.Fecha))
					End If
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_FECHA_INICIO", .StartDate, ModEnums.FieldType.Fecha))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_HORA_INICIO", .StartHour, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_MINUTO_INICIO", .StartMinute, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ESTADO", .StatusId, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_SUBTIPO_ACTIVIDAD", .SubActivityTypeName, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_USR_Supervisor", .Supervisor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_PK_Clave", .ScheduleConfigCode, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Resultado", .Resultado, ModEnums.FieldType.Texto))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_UserCveOriginal", "ND", ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvedep", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvegpo", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveunims", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cveuadmin", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_cvecc", "ND", ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("Age_ActividadComercial", "ND", ModEnums.FieldType.Numero))

					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_NOTIFY", CType(IIf(.Notify = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGC_FK_Meta", .Meta, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Enterado", .Enterado, ModEnums.FieldType.Texto))

					' These five columns are the additions over Update. AllDay is written as "1"
					' or "0", which GetEntityObject reads back through its equals-1 test.
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_AllDay", CType(IIf(.AllDay = True, 1, 0), String), ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Location", .Location, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_PercentComplete", .PercentComplete, ModEnums.FieldType.Numero))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_ReminderInfo", .ReminderInfo, ModEnums.FieldType.Texto))
					oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_Type", .Type, ModEnums.FieldType.Numero))
				End With

				' With no configuration the book is named by BookName; otherwise it is named by
				' BookId.
				If Me.ScheduleConfigInfo Is Nothing Then
					Return Functions.UpdateinBook(CLS_ScheduleAppointment.BookName, oFieldValueList, Nothing, ScheduleAppointmentInfo.Id, Me.ConnectionString)
				Else
					Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, oFieldValueList, Nothing, ScheduleAppointmentInfo.Id, Me.ConnectionString)
				End If
			Catch ex As Exception
				Console.WriteLine(String.Format("Update: {0}", ex.Message))
#If (DEBUG) Then
				Throw ex
#Else
					Return -1
#End If
			End Try
		End Function

		''' <summary>
		''' Marks an appointment as deleted without removing its row. It asks UpdateinBook to set
		''' AGE_PK_CODIGO to the negated Id on the row identified by Id. For example, Id 42 is
		''' written as "-42"; after that, FindBy's AGE_PK_CODIGO&gt;0 term skips the row and
		''' GetEntityObject(42) finds nothing. Any failure, in every build, is logged and returned
		''' as -1.
		''' </summary>
		Public Function DeleteAppointment(ByVal Id As Integer) As Long
			Try
				Dim oFieldValueList As New List(Of Common.DataLayer.CLS_FieldValues)
				' With the default overflow checking, Integer.MinValue can't be negated. The
				' OverflowException lands in the catch below and the method returns -1.
				oFieldValueList.Add(New Common.DataLayer.CLS_FieldValues("AGE_PK_CODIGO", CType(-Id, String), ModEnums.FieldType.Numero))

				' The test here is written the other way round from the other methods but picks
				' the same book: BookId with a configuration, BookName without.
				If Me.ScheduleConfigInfo Is Nothing = False Then
					Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, oFieldValueList, Nothing, Id, Me.ConnectionString)
				Else
					Return Functions.UpdateinBook(BookName, oFieldValueList, Nothing, Id, Me.ConnectionString)
				End If
			Catch ex As Exception
				Console.WriteLine(String.Format("Eliminar: {0}", ex.Message))
				Return -1
			End Try
		End Function

		''' <summary>
		''' Returns every appointment assigned to UserLogin across several schedules, each joined
		''' with its activity row. One SELECT is built per configuration against that
		''' configuration's own table, the SELECTs are chained with UNION, and the whole query runs
		''' once. The method returns Nothing for a Nothing or empty configuration list or an empty
		''' login. Errors are rethrown as a new Exception prefixed "GetAppointments: ".
		''' </summary>
		Public Function GetAppointments(ByVal UserLogin As String, _
		  ByVal SchedulesConfig As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)) As DataTable
			Dim oReturn As DataTable = Nothing
			Try
				If SchedulesConfig Is Nothing OrElse SchedulesConfig.Count <= 0 Then
					Return Nothing
				End If

				If UserLogin Is Nothing OrElse String.IsNullOrEmpty(UserLogin) Then
					Return Nothing
				End If

				Dim oMaestra As New CLS_MAESTRA
				' The activity table is resolved once from CLS_Activity.BookName and shared by
				' every SELECT in the union.
				Dim TableName As String = oMaestra.GetHeaderTableName(CLS_Activity.BookName)
				Dim Query As String = String.Empty
				For Each ScheduleConfig As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo In SchedulesConfig
					Dim ScheduleTableName = oMaestra.GetHeaderTableName(ScheduleConfig.BookId)
					' With two configurations the text reads "SELECT * FROM T1 AS A INNER JOIN …
					' WHERE … UNION SELECT * FROM T2 …". UNION needs the same number of compatible
					' columns in each SELECT and removes duplicate rows, so the schedule tables
					' must share a layout.
					If String.IsNullOrEmpty(Query) = False Then
						Query &= String.Format(" UNION {0}", "")
					End If
					Query &= String.Format("SELECT *{0}", "")
					Query &= String.Format(" FROM {0}", "")
					' This join runs through AGE_FK_Activity, whereas GetSimpleReport joins on the
					' appointment key itself.
					Query &= String.Format("{0} AS A INNER JOIN {1} AS B ON A.AGE_FK_Activity = B.ACT_PK_HERE {2}", ScheduleTableName, TableName, "")
					' The schedule code and the login are both escaped with EscapeSqlText.
					' AGC_PK_Clave is not qualified, so it must resolve to exactly one table of
					' the join.
					Query &= String.Format("WHERE AGC_PK_Clave='{0}' AND A.AGE_USR_ASIGNADO='{1}'", EscapeSqlText(ScheduleConfig.Code), EscapeSqlText(UserLogin))

				Next
				' The single combined statement runs through SqlHelper.ExecuteDatatable; its
				' result is returned as it is, and an exception is wrapped by the catch below.
				oReturn = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Query, Me.ConnectionString)
			Catch ex As Exception
				Throw New Exception(String.Format("GetAppointments: {0}", ex.Message))
			End Try
			Return oReturn
		End Function
#End Region

#Region " Private Methods "

		''' <summary>
		''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
		''' "it's" becomes "it''s". Nothing is returned unchanged, and String.Format then renders it
		''' as an empty string in the query.
		''' </summary>
		Private Shared Function EscapeSqlText(ByVal Value As String) As String
			If Value Is Nothing Then
				Return Value
			End If
			Return Value.Replace("'", "''")
		End Function

#End Region

	End Class

#End Region

End Namespace
