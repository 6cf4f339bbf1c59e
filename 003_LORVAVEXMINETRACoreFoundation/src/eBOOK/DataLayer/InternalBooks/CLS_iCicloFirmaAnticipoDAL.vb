
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iCicloFirmaAnticipo (signature cycle advances): its header rows and
    ''' their detail rows (CLS_iCicloFirmaAnticipoDETInfo). Called by CLS_iCicloFirmaAnticipoBAL;
    ''' columns are the FieldNames of the two Info classes.
    ''' </summary>
    Public Class CLS_iCicloFirmaAnticipoDAL
        Public Const BookName As String = "iCicloFirmaAnticipo"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_iCicloFirmaAnticipoInfo.FieldNames.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaAnticipoInfo
            Dim Row As DataRow = _Book.FirstRow(CLS_iCicloFirmaAnticipoInfo.FieldNames.Id, Id)
            If Row Is Nothing Then Return Nothing
            Dim Info As New CLS_iCicloFirmaAnticipoInfo With {.Detalle = New List(Of CLS_iCicloFirmaAnticipoDETInfo)}
            With Info
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.Id))
                .Iniciales = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.Iniciales)
                .MotivoAnticipo = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.MotivoAnticipo)
                .FechaAnticipo = CLS_BookTableAccess.DateOf(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.FechaAnticipo)
                .CicloId = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.CicloId)
                .GrupoFirmanteId = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.GrupoFirmanteId)
                .OrdenPasoOrigen = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoOrigen)
                .OrdenPasoDestino = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoDestino)
                .ClaveSerie = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.ClaveSerie)
                .FolioSerie = CLS_BookTableAccess.Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.FolioSerie)
                .DescripcionAnticipo = CLS_BookTableAccess.Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.DescripcionAnticipo)
            End With
            For Each d As DataRow In _Book.DetailRows(Row).Rows
                Info.Detalle.Add(New CLS_iCicloFirmaAnticipoDETInfo With {
                    .Id = CInt(CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Id)),
                    .Cancelado = CInt(CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Cancelado)),
                    .IdDocto = CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.IdDocto),
                    .BookNumId = CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.BookNumId),
                    .FolioSerieAnticipo = CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.FolioSerieAnticipo),
                    .Procesado = CInt(CLS_BookTableAccess.Number(d, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Procesado))})
            Next
            Return Info
        End Function

        Private Shared Function Fields(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As List(Of CLS_FieldValues)
            With Info
                Dim f As New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.Iniciales, .Iniciales, FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.MotivoAnticipo, .MotivoAnticipo, FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.CicloId, .CicloId, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.GrupoFirmanteId, .GrupoFirmanteId, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoOrigen, .OrdenPasoOrigen, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoDestino, .OrdenPasoDestino, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.ClaveSerie, .ClaveSerie, FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.FolioSerie, .FolioSerie, FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.DescripcionAnticipo, .DescripcionAnticipo, FieldType.Texto)}
                ' An unset date (Date.MinValue) is not sent.
                If .FechaAnticipo <> Date.MinValue Then f.Add(New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.FechaAnticipo, .FechaAnticipo, FieldType.Fecha))
                Return f
            End With
        End Function

        Private Shared Function Details(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As List(Of List(Of CLS_FieldValues))
            If Info.Detalle Is Nothing Then Return Nothing
            Return Info.Detalle.Select(Function(d) New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Cancelado, d.Cancelado, FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.IdDocto, d.IdDocto, FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.BookNumId, d.BookNumId, FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.FolioSerieAnticipo, d.FolioSerieAnticipo, FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Procesado, d.Procesado, FieldType.Numero)}).ToList()
        End Function

        Public Function Insert(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info), Details(Info))
        End Function

        Public Function Update(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id, Details(Info))
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
