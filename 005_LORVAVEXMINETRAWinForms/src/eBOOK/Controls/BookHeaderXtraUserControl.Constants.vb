' The constants BookHeaderXtraUserControl uses. The field-type codes are the
' ones CTRL_BookCapture picks its field controls by (CVE, CFG, NUM, DAT, PRILAZA, FIL); the command-line keywords are
' what a book's mandatory program's parameter text (CH_LLAVE) names as @word.
Namespace eBook.Controls
Partial Public Class BookHeaderXtraUserControl
    Private Const CONTROL_CLAVE As String = "CVE"
    Private Const CONTROL_MEMO As String = "CFG"
    Private Const CONTROL_NUMBER As String = "NUM"
    Private Const CONTROL_DATETIME As String = "DAT"
    Private Const CONTROL_BOOLEAN As String = "PRILAZA"
    Private Const CONTROL_FILE As String = "FIL"

    ''' <summary>The prefix of the message shown when the header cannot be written.</summary>
    Private Const MSGERROR As String = "Error: "
    ''' <summary>The key the mandatory database routine receives the document number under.</summary>
    Private Const NRODOC As String = "NRODOC"

    Private Const KEY_FRASE_USUARIO As String = "@USUARIO"
    Private Const KEY_FRASE_PASSWORD As String = "@PASSWORD"
    Private Const KEY_FRASE_BOOK_ID As String = "@BOOK_ID"
    Private Const KEY_COMMANDLINE_BOOK_ID As String = "@LIBRO"
    Private Const KEY_FRASE_NRODOC As String = "@NRODOC"
End Class
End Namespace
