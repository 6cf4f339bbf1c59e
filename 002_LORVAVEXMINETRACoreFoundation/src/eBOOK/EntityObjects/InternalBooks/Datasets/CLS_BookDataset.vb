' Written for the build from its caller (005 CTRL_BookCapture, whose ButtonStatus names the stage the capture is in):
' the stages of loading and editing a book document. Member names are the caller's; their order is inferred.
Namespace eBook.EntityObjects.InternalBooks.Datasets
    Public Class CLS_BookDataset
        Public Enum ActionCodes
            CLEAR_FORM
            LOAD_HEADER_FIELDS
            LOAD_DETAIL_FIELDS
            SORT_FIELDS
            PREPARE_FORM
            LOAD_DOCUMENT
        End Enum
    End Class
End Namespace
