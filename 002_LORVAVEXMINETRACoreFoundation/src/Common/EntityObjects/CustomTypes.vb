Namespace Common
    ''' <summary>
    ''' Custom types shared by the filter controls of 005 (BuildFilterXtraUserControl); its callers
    ''' compare a book field's type, as text, with these names.
    ''' </summary>
    Public NotInheritable Class CustomTypes
        ''' <summary>Book field types, by the names the book's fields carry (FieldBookType).</summary>
        Public NotInheritable Class eFieldType
            Public Const FECHA As String = "FECHA"
            Public Const NUMERICO As String = "NUMERICO"
        End Class
    End Class
End Namespace
