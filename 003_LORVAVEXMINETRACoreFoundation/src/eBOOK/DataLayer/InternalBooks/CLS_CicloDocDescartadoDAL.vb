
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iCicloDocDescartado (documents discarded from a signature cycle), written
    ''' from CLS_CicloDocDescartadoBAL's calls; columns are CLS_CicloDocDescartadoInfo.FieldName.
    ''' </summary>
    Public Class CLS_CicloDocDescartadoDAL
        Public Const BookName As String = "iCicloDocDescartado"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_CicloDocDescartadoInfo.FieldName.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CicloDocDescartadoInfo
            If Row Is Nothing Then Return Nothing
            Return New CLS_CicloDocDescartadoInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDescartadoInfo.FieldName.Id)),
                .IdDocumento = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDescartadoInfo.FieldName.IdDocumento)),
                .BookId = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDescartadoInfo.FieldName.BookId))}
        End Function

        ''' <summary>All rows of the book.</summary>
        Public Function GetEntityObject() As DataTable
            Return _Book.Rows()
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDocDescartadoInfo
            Return GetEntityObject(_Book.FirstRow(CLS_CicloDocDescartadoInfo.FieldName.Id, Id))
        End Function

        Private Shared Function Fields(ByVal Info As CLS_CicloDocDescartadoInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_CicloDocDescartadoInfo.FieldName.IdDocumento, Info.IdDocumento, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDescartadoInfo.FieldName.BookId, Info.BookId, FieldType.Numero)}
        End Function

        Public Function Insert(ByVal Info As CLS_CicloDocDescartadoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_CicloDocDescartadoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
