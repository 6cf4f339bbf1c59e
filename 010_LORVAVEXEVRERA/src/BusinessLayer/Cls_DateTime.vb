' Date helpers: a Spanish month-name lookup, a parser for three fixed layouts, and two readers of
' the short date pattern, one from the current culture and one from the user's registry settings.
Imports System.Globalization
Namespace BusinessLayer
Public Class CLS_DateTime

    Public Enum eMonthNames
        Enero = 1
        Febrero = 2
        Marzo = 3
        Abril = 4
        Mayo = 5
        Junio = 6
        Julio = 7
        Agosto = 8
        Septiembre = 9
        Octubre = 10
        Noviembre = 11
        Diciembre = 12
    End Enum

    ''' <summary>
    ''' GetNames orders names by underlying value, so month 3 reads index 2, Marzo.
    ''' </summary>
    Public Shared MonthArray As String() = [Enum].GetNames(GetType(eMonthNames))

    Public Shared Function GetMonthName_ESMX(MonthNumber As Integer) As String
        Dim Month As String = Nothing
        Try

            ' Numbers outside 1 to 12 return Nothing rather than throwing.
            If MonthNumber > 0 AndAlso MonthNumber < 13 Then

                Month = MonthArray(MonthNumber - 1)
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("Mensaje de Error: {0}", ex.Message)
            Console.WriteLine(sMessage)
            Throw New Exception(sMessage)
        End Try

        Return Month
    End Function

    Public Shared Function GetCurrentDateFormats() As String
        Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
    End Function

    Public Shared Function ParseExact(DateString As String) As Date
        Dim Result As Date
        Dim Formats As String() = Nothing
        Try
            Formats = New String(2) {"d/M/yyyy", "M/d/yyyy", "yyyy-MM-dd"}
            ' Formats are tried in order, so 3/4/2020 is read as d/M/yyyy; a non-matching string
            ' is rethrown as FormatException.
            Result = Date.ParseExact(DateString, Formats, CultureInfo.CurrentCulture, DateTimeStyles.None)
            ' The date is formatted with the current short pattern and read back with CDate.
            Dim Date_ = CDate(Result.ToString(GetCurrentDateFormats()))
            Result = Date_
        Catch ex As Exception
            Throw New FormatException(ex.Message)
        End Try
        Return Result
    End Function

    Public Shared Function GetCurrentDateFormatsCustom() As String
        Dim Result As String
        Dim oReg As Microsoft.Win32.RegistryKey
        Try
            ' A missing key or any exception yields an empty string.
            oReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\International", False)
            Dim ReturnString = String.Empty
            If oReg IsNot Nothing Then
                ReturnString = CType(oReg.GetValue("sShortDate", 0), String)
                oReg.Close()
            End If

            Result = ReturnString
        Catch
            Result = String.Empty
        End Try
        Return Result

    End Function
End Class
End Namespace
