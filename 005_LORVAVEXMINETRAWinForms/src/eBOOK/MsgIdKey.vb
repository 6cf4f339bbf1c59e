' MsgIdKey and TranslateMessageByKey: the message keys that xEBC760010 shows and their texts, each
' text taken from its key's name.
' MessageHeader is the caption of the eBook classes' error messages (CLS_PERFORMFILTERS, CLS_GRIDTEXTO).
Namespace eBook
Public Enum MsgIdKey
    Application_Information
    Application_LazyOperation_Information
    Application_Success
    CS_Event_Failure
    DefaultException_Error
    eBOOK_TaskList_Add_Failure
    eBOOK_TaskList_List_Failure
    eBOOK_TaskList_Remove_Failure
    eBOOK_TaskList_Remove_Information
    eBOOK_TaskList_Updated_Failure
    eBook_ExportingExcel_Information
    eBook_TaskListRowDeleted_Success
End Enum

Public Module MessageByKey
    Public Const MessageHeader As String = "eBook"

    ''' <summary>The text of a message key; the failure texts take the error as {0}.</summary>
    Public Function TranslateMessageByKey(ByVal Key As MsgIdKey) As String
        Select Case Key
            Case MsgIdKey.Application_Information : Return "Información"
            Case MsgIdKey.Application_LazyOperation_Information : Return "Procesando, espere por favor..."
            Case MsgIdKey.Application_Success : Return "Operación exitosa"
            Case MsgIdKey.CS_Event_Failure : Return "Error al cargar la pantalla: {0}"
            Case MsgIdKey.eBOOK_TaskList_Add_Failure : Return "Error al agregar la lista: {0}"
            Case MsgIdKey.eBOOK_TaskList_List_Failure : Return "Error al modificar la lista: {0}"
            Case MsgIdKey.eBOOK_TaskList_Remove_Failure : Return "Error al eliminar la lista: {0}"
            Case MsgIdKey.eBOOK_TaskList_Remove_Information : Return "¿Desea eliminar la lista '{0}'?"
            Case MsgIdKey.eBOOK_TaskList_Updated_Failure : Return "Error al listar los contratos de la lista: {0}"
            Case MsgIdKey.eBook_ExportingExcel_Information : Return "Exportando a Excel..."
            Case MsgIdKey.eBook_TaskListRowDeleted_Success : Return "La lista fue eliminada."
            Case Else : Return "Error: {0}"
        End Select
    End Function
End Module
End Namespace
