
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iHistorialDeFirmas (history of document signatures), called by
    ''' CLS_HistorialDeFirmasBAL; columns are CLS_HistorialDeFirmasInfo.FieldName.
    ''' </summary>
    Public Class CLS_HistorialDeFirmasDAL
        Public Const BookName As String = "iHistorialDeFirmas"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_HistorialDeFirmasInfo.FieldName.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_HistorialDeFirmasInfo
            If Row Is Nothing Then Return Nothing
            Dim N = Function(c As String) CInt(CLS_BookTableAccess.Number(Row, c))
            Return New CLS_HistorialDeFirmasInfo With {
                .Id = N(CLS_HistorialDeFirmasInfo.FieldName.Id),
                .FechaVisto = CLS_BookTableAccess.DateOf(Row, CLS_HistorialDeFirmasInfo.FieldName.FechaVisto),
                .Iniciales = CLS_BookTableAccess.Text(Row, CLS_HistorialDeFirmasInfo.FieldName.Iniciales),
                .GrupoFirmante = N(CLS_HistorialDeFirmasInfo.FieldName.GrupoFirmante),
                .DocId = N(CLS_HistorialDeFirmasInfo.FieldName.docId),
                .Ciclo = N(CLS_HistorialDeFirmasInfo.FieldName.Ciclo),
                .FirmaEncriptada = CLS_BookTableAccess.Text(Row, CLS_HistorialDeFirmasInfo.FieldName.FirmaEncriptada),
                .Cancelada = N(CLS_HistorialDeFirmasInfo.FieldName.Cancelada),
                .FechaCancelacion = CLS_BookTableAccess.DateOf(Row, CLS_HistorialDeFirmasInfo.FieldName.FechaCancelacion),
                .GrupoOrden = N(CLS_HistorialDeFirmasInfo.FieldName.GrupoOrden),
                .DocumentoBookId = N(CLS_HistorialDeFirmasInfo.FieldName.DocumentoBookId),
                .OrdenPaso = N(CLS_HistorialDeFirmasInfo.FieldName.OrdenPaso),
                .Devuelto = N(CLS_HistorialDeFirmasInfo.FieldName.Devuelto) <> 0}
        End Function

        ''' <summary>All rows of the book.</summary>
        Public Function GetEntityObject() As DataTable
            Return _Book.Rows()
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_HistorialDeFirmasInfo
            Return GetEntityObject(_Book.FirstRow(CLS_HistorialDeFirmasInfo.FieldName.Id, Id))
        End Function

        ''' <summary>The record whose key is the given code (the key as text).</summary>
        Public Function GetEntityObject(ByVal Code As String) As CLS_HistorialDeFirmasInfo
            If Not IsNumeric(Code) Then Return Nothing
            Return GetEntityObject(CInt(Code))
        End Function

        Public Function GetEntityObjectByGrupo(ByVal GrupoId As Integer) As DataTable
            Return _Book.Rows(CLS_HistorialDeFirmasInfo.FieldName.GrupoFirmante, GrupoId)
        End Function

        Public Function getEntityObjectByCicloDocumentoDataTable(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal Iniciales As String, ByVal IdGrupo As Integer) As DataTable
            Return _Book.Rows(CLS_HistorialDeFirmasInfo.FieldName.Ciclo, CicloId, CLS_HistorialDeFirmasInfo.FieldName.docId, DocId,
                              CLS_HistorialDeFirmasInfo.FieldName.Iniciales, If(Iniciales, String.Empty), CLS_HistorialDeFirmasInfo.FieldName.GrupoFirmante, IdGrupo)
        End Function

        Public Function getEntityObjectsbyCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
            Return _Book.Rows(CLS_HistorialDeFirmasInfo.FieldName.Ciclo, CicloId, CLS_HistorialDeFirmasInfo.FieldName.GrupoFirmante, GrupoId)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_HistorialDeFirmasInfo) As List(Of CLS_FieldValues)
            With Info
                Dim f As New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.Iniciales, .Iniciales, FieldType.Texto),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.GrupoFirmante, .GrupoFirmante, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.docId, .DocId, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.Ciclo, .Ciclo, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.FirmaEncriptada, .FirmaEncriptada, FieldType.Texto),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.Cancelada, .Cancelada, FieldType.SiNo),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.GrupoOrden, .GrupoOrden, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.DocumentoBookId, .DocumentoBookId, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.OrdenPaso, .OrdenPaso, FieldType.Numero),
                    New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.Devuelto, .Devuelto, FieldType.SiNo)}
                ' Unset dates (Date.MinValue) are not sent.
                If .FechaVisto <> Date.MinValue Then f.Add(New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.FechaVisto, .FechaVisto, FieldType.Fecha))
                If .FechaCancelacion <> Date.MinValue Then f.Add(New CLS_FieldValues(CLS_HistorialDeFirmasInfo.FieldName.FechaCancelacion, .FechaCancelacion, FieldType.Fecha))
                Return f
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_HistorialDeFirmasInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_HistorialDeFirmasInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
