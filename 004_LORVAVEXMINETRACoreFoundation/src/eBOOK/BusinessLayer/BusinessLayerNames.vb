' Members the eBook business layer reads.
Namespace eBOOK.BusinessLayer

    Partial Public Class CLS_Book
        ''' <summary>Identification code of the books a user creates (the modules pass their assembly name).</summary>
        Private Const STR_UserCreator As String = "USER"
        ''' <summary>Name of the suppliers book.</summary>
        Public Const BookName_Supplier As String = DefaultBooks.CLS_SupplierBAL.BookName
    End Class

    Partial Public Class CLS_WorkSpace
        ''' <summary>Rebuilds the workspace's tables from its SQL statement.</summary>
        Public Sub refresh()
            ReBuildTable(Me.SqlStatement)
        End Sub
    End Class

    ''' <summary>Messages of the book structure checks.</summary>
    Public NotInheritable Class MessageLanguages
        Public Const MsgError_ModuleCodeVoid As String = "El código del módulo no puede estar vacío."
        Public Const MsgError_ModuleBookNameVoid As String = "El libro debe tener un nombre."
        Public Const MsgError_UpdateTable4ID As String = "Error al actualizar la tabla del libro: {0}"
        Public Const MsgError_PreFillTable As String = "Error al preparar la tabla del libro: {0}"
        Public Const Msg_CreateBookSystem As String = "Creando el libro {0}"
        Public Const MsgError_SaveBitacora0 As String = "No hay datos de bitácora que guardar."
        Public Const MsgError_SaveBitacora1 As String = "Error al guardar la bitácora: {0}"
    End Class

    ''' <summary>Field names of the template-filter book.</summary>
    Public NotInheritable Class EbookConstantsConfig
        Public Const FIELD_FILTER_FIELDNO As String = "Field_No"
    End Class
End Namespace
