' The texts and the key column that the trigger list (TriggersMinetra) reads and no file holds: its message
' title, the delete question (the trigger's Id as {0}) and answer, and the list's Id column, which is the
' triggers book's Id column.
Namespace eBook.Forms

    Friend Module TriggersMinetraConstants
        Friend Const TITLE_TEXT As String = "Disparadores"
        Friend Const MENSAJE_ELIMINAR As String = "¿Desea eliminar el disparador {0}?"
        Friend Const MENSAJE_ELIMINAR_OK As String = "El disparador se eliminó."
        Friend Const COLUMN_ID_NAME As String = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TriggersSQL_Info.FieldNames.Id
    End Module

End Namespace
