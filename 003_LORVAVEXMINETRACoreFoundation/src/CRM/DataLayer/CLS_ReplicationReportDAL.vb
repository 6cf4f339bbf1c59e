Namespace CRM.DataLayer
    ''' <summary>
    ''' Reads the replication log of the hotels (book iCRM_ReplicationReport, as CLS_CRM installs
    ''' it): the reports that match a filter, as CLS_HotelBAL.ReplicationProcessIsCorrect asks for a
    ''' hotel's report of one day. Only the properties that differ from a new report's become conditions.
    ''' </summary>
    Public Class CLS_ReplicationReportDAL
        Public Const BookName As String = "iCRM_ReplicationReport"

        Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_ReplicationReportInfo
            If Row Is Nothing Then Return Nothing
            Dim Report As New EntityObjects.CLS_ReplicationReportInfo
            With Report
                If Not IsDBNull(Row(EntityObjects.CLS_ReplicationReportInfo.Field_Id)) Then .Id = CInt(Row(EntityObjects.CLS_ReplicationReportInfo.Field_Id))
                If Not IsDBNull(Row(EntityObjects.CLS_ReplicationReportInfo.Field_ProcessDate)) Then .ProcessDate = CDate(Row(EntityObjects.CLS_ReplicationReportInfo.Field_ProcessDate))
                If Not IsDBNull(Row(EntityObjects.CLS_ReplicationReportInfo.Field_HotelId)) Then .HotelId = CInt(Row(EntityObjects.CLS_ReplicationReportInfo.Field_HotelId))
                .Comment = Row(EntityObjects.CLS_ReplicationReportInfo.Field_Comment).ToString.Trim
                If Not IsDBNull(Row(EntityObjects.CLS_ReplicationReportInfo.Field_HasError)) Then .HasError = CInt(Row(EntityObjects.CLS_ReplicationReportInfo.Field_HasError)) <> 0
            End With
            Return Report
        End Function

        ''' <summary>The reports that match Filter (a process date matches the whole day), latest first; Nothing when none.</summary>
        Public Shared Function FindBy(ByVal Filter As EntityObjects.CLS_ReplicationReportInfo) As List(Of EntityObjects.CLS_ReplicationReportInfo)
            Try
                Dim Defaults As New EntityObjects.CLS_ReplicationReportInfo
                Dim Conditions As New List(Of String) From {"1 = 1"}
                Dim Parameters As New Hashtable
                If Filter.Id <> Defaults.Id Then Conditions.Add(EntityObjects.CLS_ReplicationReportInfo.Field_Id & " = @id") : Parameters.Add("@id", Filter.Id)
                If Filter.HotelId <> Defaults.HotelId Then Conditions.Add(EntityObjects.CLS_ReplicationReportInfo.Field_HotelId & " = @hotel") : Parameters.Add("@hotel", Filter.HotelId)
                If Filter.ProcessDate <> Defaults.ProcessDate Then Conditions.Add("CAST(" & EntityObjects.CLS_ReplicationReportInfo.Field_ProcessDate & " AS date) = @day") : Parameters.Add("@day", Filter.ProcessDate.Date)
                Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                Dim Rows As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY {2} DESC", Table, String.Join(" AND ", Conditions), EntityObjects.CLS_ReplicationReportInfo.Field_ProcessDate), Parameters, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 30)
                If Rows Is Nothing OrElse Rows.Rows.Count = 0 Then Return Nothing
                Return Rows.Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList()
            Catch ex As Exception
                Dim msg As String = String.Format("Error al obtener los reportes de replicación: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
    End Class
End Namespace
