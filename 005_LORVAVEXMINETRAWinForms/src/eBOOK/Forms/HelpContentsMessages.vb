' Messages of the help contents screen (xEBC140012): the caption of its message boxes (the one
' its other questions use), the failure to show a topic's rows ({0} what, {1} the error) and
' a deleted topic.
Namespace eBook.Forms
    Friend Module HelpContentsMessages
        Friend Const c_MBOX_CAPTION As String = "Siprys"
        Friend Const c_TAG_ENTIDAD As String = "ayudas"
        Friend Const c_ERROR_MOSTRAR_AYUDAS As String = "No fue posible mostrar las {0}: {1}"
        Friend Const c_MSG_DELE_SUCCESS As String = "La ayuda se eliminó correctamente."
    End Module
End Namespace
