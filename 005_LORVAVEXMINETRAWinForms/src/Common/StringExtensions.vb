
' CLS_Excel calls the base library's Funciones.RemoveSpecialCharacters in extension form
' (name.RemoveSpecialCharacters); this module gives it that form.
Public Module StringExtensions
    <Extension()>
    Public Function RemoveSpecialCharacters(ByVal value As String) As String
        Return LORVAVEX.EVRERA.Funciones.RemoveSpecialCharacters(value)
    End Function
End Module
