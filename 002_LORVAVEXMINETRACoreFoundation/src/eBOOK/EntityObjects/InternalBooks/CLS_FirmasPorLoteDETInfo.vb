' One line of a signature batch, tying a document id and a batch id to a returned flag. Its key
' maps to the NUM_DOC column.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_FirmasPorLoteDETInfo

        Public Class FieldName
            Public Const Id = "NUM_DOC"
            Public Const IdDocumento = "IdDocumento"
            Public Const IdLote = "IdLote"
            Public Const Devuelto = "Devuelto"
        End Class

        Public Property Id As Integer
        Public Property IdDocumento As Integer
        Public Property IdLote As Integer
        Public Property Devuelto As Boolean

    End Class

End Namespace
