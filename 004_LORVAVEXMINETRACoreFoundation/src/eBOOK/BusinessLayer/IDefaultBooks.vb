Namespace eBook.BusinessLayer
    ''' <summary>
    ''' An add-on module that supplies the structures of its default books (CLS_AssemblyStructure).
    ''' </summary>
    Public Interface IDefaultBooks
        Function GetDefaultBookStruct() As List(Of CLS_BookStructure)
    End Interface
End Namespace
