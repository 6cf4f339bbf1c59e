' Describes a batch of signatures by its key, description, folio, cycle and step. Detail carries
' the batch's per-document CLS_FirmasPorLoteDETInfo entries.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_FirmaPorLoteInfo

        Public Class FieldName
            Public Const Id = "NUM_DOC"
            Public Const ClaveLote = "ClaveLote"
            Public Const DescripcionLote = "DescripcionLote"
            Public Const FechaFirmado = "FechaFirmado"
            Public Const FolioLote = "FolioLote"
            Public Const CicloFirmaId = "CicloFirmaId"
            Public Const Paso = "Paso"
        End Class

        Public Property Id As Integer
        Public Property ClaveLote As String
        Public Property DescripcionLote As String
        Public Property FechaFirmado As DateTime
        Public Property FolioLote As Integer
        Public Property CicloFirmaId As Integer
        Public Property Paso As Integer

        ''' <summary>
        ''' Nothing initialises the list here, so Detail stays Nothing until a caller assigns one.
        ''' </summary>
        Public Property Detalle As List(Of CLS_FirmasPorLoteDETInfo)

    End Class

End Namespace
