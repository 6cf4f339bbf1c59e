Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.DataLayer

    ''' <summary>
    ''' Las campañas del CRM (libro eCampain, campos Name y Description). Used by
    ''' CLS_CampainBAL, which the campaign list xCRC130010 calls.
    ''' </summary>
    Public Class CLS_CampainDAL
        Public Const BookName As String = "eCampain"

        Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_CampainInfo
            Dim ret As New CLS_CampainInfo
            If Not IsDBNull(Row("CVE_ENC")) Then ret.Id = Row("CVE_ENC")
            ret.Name = Row(CLS_CampainInfo.FieldName.Name).ToString.Trim
            ret.Description = Row(CLS_CampainInfo.FieldName.Description).ToString.Trim
            Return ret
        End Function

        ''' <summary>
        ''' The campaigns whose filled-in fields (those that differ from a new CLS_CampainInfo) match.
        ''' </summary>
        Public Shared Function FindBy(ByVal Campain As CLS_CampainInfo) As List(Of CLS_CampainInfo)
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headertable) Then Throw New Exception($"GetheadertableName devuelve un valor nulo, no se pudo obtener el nombre del header table name para el libro {BookName}")
            Dim clause As New List(Of String)
            Dim params As New List(Of SqlParameter)
            If Campain.Id <> 0 Then clause.Add("CVE_ENC = @id") : params.Add(New SqlParameter("@id", Campain.Id))
            If Not String.IsNullOrEmpty(Campain.Name) Then clause.Add("[Name] = @name") : params.Add(New SqlParameter("@name", Campain.Name))
            If Not String.IsNullOrEmpty(Campain.Description) Then clause.Add("[Description] = @desc") : params.Add(New SqlParameter("@desc", Campain.Description))
            Dim sql As String = "SELECT * FROM " & headertable
            If clause.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", clause)
            Dim ret As New List(Of CLS_CampainInfo)
            Using cn As New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString), cmd As New SqlCommand(sql & " ORDER BY CVE_ENC", cn)
                cmd.Parameters.AddRange(params.ToArray)
                Dim dt As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                For Each Row As DataRow In dt.Rows
                    ret.Add(GetEntityObject(Row))
                Next
            End Using
            Return ret
        End Function

        Public Shared Function Insert(ByVal Campain As CLS_CampainInfo) As Integer
            Return eBOOK.DataLayer.Functions.InsertinBook(BookName, Fields(Campain), Nothing)
        End Function

        Public Shared Function Update(ByVal Campain As CLS_CampainInfo) As Integer
            Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, Fields(Campain), Nothing, Campain.Id)
        End Function

        Private Shared Function Fields(ByVal Campain As CLS_CampainInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_CampainInfo.FieldName.Name, Campain.Name, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New CLS_FieldValues(CLS_CampainInfo.FieldName.Description, Campain.Description, eBOOK.DataLayer.ModEnums.FieldType.Texto)}
        End Function
    End Class

End Namespace
