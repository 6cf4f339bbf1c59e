Imports LORVAVEX.EVRERA.Classes

Public Module UserContext

    ''' <summary>
    ''' Starts as a new empty user until Main assigns one.
    ''' </summary>
    Public CurrentUser As CLS_USUARIO = New CLS_USUARIO()

End Module
