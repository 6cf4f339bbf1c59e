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
    ''' <summary>The characters a numeric entry accepts (DataUtilities.FilterKeyCode and ExtractAllowed*), and the decimal point FilterKeyCode lets in once.</summary>
    Public Const ValidateChars As String = "0123456789"
    Public Const ValidateFloatNumber As String = "."
End Module
