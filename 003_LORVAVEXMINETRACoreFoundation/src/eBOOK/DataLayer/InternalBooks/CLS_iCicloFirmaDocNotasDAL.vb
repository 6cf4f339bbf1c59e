
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iCicloFirmaDocNotas (notes on a document in a signature cycle), written
    ''' from CLS_iCicloFirmaDocNotasBAL's calls; columns are CLS_iCicloFirmaDocNotasInfo.FieldNames.
    ''' </summary>
    Public Class CLS_iCicloFirmaDocNotasDAL
        Public Const BookName As String = "iCicloFirmaDocNotas"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_iCicloFirmaDocNotasInfo.FieldNames.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaDocNotasInfo
            Dim Row As DataRow = _Book.FirstRow(CLS_iCicloFirmaDocNotasInfo.FieldNames.Id, Id)
            If Row Is Nothing Then Return Nothing
            Return New CLS_iCicloFirmaDocNotasInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Id)),
                .IdCiclo = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.IdCiclo),
                .BookIdDoc = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.BookIdDoc),
                .IdDocumento = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.IdDocumento),
                .ClaveUsuario = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.ClaveUsuario),
                .Nota = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Nota),
                .Cancelado = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Cancelado) <> 0}
        End Function

        ''' <summary>The notes of one document in one cycle.</summary>
        Public Function GetNotasByIdDoc(ByVal IdCiclo As Integer, ByVal IdDocumento As Integer) As DataTable
            Return _Book.Rows(CLS_iCicloFirmaDocNotasInfo.FieldNames.IdCiclo, IdCiclo, CLS_iCicloFirmaDocNotasInfo.FieldNames.IdDocumento, IdDocumento)
        End Function

        ''' <summary>Marks the note as cancelled.</summary>
        Public Function CancelarNota(ByVal Id As Integer) As Integer
            Return _Book.SetColumn(CLS_iCicloFirmaDocNotasInfo.FieldNames.Cancelado, True, Id)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.IdCiclo, .IdCiclo, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.BookIdDoc, .BookIdDoc, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.IdDocumento, .IdDocumento, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.ClaveUsuario, .ClaveUsuario, FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.Nota, .Nota, FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.Cancelado, .Cancelado, FieldType.SiNo)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
