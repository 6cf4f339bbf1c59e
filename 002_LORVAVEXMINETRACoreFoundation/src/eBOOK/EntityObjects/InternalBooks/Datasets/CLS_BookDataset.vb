' The stages of loading and editing a book document (005 CTRL_BookCapture's ButtonStatus names the stage the
' capture is in); their order is inferred.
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
