
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iIntegradorSubConjuntos (the subsets linked to an integrator), written
    ''' from CLS_SubConjuntosIntegradorBAL's calls. Columns are CLS_SubConjuntosIntegradorInfo.FieldName
    ''' and the book's read-only "Subconjunto" text field (its template), which holds the subset's name.
    ''' </summary>
    Public Class CLS_SubConjuntosIntegradorDAL
        Public Const BookName As String = "iIntegradorSubConjuntos"
        Private Const SubconjuntoField As String = "Subconjunto"

        Private Shared Function Book() As CLS_BookTableAccess
            Return New CLS_BookTableAccess(BookName, CLS_SubConjuntosIntegradorInfo.FieldName.Id)
        End Function

        Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_SubConjuntosIntegradorInfo
            If Row Is Nothing Then Return Nothing
            Return New CLS_SubConjuntosIntegradorInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.Id)),
                .IntegradorId = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId)),
                .SubconjuntoId = CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId)),
                .SubconjuntoName = CLS_BookTableAccess.Text(Row, SubconjuntoField)}
        End Function

        Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_SubConjuntosIntegradorInfo
            Return GetEntityObject(Book.FirstRow(CLS_SubConjuntosIntegradorInfo.FieldName.Id, Id))
        End Function

        ''' <summary>The Id of the link between the integrator and the subset, 0 when there is none.</summary>
        Public Shared Function GetIdRelacion_IntegradorIdSubConjuntoId(ByVal idIntegrador As Integer, ByVal idSubconjunto As Integer) As Integer
            Dim Row As DataRow = Book.FirstRow(CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, idIntegrador, CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, idSubconjunto)
            Return CInt(CLS_BookTableAccess.Number(Row, CLS_SubConjuntosIntegradorInfo.FieldName.Id))
        End Function

        Private Shared Function Fields(ByVal Info As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, Info.IntegradorId, FieldType.Numero),
                New CLS_FieldValues(CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, Info.SubconjuntoId, FieldType.Numero),
                New CLS_FieldValues(SubconjuntoField, If(Info.SubconjuntoName, String.Empty), FieldType.Texto)}
        End Function

        Public Shared Function Insert(ByVal Info As CLS_SubConjuntosIntegradorInfo) As Integer
            Return Book.Insert(Fields(Info))
        End Function

        Public Shared Function Update(ByVal Info As CLS_SubConjuntosIntegradorInfo) As Integer
            Return Book.Update(Fields(Info), Info.Id)
        End Function

        ''' <summary>The links whose integrator and subset match the given ones (a zero value matches any).</summary>
        Public Shared Function FindBy(ByVal Info As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_SubConjuntosIntegradorInfo)
            Dim Filter As New List(Of Object)
            If Info IsNot Nothing Then
                If Info.Id > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.Id, Info.Id})
                If Info.IntegradorId > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, Info.IntegradorId})
                If Info.SubconjuntoId > 0 Then Filter.AddRange({CLS_SubConjuntosIntegradorInfo.FieldName.SubconjuntoId, Info.SubconjuntoId})
            End If
            Dim Result As New List(Of CLS_SubConjuntosIntegradorInfo)
            For Each Row As DataRow In Book.Rows(Filter.ToArray).Rows
                Result.Add(GetEntityObject(Row))
            Next
            Return Result
        End Function

        ''' <summary>The rows of the subsets linked to one integrator configuration.</summary>
        Public Shared Function getSimpleTableByIdConfig(ByVal IdIntegradorConfig As Integer) As DataTable
            Return Book.Rows(CLS_SubConjuntosIntegradorInfo.FieldName.IntegradorId, IdIntegradorConfig)
        End Function
    End Class
End Namespace
