' CommonConstants: names that xEBC140015 builds its book grid and book list with (in no part).
' The field-type codes are the ones the capture (CTRL_BookCapture) creates its controls by: CFG text,
' CVE key, NUM number, DAT date. The list of books is a table of an Id and a Name.
Public NotInheritable Class CommonConstants
    Public Const FieldTypeTextName As String = "CFG"
    Public Const FieldTypeCodeName As String = "CVE"
    Public Const FieldTypeNumericName As String = "NUM"
    Public Const FieldTypeDateName As String = "DAT"
    Public Const DateFormat As String = "dd/MM/yyyy"
    Public Const DateTimeFormat As String = "dd/MM/yyyy HH:mm:ss"
    Public Const PrimaryKeyFieldName As String = "Id"
    Public Const TemplateFieldComboName As String = "Name"
End Class
