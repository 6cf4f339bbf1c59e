
''' <summary>
''' Enumerations shared by the suite (used by GLOBAL, Funciones and the
''' DORVOVIK user forms).
''' </summary>
Public NotInheritable Class CLS_ENUMERATORS

    ''' <summary>
    ''' Three-state flag of the cached checks in GLOBAL: NONE means not checked yet.
    ''' </summary>
    Public Enum eBoolean
        NONE = -1
        NO = 0
        YES = 1
    End Enum

    ''' <summary>
    ''' Funciones.GetPasswordSecurityLevel casts its score (0 to 5 rules met) to this type; a blank
    ''' password is NONE. Muy_Insegura and Insegura are the Spanish names of the two lowest levels.
    ''' </summary>
    Public Enum eSecurityLevel
        <Description("Sin definir")> NONE = -1
        <Description("Sin definir")> Undefinide = 0
        <Description("Muy débil")> VeryWeak = 1
        <Description("Muy débil")> Muy_Insegura = 1
        <Description("Débil")> Weak = 2
        <Description("Débil")> Insegura = 2
        <Description("Normal")> Normal = 3
        <Description("Buena")> Good = 4
        <Description("Muy fuerte")> VeryStrong = 5
    End Enum

End Class
