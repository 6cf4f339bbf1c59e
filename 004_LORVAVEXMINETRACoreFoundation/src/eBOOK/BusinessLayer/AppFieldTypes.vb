Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Template field codes that the RH books' field lists (CLS_RH_*) use: the FieldType codes that
    ''' CLS_Template_Fields reads (TXT text, DTT date, BLN yes/no, INT key chosen from a list) and the
    ''' "N" Letter that other books' list fields carry (as Trabajador's). Values inferred from those readers.
    ''' </summary>
    Public Module AppFieldTypes
        Public Const APP_STRING As String = "TXT"
        Public Const APP_DATE As String = "DTT"
        Public Const APP_BOOLEAN As String = "BLN"
        Public Const APP_LIST As String = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
        Public Const APP_NO As String = "N"
        ' The "A" Letter (CLS_RH_BENEFICIOS' plural-letter list field); value inferred from its name.
        Public Const APP_A_ES As String = "A"
    End Module
End Namespace
