' CLS_IntegratorSubset_BAL: the subsets of an integrator configuration (book eIntegratorSubset), in no part; written
' from its callers in 005 (CTRL_IntegratorSubset: GetSubsets, Delete by configuration key and subset name;
' xEBC890020: Save). It reads through CLS_IntegratorSubset_DAL and writes as CLS_IntegratorConfig_DAL does: a new row
' through InsertinBook, a known one through UpdateinBook, and a delete keeps the row under its Id negated.
Namespace eBOOK.BusinessLayer.InternalBooks
    Public Class CLS_IntegratorSubset_BAL

        Public Property ConnectionString As String

        Public Function GetSubsets(ByVal ConfigurationKey As String) As List(Of CLS_IntegratorSubset_Info)
            Return New CLS_IntegratorSubset_DAL With {.ConnectionString = ConnectionString}.GetSubsets(ConfigurationKey)
        End Function

        ''' <summary>Inserts the subset (Id 0) or updates it; returns its Id.</summary>
        Public Function Save(ByVal Subset As CLS_IntegratorSubset_Info) As Integer
            If Subset Is Nothing Then Throw New Exception("El Objeto Maestro a Grabar viene vacio")
            Dim Fields As New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_IntegratorSubset_Info.FieldNames.ConfigurationKey, Subset.ConfigurationKey, FieldType.Texto),
                New CLS_FieldValues(CLS_IntegratorSubset_Info.FieldNames.SubsetKey, Subset.SubsetKey, FieldType.Texto),
                New CLS_FieldValues(CLS_IntegratorSubset_Info.FieldNames.SubsetName, Subset.SubsetName, FieldType.Texto)}
            If Subset.Id = 0 Then
                Subset.Id = eBOOK.DataLayer.Functions.InsertinBook(CLS_IntegratorSubset_DAL.BookName, Fields, Nothing, ConnectionString)
            Else
                eBOOK.DataLayer.Functions.UpdateinBook(CLS_IntegratorSubset_DAL.BookName, Fields, Nothing, Subset.Id, ConnectionString)
            End If
            Return Subset.Id
        End Function

        ''' <summary>Marks the configuration's subset of that name deleted; True when one was found.</summary>
        Public Function Delete(ByVal ConfigurationKey As String, ByVal SubsetName As String) As Boolean
            Dim Subset As CLS_IntegratorSubset_Info = GetSubsets(ConfigurationKey).FirstOrDefault(Function(s) s.SubsetName = SubsetName)
            If Subset Is Nothing Then Return False
            Dim Fields As New List(Of CLS_FieldValues) From {New CLS_FieldValues(CLS_IntegratorSubset_Info.FieldNames.Id, CStr(-Subset.Id), FieldType.Numero)}
            Return eBOOK.DataLayer.Functions.UpdateinBook(CLS_IntegratorSubset_DAL.BookName, Fields, Nothing, Subset.Id, ConnectionString) > 0
        End Function

    End Class
End Namespace
