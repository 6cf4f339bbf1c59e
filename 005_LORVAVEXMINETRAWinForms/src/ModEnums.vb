''' <summary>
''' Holds the CompareOperators enum: six comparison kinds with fixed codes 0 through 5.
''' </summary>
Public Module ModEnums
#Region "Enums"
    Public Enum CompareOperators
        Igual = 0
        Diferente = 1
        MenorQue = 2
        MayorQue = 3
        MenorIgualQue = 4
        MayorIgualQue = 5
    End Enum
#End Region
End Module
