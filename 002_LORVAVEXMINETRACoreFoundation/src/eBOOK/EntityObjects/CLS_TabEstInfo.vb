' Represents one row of a general lookup table as an entity object, with nested constants naming
' the stored column behind each property and a status enum that new instances set to active.
Namespace eBook.EntityObjects
    Public Class CLS_TabEstInfo
        Inherits EntityBase
        ''' <summary>
        ''' Each constant pairs with the same-named property below and holds its stored column name,
        ''' which differs from the property name for most of them (Id is Tab_id, Code is Clave), so
        ''' use these rather than property names when reading or writing columns.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "Tab_id"
            Public Const Code As String = "Clave"
            Public Const Description As String = "Descrip"
            Public Const TableName As String = "TabNom"
            Public Const Field1 As String = "Campo1"
            Public Const Field2 As String = "Campo2"
            Public Const Field3 As String = "Campo3"
            Public Const Field4 As String = "Campo4"
            Public Const Field5 As String = "Campo5"
            Public Const Field6 As String = "Campo6"
            Public Const Header1 As String = "Header1"
            Public Const Header2 As String = "Header2"
            Public Const Header3 As String = "Header3"
            Public Const Header4 As String = "Header4"
            Public Const Header5 As String = "Header5"
            Public Const Header6 As String = "Header6"
            Public Const MultipleBookId As String = "BLQMulti"
            Public Const FilterId As String = "FilterId"
            Public Const Status As String = "Estatus"
        End Class

        ''' <summary>
        ''' By the language's default numbering Inactive is 0 and Active is 1, so reordering members
        ''' changes any stored integer meaning.
        ''' </summary>
        Public Enum eStatus
            Inactive
            Active
        End Enum

        Sub New()
            ' Without this, Status would take the enum default 0, which is Inactive.
            Status = eStatus.Active
        End Sub

        Public Property Id As Integer
        Public Property Code As String
        Public Property Description As String
        Public Property TableName As String
        Public Property Field1 As String
        Public Property Field2 As String
        Public Property Field3 As String
        Public Property Field4 As String
        Public Property Field5 As String
        Public Property Field6 As String
        Public Property Header1 As String
        Public Property Header2 As String
        Public Property Header3 As String
        Public Property Header4 As String
        Public Property Header5 As String
        Public Property Header6 As String
        ''' <summary>
        ''' These integers read as 0 when unset, never Nothing, unlike the string properties.
        ''' </summary>
        Public Property MultipleBookId As Integer
        Public Property FilterId As Integer
        Public Property Status As eStatus
    End Class
End Namespace
