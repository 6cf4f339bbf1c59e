' Used by the capture screen xEBC110014: the captions of its message boxes and the
' indexes of the user permissions (CLS_ELEMENTO.Permisos) that limit which documents its search lists: index 0 lets
' the user see every document, index 8 limits the list, as the screen's own document search reads them.
Namespace eBook
Public Module ModCaptura
    Public Const CPT_LOGIN_GLOBAL As String = "Minetra"
    Public Const CPT_LOGIN_EBOOK As String = "Minetra eBook"

    Public Enum eChgUserModel
        eAllCentros = 0
        eWithFilterByCentroGestor = 8
    End Enum
End Module
End Namespace
