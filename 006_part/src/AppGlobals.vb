Imports System.Globalization
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes

Module AppGlobals
    Public UserText As String
    Public StatusText As String
    Public PrimaryData As CLS_DATA
    ''' <summary>
    ''' Created on first module access; other fields stay Nothing until assigned.
    ''' </summary>
    Public CurrentUser As CLS_USUARIO = New CLS_USUARIO
    Public SecondaryData As CLS_DATA
    Public CurrentCulture As CultureInfo
End Module
