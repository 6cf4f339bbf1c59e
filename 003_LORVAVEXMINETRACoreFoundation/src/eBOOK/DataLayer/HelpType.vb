Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Kind of help of a relational field (CLS_IDRELACIONAL.Tipo_Ayuda): one value, or several
    ''' (stored as "S" in Tipo_Ayuda).
    ''' </summary>
    Public Enum HelpType
        Unique = 0
        Multiple = 1
    End Enum
End Namespace
