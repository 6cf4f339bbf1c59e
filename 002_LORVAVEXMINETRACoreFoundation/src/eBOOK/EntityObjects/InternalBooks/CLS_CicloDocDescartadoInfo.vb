Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Define las propiedades de la estructura del DESCARTADO.
    ''' </summary>
    Public Class CLS_CicloDocDescartadoInfo

        ' Field Name
        ' ------------------------------------
        Public Class FieldName
            ''' <summary>
            ''' The key comes from NUM_DOC; IdDocumento is a separate column for the discarded
            ''' document.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const IdDocumento As String = "IdDocumento"
            Public Const BookId As String = "BookId"
        End Class

        Public Property Id() As Integer
        Public Property IdDocumento() As Integer
        Public Property BookId() As Integer

    End Class ' CLS_CicloDocDescartadoInfo
End Namespace
