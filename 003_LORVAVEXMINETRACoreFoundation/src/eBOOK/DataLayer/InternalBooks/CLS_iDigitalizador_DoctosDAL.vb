
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iDigitalizador_Doctos (files attached to a document during its
    ''' signature cycle), called by CLS_iDigitalizador_DoctosBAL; columns are
    ''' CLS_iDigitalizador_DoctosInfo.FieldNames. Whether a signer group may delete files is the
    ''' DigiFileDelete column of its iGruposFirmantes row.
    ''' </summary>
    Public Class CLS_iDigitalizador_DoctosDAL
        Public Const BookName As String = "iDigitalizador_Doctos"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_iDigitalizador_DoctosInfo.FieldNames.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_iDigitalizador_DoctosInfo
            If Row Is Nothing Then Return Nothing
            Return New CLS_iDigitalizador_DoctosInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.Id)),
                .CicloId = CInt(CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.CicloId)),
                .GrupoFirmanteId = CInt(CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.GrupoFirmanteId)),
                .Descripcion = CLS_BookTableAccess.Text(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.Descripcion),
                .ArchivoDir = CLS_BookTableAccess.Text(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.ArchivoDir),
                .FileSize = CLS_BookTableAccess.Text(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.FileSize),
                .DocId = CInt(CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.DocId)),
                .BookId = CInt(CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.BookId)),
                .FileType = CLS_BookTableAccess.Text(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.FileType),
                .FileName = CLS_BookTableAccess.Text(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.FileName),
                .FileDeleted = CLS_BookTableAccess.Number(Row, CLS_iDigitalizador_DoctosInfo.FieldNames.FileDeleted) <> 0}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iDigitalizador_DoctosInfo
            Return GetEntityObject(_Book.FirstRow(CLS_iDigitalizador_DoctosInfo.FieldNames.Id, Id))
        End Function

        ''' <summary>The files of a document in one signature cycle and signer group.</summary>
        Public Function GetDigitalDocumentsByDocId(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As DataTable
            Return _Book.Rows(CLS_iDigitalizador_DoctosInfo.FieldNames.CicloId, CicloId,
                              CLS_iDigitalizador_DoctosInfo.FieldNames.DocId, DocId,
                              CLS_iDigitalizador_DoctosInfo.FieldNames.GrupoFirmanteId, GrupoFirmanteId)
        End Function

        ''' <summary>The files of a document of one book and signer group.</summary>
        Public Function GetDigitalDocuments69ByDocId(ByVal BookId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As DataTable
            Return _Book.Rows(CLS_iDigitalizador_DoctosInfo.FieldNames.BookId, BookId,
                              CLS_iDigitalizador_DoctosInfo.FieldNames.DocId, DocId,
                              CLS_iDigitalizador_DoctosInfo.FieldNames.GrupoFirmanteId, GrupoFirmanteId)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_iDigitalizador_DoctosInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.CicloId, Info.CicloId, FieldType.Numero),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.GrupoFirmanteId, Info.GrupoFirmanteId, FieldType.Numero),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.Descripcion, Info.Descripcion, FieldType.Texto),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.ArchivoDir, Info.ArchivoDir, FieldType.Texto),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.FileSize, Info.FileSize, FieldType.Texto),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.DocId, Info.DocId, FieldType.Numero),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.BookId, Info.BookId, FieldType.Numero),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.FileType, Info.FileType, FieldType.Texto),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.FileName, Info.FileName, FieldType.Texto),
                New CLS_FieldValues(CLS_iDigitalizador_DoctosInfo.FieldNames.FileDeleted, Info.FileDeleted, FieldType.SiNo)}
        End Function

        Public Function Insert(ByVal Info As CLS_iDigitalizador_DoctosInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_iDigitalizador_DoctosInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        ''' <summary>Deletes the file row only when it belongs to that cycle and signer group.</summary>
        Public Function Delete(ByVal Id As Integer, ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Integer
            Dim cmd As New SqlClient.SqlCommand(String.Format("DELETE FROM {0} WHERE [{1}] = @id AND [{2}] = @ciclo AND [{3}] = @grupo", _Book.HeaderTableName,
                                                              CLS_iDigitalizador_DoctosInfo.FieldNames.Id, CLS_iDigitalizador_DoctosInfo.FieldNames.CicloId, CLS_iDigitalizador_DoctosInfo.FieldNames.GrupoFirmanteId))
            cmd.Parameters.AddWithValue("@id", Id)
            cmd.Parameters.AddWithValue("@ciclo", CicloId)
            cmd.Parameters.AddWithValue("@grupo", GrupoFirmanteId)
            Return SqlHelper.ExecuteNonQuery(cmd, ConnectionString)
        End Function

        Public Function DeleteByNumDoc(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function

        ''' <summary>Marks the file row as deleted and keeps it.</summary>
        Public Function DeletedIndicatorByNumDoc(ByVal Id As Integer) As Integer
            Return _Book.SetColumn(CLS_iDigitalizador_DoctosInfo.FieldNames.FileDeleted, True, Id)
        End Function

        ''' <summary>The stored bytes of the file row, or Nothing when it holds none.</summary>
        Public Function GetDocumentFileFromDb(ByVal Folio As Integer) As Byte()
            Return TryCast(CLS_BookTableAccess.Value(_Book.FirstRow(CLS_iDigitalizador_DoctosInfo.FieldNames.Id, Folio), CLS_iDigitalizador_DoctosInfo.FieldNames.FileData), Byte())
        End Function

        ''' <summary>True when the signer group of that cycle may delete attached files.</summary>
        Public Function GetDeleteRule(ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Boolean
            Dim Groups As New CLS_BookTableAccess(CLS_GruposFirmantesDAL.BookName, CLS_GruposFirmantesInfo.FieldName.Id) With {.ConnectionString = ConnectionString}
            Dim Row As DataRow = Groups.FirstRow(CLS_GruposFirmantesInfo.FieldName.Id, GrupoFirmanteId, CLS_GruposFirmantesInfo.FieldName.CicloId, CicloId)
            Return CLS_BookTableAccess.Number(Row, CLS_GruposFirmantesInfo.FieldName.DeleteDigiFile) <> 0
        End Function
    End Class
End Namespace
