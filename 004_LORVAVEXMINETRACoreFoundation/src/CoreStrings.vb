''' <summary>
''' Captions of the business layer's message boxes (used by CLS_ScheduleConfigBAL).
''' </summary>
Public NotInheritable Class CoreStrings
    Public Const strERRORS As String = "Errores"
End Class
