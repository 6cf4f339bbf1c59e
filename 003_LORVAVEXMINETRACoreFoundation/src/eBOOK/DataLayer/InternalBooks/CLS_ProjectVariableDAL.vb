
Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the project variables book ("Parametros_Proyecto"), called by its business
    ''' layer CLS_ProjectVariableBAL: one header row a variable, its columns named by
    ''' CLS_ProjectVariableInfo.DBFieldName, its key the book's CVE_ENC (as Functions writes it).
    ''' </summary>
    Public Class CLS_ProjectVariableDAL
        Public Const BookName As String = "Parametros_Proyecto"

        Public Property ConnectionString As String = If(LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing, Nothing, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        Private Function Query(ByVal where As String, ByVal ParamArray values() As Object) As List(Of CLS_ProjectVariableInfo)
            Dim table As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            If String.IsNullOrWhiteSpace(table) Then Throw New Exception(String.Format("El libro {0} no existe.", BookName))
            Dim result As New List(Of CLS_ProjectVariableInfo)
            Using cn As New SqlClient.SqlConnection(ConnectionString)
                Using cmd As New SqlClient.SqlCommand("SELECT * FROM " & table.Trim & where, cn)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, values(i))
                    Next
                    Dim dt As New DataTable
                    cn.Open()
                    dt.Load(cmd.ExecuteReader())
                    For Each row As DataRow In dt.Rows
                        result.Add(GetEntityObject(row))
                    Next
                End Using
            End Using
            Return result
        End Function

        Private Shared Function Text(ByVal row As DataRow, ByVal column As String) As String
            Return If(row.Table.Columns.Contains(column), row(column).ToString.Trim, String.Empty)
        End Function

        Private Shared Function GetEntityObject(ByVal row As DataRow) As CLS_ProjectVariableInfo
            Dim info As New CLS_ProjectVariableInfo
            info.Id = CInt(row("CVE_ENC"))
            info.ProgramName = Text(row, CLS_ProjectVariableInfo.DBFieldName.ProgramName)
            info.SectionName = Text(row, CLS_ProjectVariableInfo.DBFieldName.SectionName)
            info.VariableName = Text(row, CLS_ProjectVariableInfo.DBFieldName.VariableName)
            info.VariableType = Text(row, CLS_ProjectVariableInfo.DBFieldName.VariableType)
            info.ValueType = Text(row, CLS_ProjectVariableInfo.DBFieldName.ValueType)
            info.ClaveValue = Text(row, CLS_ProjectVariableInfo.DBFieldName.ClaveValue)
            info.TextoValue = Text(row, CLS_ProjectVariableInfo.DBFieldName.TextoValue)
            If IsNumeric(Text(row, CLS_ProjectVariableInfo.DBFieldName.NumeroValue)) Then info.NumeroValue = CDbl(row(CLS_ProjectVariableInfo.DBFieldName.NumeroValue))
            If IsDate(Text(row, CLS_ProjectVariableInfo.DBFieldName.FechaValue)) Then info.FechaValue = CDate(row(CLS_ProjectVariableInfo.DBFieldName.FechaValue))
            info.FileValue = Text(row, CLS_ProjectVariableInfo.DBFieldName.FileValue)
            Return info
        End Function

        Private Shared Function Values(ByVal info As CLS_ProjectVariableInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.ProgramName, info.ProgramName, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.SectionName, info.SectionName, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.VariableName, info.VariableName, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.VariableType, info.VariableType, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.ValueType, info.ValueType, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.ClaveValue, info.ClaveValue, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.TextoValue, info.TextoValue, ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.NumeroValue, info.NumeroValue, ModEnums.FieldType.Numero),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.FechaValue, info.FechaValue, ModEnums.FieldType.Fecha),
                New CLS_FieldValues(CLS_ProjectVariableInfo.DBFieldName.FileValue, info.FileValue, ModEnums.FieldType.Texto)}
        End Function

        ''' <summary>The variable with that id; Nothing when there is none.</summary>
        Public Function GetProjectVariable(ByVal Id As Integer) As CLS_ProjectVariableInfo
            Return Query(" WHERE CVE_ENC = @p0", Id).FirstOrDefault()
        End Function

        ''' <summary>The variable of that program, section and name; Nothing when there is none.</summary>
        Public Function GetProjectVariable(ByVal ProgramName As String, ByVal SectionName As String, ByVal VariableName As String) As CLS_ProjectVariableInfo
            Return Query(String.Format(" WHERE {0} = @p0 AND {1} = @p1 AND {2} = @p2", CLS_ProjectVariableInfo.DBFieldName.ProgramName, CLS_ProjectVariableInfo.DBFieldName.SectionName, CLS_ProjectVariableInfo.DBFieldName.VariableName), ProgramName, SectionName, VariableName).FirstOrDefault()
        End Function

        Public Function GetAllProjectVariables() As List(Of CLS_ProjectVariableInfo)
            Return Query(String.Empty)
        End Function

        Public Function Insert(ByVal info As CLS_ProjectVariableInfo) As Integer
            Return Functions.InsertinBook(BookName, Values(info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal info As CLS_ProjectVariableInfo) As Integer
            Return Functions.UpdateinBook(BookName, Values(info), Nothing, info.Id, ConnectionString)
        End Function

        Public Function DeleteProjectVariable(ByVal Id As Integer) As Integer
            Dim table As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            Using cn As New SqlClient.SqlConnection(ConnectionString)
                Using cmd As New SqlClient.SqlCommand("DELETE FROM " & table.Trim & " WHERE CVE_ENC = @id", cn)
                    cmd.Parameters.AddWithValue("@id", Id)
                    cn.Open()
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Data layer of the schedule's activity types book ("TiposAct_Sistema"), called by its
    ''' business layer CLS_ScheduleActivityTypes: one header row a type, its name in
    ''' CLS_ScheduleActivityTypeInfo.FieldName.Name, its key the book's CVE_ENC.
    ''' </summary>
    Public Class CLS_ScheduleActivityTypeDAL
        Public Const BookName As String = "TiposAct_Sistema"

        Public Property ConnectionString As String = If(LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing, Nothing, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        Private Function Table() As String
            Dim name As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            If String.IsNullOrWhiteSpace(name) Then Throw New Exception(String.Format("El libro {0} no existe.", BookName))
            Return name.Trim
        End Function

        ''' <summary>Id and name (as Description, the column the calendar window's labels read) of every type, for the help (lookup) of the book.</summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT CVE_ENC AS Id, {0} AS Description FROM {1} ORDER BY {0}", CLS_ScheduleActivityTypeInfo.FieldName.Name, Table()), ConnectionString)
        End Function

        Public Function GetActivityType(ByVal Id As Integer) As CLS_ScheduleActivityTypeInfo
            Dim found As List(Of CLS_ScheduleActivityTypeInfo) = FindBy(New CLS_ScheduleActivityTypeInfo With {.Id = Id})
            Return If(found Is Nothing, Nothing, found(0))
        End Function

        ''' <summary>The types whose id or name (when given) match; Nothing when none does.</summary>
        Public Function FindBy(ByVal info As CLS_ScheduleActivityTypeInfo) As List(Of CLS_ScheduleActivityTypeInfo)
            Using cn As New SqlClient.SqlConnection(ConnectionString)
                Dim cmd As New SqlClient.SqlCommand("SELECT * FROM " & Table() & " WHERE 1 = 1", cn)
                If info.Id > 0 Then cmd.CommandText &= " AND CVE_ENC = @id" : cmd.Parameters.AddWithValue("@id", info.Id)
                If Not String.IsNullOrEmpty(info.Name) Then cmd.CommandText &= String.Format(" AND {0} = @name", CLS_ScheduleActivityTypeInfo.FieldName.Name) : cmd.Parameters.AddWithValue("@name", info.Name)
                Dim dt As New DataTable
                cn.Open()
                dt.Load(cmd.ExecuteReader())
                If dt.Rows.Count = 0 Then Return Nothing
                Dim result As New List(Of CLS_ScheduleActivityTypeInfo)
                For Each row As DataRow In dt.Rows
                    result.Add(New CLS_ScheduleActivityTypeInfo With {.Id = CInt(row("CVE_ENC")), .Name = row(CLS_ScheduleActivityTypeInfo.FieldName.Name).ToString.Trim})
                Next
                Return result
            End Using
        End Function

        Public Function Insert(ByVal info As CLS_ScheduleActivityTypeInfo) As Integer
            Return Functions.InsertinBook(BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues(CLS_ScheduleActivityTypeInfo.FieldName.Name, info.Name, ModEnums.FieldType.Texto)}, Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal info As CLS_ScheduleActivityTypeInfo) As Integer
            Return Functions.UpdateinBook(BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues(CLS_ScheduleActivityTypeInfo.FieldName.Name, info.Name, ModEnums.FieldType.Texto)}, Nothing, info.Id, ConnectionString)
        End Function
    End Class
End Namespace
