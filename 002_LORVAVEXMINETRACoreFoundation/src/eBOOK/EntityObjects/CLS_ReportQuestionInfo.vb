' Holds one filter prompt of a report as plain properties, with FieldsNames giving a stored column
' name for each value. Only FiltroPadre has an initializer, so every other string property is
' Nothing until set.
Namespace eBook.EntityObjects

    Public Class CLS_ReportQuestionInfo
        Public Property Id As Integer
        Public Property FilterName As String
        Public Property FilterPrompt As String
        Public Property FieldType As String
        Public Property FieldTable As String
        Public Property FieldName As String
        Public Property CompareOperator As String
        Public Property DefaultValue As String
        ''' <summary>
        ''' ReportId and HelpId are plain integers and read 0 when never set. EnvironmentVariable is
        ''' also an Integer, not a text name.
        ''' </summary>
        Public Property ReportId As Integer
        Public Property HelpId As Integer
        Public Property EnvironmentVariable As Integer
        Public Property SoloLectura As Boolean
        Public Property Obligatorio As Boolean
        Public Property FiltroPadre As String = String.Empty
        Public Property AyudaMultiple As Boolean

        ''' <summary>
        ''' Constant names differ from property names in places. FilterNAme keeps its own casing,
        ''' [Operator] is bracketed because Operator is a Visual Basic keyword, EnviromentVariable
        ''' is spelled differently, and Description has no property of that name.
        ''' </summary>
        Public Class FieldsNames
            Public Const Id As String = "ID"
            Public Const FilterNAme As String = "VARIABLE"
            Public Const Description As String = "DESCRIPCION"
            Public Const FieldType As String = "TIPO_DATO"
            Public Const FieldTable As String = "TABLADATO"
            Public Const FieldName As String = "CAMPO"
            Public Const [Operator] As String = "COMPARATIVO"
            Public Const DefaultValue As String = "DEFVALUE"
            Public Const ReportId As String = "ID_CONF"
            Public Const HelpId As String = "HELPID"
            Public Const EnviromentVariable As String = "ENVIRONMENTVARIABLE"
            Public Const Obligatorio As String = "Obligatorio"
            Public Const SoloLectura As String = "SoloLectura"
            Public Const FiltroPadre As String = "FiltroPadre"
            Public Const AyudaMultiple As String = "AyudaMultiple"
        End Class
    End Class
End Namespace
