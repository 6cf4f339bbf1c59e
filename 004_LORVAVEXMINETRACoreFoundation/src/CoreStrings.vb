''' <summary>
''' Captions of the business layer's message boxes (written from the caller, CLS_ScheduleConfigBAL;
''' the text is inferred from the name).
''' </summary>
Public NotInheritable Class CoreStrings
    Public Const strERRORS As String = "Errores"
End Class
