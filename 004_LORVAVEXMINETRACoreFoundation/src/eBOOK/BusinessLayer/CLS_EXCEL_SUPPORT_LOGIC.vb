' Helpers for Excel import: a file-existence check handed to the data layer, and conversion of a
' 1-based column number to its letter name.
Namespace eBook.BusinessLayer
'Esta clase contine funciones utiles en los procesos de Importación de
'archivos EXCEL.
Public Class CLS_EXCEL_SUPPORT_LOGIC


    ''' <summary>
    ''' length is passed by reference so the data-layer call can set it for the caller.
    ''' </summary>
    Public Shared Function ValidaArchivoExista(ByVal fileName As String, ByRef length As Long) As Boolean
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.ValidaArchivoExista(fileName, length)
    End Function 'ValidaArchivoExista

    ''' <summary>
    ''' Index 0 gives an empty string and 1 to 26 give A to Z. Above that, for index 28: Int(27/26)
    ''' = 1 gives A and 27 Mod 26 = 1 gives B, so the result is AB.
    ''' </summary>
    Public Shared Function getExcelColumnName(index As Integer) As String
        Dim letras As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim firstLetterPosition As Integer
        Dim secondLetterPosition As Integer
        Dim first As String
        Dim second As String

        If index = 0 Then
            Return String.Empty
        ElseIf index <= letras.Length Then
            Return letras.Substring(index - 1, 1)
        Else
            firstLetterPosition = Int((index - 1) / letras.Length)
            secondLetterPosition = ((index - 1) Mod letras.Length)
            first = letras.Substring((firstLetterPosition - 1), 1)
            second = letras.Substring(secondLetterPosition, 1)
            Return first & second
        End If
    End Function 'getExcelColumnName

End Class
End Namespace
