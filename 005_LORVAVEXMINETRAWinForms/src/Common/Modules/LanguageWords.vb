Namespace Common.Modules
''' <summary>
''' Words of the generic dialogs by key (asked for by the calls of GET_LANGUAJE_WORD in
''' Common/Forms/xSaveAs). An unknown key comes back as itself.
''' </summary>
Public Module LanguageWords

    Private ReadOnly Words As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"SaveHeader", "Guardar como"},
        {"ErrorHeader", "Error"},
        {"SaveAsError5", "Debe escribir un nombre."},
        {"SaveAsError6", "El nombre no puede quedar vacío."},
        {"SaveAsMessage5", "Escriba un nombre y vuelva a intentarlo."},
        {"Validation7", "Ese nombre no está permitido; escriba otro."},
        {"popUpInformation5", "Información"}}

    Public Function GET_LANGUAJE_WORD(ByVal key As String) As String
        Dim word As String = Nothing
        If key IsNot Nothing AndAlso Words.TryGetValue(key, word) Then Return word
        Return key
    End Function

End Module
End Namespace
