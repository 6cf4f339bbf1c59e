' Pairs an assembly field with a book field, plus its section type and documentation; the strings
' start empty rather than null.
Namespace eBook.BusinessLayer
Public Class CLS_AppExtAssemblyBookField

    Public Property AssemblyField() As String = String.Empty

    Public Property BookField() As String = String.Empty

    Public Property SectionType() As eBOOK.DataLayer.ModEnums.eSectionType

    Public Property FieldDocumentation() As String = String.Empty

End Class
End Namespace
