
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the dashboards' questions (the variables a dashboard asks for before it runs), written
    ''' from CLS_DashboardBAL's calls; columns are CLS_DashboardQuestionInfo.FieldsNames, ID_CONF the
    ''' dashboard's id. The table name DashboardQuestion is inferred from the class's name (no code names it).
    ''' </summary>
    Public Class CLS_DashboardQuestionDAL
        Public Const TableName As String = "DashboardQuestion"
        Public Property ConnectionString As String

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Private Shared Function Columns() As String()
            Return {CLS_DashboardQuestionInfo.FieldsNames.FilterNAme, CLS_DashboardQuestionInfo.FieldsNames.Description,
                    CLS_DashboardQuestionInfo.FieldsNames.FieldType, CLS_DashboardQuestionInfo.FieldsNames.FieldTable,
                    CLS_DashboardQuestionInfo.FieldsNames.FieldName, CLS_DashboardQuestionInfo.FieldsNames.Operator,
                    CLS_DashboardQuestionInfo.FieldsNames.DefaultValue, CLS_DashboardQuestionInfo.FieldsNames.ReportId,
                    CLS_DashboardQuestionInfo.FieldsNames.HelpId, CLS_DashboardQuestionInfo.FieldsNames.EnviromentVariable,
                    CLS_DashboardQuestionInfo.FieldsNames.Obligatorio, CLS_DashboardQuestionInfo.FieldsNames.SoloLectura,
                    CLS_DashboardQuestionInfo.FieldsNames.FiltroPadre, CLS_DashboardQuestionInfo.FieldsNames.AyudaMultiple}
        End Function

        ''' <summary>Stores one question and returns its new id.</summary>
        Public Function Insert(ByVal Question As CLS_DashboardQuestionInfo) As Integer
            If Question Is Nothing Then Return 0
            Dim cmd As New SqlClient.SqlCommand(String.Format("INSERT INTO {0} ([{1}]) VALUES ({2}); SELECT SCOPE_IDENTITY()",
                TableName, String.Join("], [", Columns()), String.Join(", ", Enumerable.Range(0, Columns().Length).Select(Function(i) "@p" & i))))
            With Question
                Dim Values() As Object = {.FilterName, .FilterPrompt, .FieldType, .FieldTable, .FieldName, .CompareOperator, .DefaultValue,
                                          .ReportId, .HelpId, .EnvironmentVariable, .Obligatorio, .SoloLectura, .FiltroPadre, .AyudaMultiple}
                For i As Integer = 0 To Values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(Values(i), DBNull.Value))
                Next
            End With
            Return CInt(Execute(cmd, True))
        End Function

        Private Function Execute(ByVal cmd As SqlClient.SqlCommand, Optional ByVal Scalar As Boolean = False) As Object
            Using cn As New SqlClient.SqlConnection(ConnectionString)
                cn.Open()
                cmd.Connection = cn
                Return If(Scalar, cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
            End Using
        End Function

        ''' <summary>Removes every question of the dashboard.</summary>
        Public Function ClearQuestions(ByVal Dashboard As CLS_DashboardInfo) As Integer
            If Dashboard Is Nothing Then Return 0
            Dim cmd As New SqlClient.SqlCommand(String.Format("DELETE FROM {0} WHERE [{1}] = @id", TableName, CLS_DashboardQuestionInfo.FieldsNames.ReportId))
            cmd.Parameters.AddWithValue("@id", Dashboard.Id)
            Return Execute(cmd)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Dim cmd As New SqlClient.SqlCommand(String.Format("DELETE FROM {0} WHERE [{1}] = @id", TableName, CLS_DashboardQuestionInfo.FieldsNames.Id))
            cmd.Parameters.AddWithValue("@id", Id)
            Return Execute(cmd)
        End Function

        ''' <summary>Questions matching the Id and dashboard id set on the pattern (all when neither is set).</summary>
        Public Function FindBy(ByVal Pattern As CLS_DashboardQuestionInfo) As List(Of CLS_DashboardQuestionInfo)
            Dim Where As New List(Of String)
            Dim Parameters As New Hashtable
            If Pattern IsNot Nothing AndAlso Pattern.Id > 0 Then
                Where.Add(String.Format("[{0}] = @id", CLS_DashboardQuestionInfo.FieldsNames.Id)) : Parameters.Add("@id", Pattern.Id)
            End If
            If Pattern IsNot Nothing AndAlso Pattern.ReportId > 0 Then
                Where.Add(String.Format("[{0}] = @dashboard", CLS_DashboardQuestionInfo.FieldsNames.ReportId)) : Parameters.Add("@dashboard", Pattern.ReportId)
            End If
            Dim Sql As String = String.Format("SELECT * FROM {0}{1} ORDER BY [{2}]", TableName, If(Where.Count > 0, " WHERE " & String.Join(" AND ", Where), String.Empty), CLS_DashboardQuestionInfo.FieldsNames.Id)
            Dim Result As New List(Of CLS_DashboardQuestionInfo)
            For Each Row As DataRow In SqlHelper.ExecuteDatatable(Sql, Parameters, ConnectionString, 30).Rows
                Dim N = Function(c As String) CInt(CLS_BookTableAccess.Number(Row, c))
                Dim T = Function(c As String) CLS_BookTableAccess.Text(Row, c)
                Result.Add(New CLS_DashboardQuestionInfo With {
                    .Id = N(CLS_DashboardQuestionInfo.FieldsNames.Id),
                    .FilterName = T(CLS_DashboardQuestionInfo.FieldsNames.FilterNAme),
                    .FilterPrompt = T(CLS_DashboardQuestionInfo.FieldsNames.Description),
                    .FieldType = T(CLS_DashboardQuestionInfo.FieldsNames.FieldType),
                    .FieldTable = T(CLS_DashboardQuestionInfo.FieldsNames.FieldTable),
                    .FieldName = T(CLS_DashboardQuestionInfo.FieldsNames.FieldName),
                    .CompareOperator = T(CLS_DashboardQuestionInfo.FieldsNames.Operator),
                    .DefaultValue = T(CLS_DashboardQuestionInfo.FieldsNames.DefaultValue),
                    .ReportId = N(CLS_DashboardQuestionInfo.FieldsNames.ReportId),
                    .HelpId = N(CLS_DashboardQuestionInfo.FieldsNames.HelpId),
                    .EnvironmentVariable = N(CLS_DashboardQuestionInfo.FieldsNames.EnviromentVariable),
                    .Obligatorio = N(CLS_DashboardQuestionInfo.FieldsNames.Obligatorio) <> 0,
                    .SoloLectura = N(CLS_DashboardQuestionInfo.FieldsNames.SoloLectura) <> 0,
                    .FiltroPadre = T(CLS_DashboardQuestionInfo.FieldsNames.FiltroPadre),
                    .AyudaMultiple = N(CLS_DashboardQuestionInfo.FieldsNames.AyudaMultiple) <> 0})
            Next
            Return Result
        End Function
    End Class
End Namespace
