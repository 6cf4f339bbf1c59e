' Maps rows of the SYSTEM table to CLS_SystemInfo objects and builds and runs the SQL that reads,
' inserts and updates them. Lookups by Id or Code query through
' DataAccess.SQL.SQLDisconectedSchema with the global pass connection string, then hand the first
' row to the row-mapping overload. Insert and Update take their statement text from
' GetInsertScript or GetUpdateScript, append GetSelectLastID, and run the batch as one scalar
' call. String values go through SqlText before being quoted, and each public method logs a
' Spanish message to the console and rethrows it as a new Exception.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA
Imports System.Text

Namespace DORVOVIK.DataLayer
Partial Public Class CLS_System

#Region " Select "

	''' <summary>
	''' Copies Code, Description and WorkingPath as trimmed strings and iSystemId as an Integer, and
	''' returns Nothing for a null row. A DBNull text column becomes an empty string through
	''' ToString, while a DBNull iSystemId makes CInt fail and lands in the Catch.
	''' </summary>
	Public Function GetEntityObject(Row As DataRow) As CLS_SystemInfo
		Dim _System As CLS_SystemInfo = Nothing
		Try
			If Row IsNot Nothing Then
				Dim _Row As New CLS_SystemInfo
				_Row.Code = Row("Code").ToString.Trim
				_Row.Description = Row("Description").ToString.Trim
				_Row.WorkingPath = Row("WorkingPath").ToString.Trim
				_Row.Id = CInt(Row("iSystemId"))
				_System = _Row
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error en la consulta de la informacion :{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
		Return _System
	End Function

	''' <summary>
	''' Id is an Integer, so it is formatted unquoted: Id 7 gives "SELECT * FROM SYSTEM WHERE
	''' iSystemId=7". Returns Nothing when no row matches, and only the first row is mapped when
	''' several match. Errors from the row overload are wrapped again, so the message prefix appears
	''' twice.
	''' </summary>
	Public Function GetEntityObject(Id As Integer) As CLS_SystemInfo
		Dim Query As String = String.Format("SELECT * FROM SYSTEM WHERE {0}={1}", "iSystemId", Id)
		Dim dt As DataTable
		Dim infousuario As CLS_SystemInfo = Nothing
		Try
			dt = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Query, LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
			If dt IsNot Nothing Then
				If dt.Rows.Count > 0 Then
					infousuario = GetEntityObject(dt.Rows(0))
				End If
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error en la consulta de la informacion :{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try

		Return infousuario
	End Function

	Public Function GetEntityObject(Code As String) As CLS_SystemInfo
		' Code is quoted after SqlText doubles its apostrophes, so "it's" is sent as 'it''s'.
		Dim Query As String = String.Format("SELECT * FROM SYSTEM WHERE {0}='{1}'", "Code", SqlText(Code))
		Dim dt As DataTable
		Dim infousuario As CLS_SystemInfo = Nothing
		Try
			dt = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Query, LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
			If dt IsNot Nothing Then
				If dt.Rows.Count > 0 Then
					infousuario = GetEntityObject(dt.Rows(0))
				End If
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error en la consulta de la informacion :{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
		Return infousuario
	End Function

#End Region

#Region " Insert "

	''' <summary>
	''' The parts are joined by line breaks so the IF NOT EXISTS guard governs the INSERT, which is
	''' skipped when a row with the same Code exists. The null-argument exception is caught by this
	''' method's own Catch and rethrown with the prefix added.
	''' </summary>
	Public Function GetInsertScript(SystemInfo As CLS_SystemInfo) As String
		Try
			If SystemInfo IsNot Nothing Then
				Dim SentenciaInsert As New StringBuilder

				SentenciaInsert.AppendLine(String.Format("IF NOT EXISTS(SELECT {0} FROM SYSTEM WHERE {0}='{1}')", "Code", SqlText(SystemInfo.Code)))
				SentenciaInsert.AppendLine(String.Format("INSERT INTO SYSTEM({0},{1},{2})", "Code", "Description", "WorkingPath"))
				' Append leaves no trailing line break, so Insert joins GetSelectLastID directly
				' after this text.
				SentenciaInsert.Append(String.Format("VALUES('{0}','{1}','{2}')", SqlText(SystemInfo.Code), SqlText(SystemInfo.Description), SqlText(SystemInfo.WorkingPath)))

				Return SentenciaInsert.ToString()
			Else
				Throw New Exception("Los datos de parametros de informacion son nulos.")
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error formar SQL para insertar informacion del Tercero :{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
	End Function

#End Region

#Region " Update "

	''' <summary>
	''' All three columns are rewritten and the row is chosen by iSystemId, so Id must hold the key
	''' of the target row; Id 0 gives "WHERE iSystemId=0".
	''' </summary>
	Public Function GetUpdateScript(SystemInfo As CLS_SystemInfo) As String
		Try
			If SystemInfo IsNot Nothing Then
				Dim SentenciaInsert As New StringBuilder

				SentenciaInsert.Append(String.Format("UPDATE SYSTEM SET {0}='{1}'  ", "Code", SqlText(SystemInfo.Code)))
				SentenciaInsert.Append(String.Format(",{0}='{1}'  ", "Description", SqlText(SystemInfo.Description)))
				SentenciaInsert.Append(String.Format(",{0}='{1}'  ", "WorkingPath", SqlText(SystemInfo.WorkingPath)))
				SentenciaInsert.Append(String.Format("WHERE {0}={1}", "iSystemId", SystemInfo.Id))

				Return SentenciaInsert.ToString()
			Else
				Throw New Exception("Los datos de parametros de informacion son nulos.")
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error formar SQL para insertar informacion del Tercero :{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
	End Function

#End Region

#Region " Persist "

	Public Function Insert(SystemInfo As CLS_SystemInfo) As Integer
		Try
			If SystemInfo IsNot Nothing Then
				Dim Query As String = GetInsertScript(SystemInfo)
				' The script and GetSelectLastID run as one batch, and CInt converts the first
				' value ExecuteScalar returns into the result.
				Dim iId As Integer = CInt(DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("{0}{1}", Query, GetSelectLastID), LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString))
				Return iId
			Else
				Throw New Exception("Los datos de parametros de informacion son nulos.")
			End If
		Catch ex As Exception
			Dim Message As String = String.Format("Error actualizar informacion en tabla Claves:{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
	End Function

	Public Function Update(SystemInfo As CLS_SystemInfo) As Integer
		Try
			' There is no null check here because GetUpdateScript throws for a null argument, and
			' this Catch wraps that error again.
			Dim Query As String = GetUpdateScript(SystemInfo)
			Dim iId As Integer = CInt(DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("{0}{1}", Query, GetSelectLastID), LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString))
			Return iId
		Catch ex As Exception
			Dim Message As String = String.Format("Error actualizar informacion Tercero:{0}.", ex.Message)
			Console.WriteLine(Message)
			Throw New Exception(Message)
		End Try
	End Function

#End Region

	''' <summary>
	''' Returns Nothing for Nothing; otherwise each single quote is doubled so the value can sit
	''' inside a quoted SQL literal.
	''' </summary>
	Private Shared Function SqlText(Value As String) As String
		If Value Is Nothing Then
			Return Nothing
		End If
		Return Value.Replace("'", "''")
	End Function

End Class
End Namespace
