' Holds one detail row of a returned document, pairing each FieldNames column-name constant with a
' typed property; CLS_CicloDocDevueltoInfo keeps a list of these in Detalle.
Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Define las propiedades de la tabla de Documentos Devueltos
    ''' </summary>
    Public Class CLS_CicloDocDevueltoDETInfo

        ' Field Name
        ' ------------------------------------
        Public Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const IdDocto As String = "IdDocto"
            Public Const BookNumId As String = "BookNumId"
            Public Const Cancelado As String = "Cancelado"
            Public Const FolioSerieDevuelto As String = "FolioSerieDevuelto"
        End Class

        Public Property Id As Integer
        ''' <summary>
        ''' These three values are Double while Id is Integer, so code that fills them must convert
        ''' column data to each type.
        ''' </summary>
        Public Property IdDocto As Double
        Public Property BookNumId As Double
        Public Property Cancelado As Integer
        Public Property FolioSerieDevuelto As Double

    End Class
End Namespace
