
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iIntegradorSubConjuntos (which subsets an integrator shows), written
    ''' from CLS_SubConjuntosIntegradorBAL's calls; columns are IntegradorId, SubconjuntoId and
    ''' Subconjunto (the subset's name), as its template defines them.
    ''' </summary>
    Public Class CLS_SubConjuntosIntegradorDAL
        Public Const BookName As String = "iIntegradorSubConjuntos"
        Private Const NameColumn As String = "Subconjunto"

        Private Shared Function Book() As CLS_BookTableAccess
            Return New CLS_BookTableAccess(BookName, CLS_SubConjuntosIntegradorInfo.FieldName.Id)
        End Function

        Private Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_SubConjuntosIntegradorInfo
            If Row Is Nothing Then Return Nothing
            Return New CLS_SubConjuntosIntegradorInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.Id)),
                .IntegradorId = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId)),
                .SubconjuntoId = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId)),
                .SubconjuntoName = CLS_BookTableAccess.Text(Row, NameColumn)}
        End Function

        Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_SubConjuntosIntegradorInfo
            Return GetEntityObject(Book().FirstRow(CLS_SubConjuntosIntegradorInfo.FieldName.Id, Id))
        End Function

        ''' <summary>Id of the row that joins the integrator and the subset, or 0.</summary>
        Public Shared Function GetIdRelacion_IntegradorIdSubConjuntoId(ByVal IntegradorId As Integer, ByVal SubconjuntoId As Integer) As Integer
            Dim Row As DataRow = Book().FirstRow(CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, IntegradorId, CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, SubconjuntoId)
            Return CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.Id))
        End Function

        Private Shared Function Fields(ByVal Info As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, Info.IntegradorId, FieldType.Numero),
                New CLS_FieldValues(CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, Info.SubconjuntoId, FieldType.Numero),
                New CLS_FieldValues(NameColumn, Info.SubconjuntoName, FieldType.Texto)}
        End Function

        Public Shared Function Insert(ByVal Info As CLS_SubConjuntosIntegradorInfo) As Integer
            Return Book().Insert(Fields(Info))
        End Function

        Public Shared Function Update(ByVal Info As CLS_SubConjuntosIntegradorInfo) As Integer
            Return Book().Update(Fields(Info), Info.Id)
        End Function

        ''' <summary>The rows whose integrator and subset equal the probe's, where set (all rows for an empty probe).</summary>
        Public Shared Function FindBy(ByVal Probe As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_SubConjuntosIntegradorInfo)
            Dim Filter As New List(Of Object)
            If Probe IsNot Nothing AndAlso Probe.Id > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.Id, Probe.Id})
            If Probe IsNot Nothing AndAlso Probe.IntegradorId > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, Probe.IntegradorId})
            If Probe IsNot Nothing AndAlso Probe.SubconjuntoId > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, Probe.SubconjuntoId})
            Dim Found As New List(Of CLS_SubConjuntosIntegradorInfo)
            For Each Row As DataRow In Book().Rows(Filter.ToArray()).Rows
                Found.Add(GetEntityObject(Row))
            Next
            Return Found
        End Function

        ''' <summary>The subsets (id and name) that one integrator configuration shows.</summary>
        Public Shared Function getSimpleTableByIdConfig(ByVal IdIntegradorConfig As Integer) As DataTable
            Dim Access As CLS_BookTableAccess = Book()
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1}, {2} FROM {3} WHERE {4} = @config", CLS_SubConjuntosIntegradorInfo.FieldName.Id,
                                                            CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, NameColumn, Access.HeaderTableName, CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId),
                                              New Hashtable From {{"@config", IdIntegradorConfig}}, Access.ConnectionString, 30)
        End Function
    End Class
End Namespace
