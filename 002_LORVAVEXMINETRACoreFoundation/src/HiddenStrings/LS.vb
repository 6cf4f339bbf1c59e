' Hidden-string look-up _LS(n), called by the Excel import configuration (002: CLS_EXCEL_IMPORT_CNF,
' CLS_EXCEL_IMPORT_LIST). The strings behind the keys are hidden from a reader; this decodes nothing
' and returns String.Empty for every key.
Namespace Global
    Public Module HiddenStringLS
        Public Function _LS(ByVal key As Integer) As String
            Return String.Empty
        End Function
    End Module
End Namespace
