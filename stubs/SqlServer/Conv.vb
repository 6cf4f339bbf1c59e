' Part of the SQL Server stand-in (see Program.vb): conversions between SQLite values and T-SQL typed values.

Public Module Conv

    ' "mdy" (us_english, the default) or "dmy" (SET DATEFORMAT dmy / SET LANGUAGE spanish) for ambiguous date text.
    <ThreadStatic> Public DateFormat As String

    Private ReadOnly Iso As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF",
        "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"}
    Private ReadOnly Mdy As String() = {"M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss.FFF",
        "M-d-yyyy", "M/d/yy"}
    Private ReadOnly Dmy As String() = {"d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm:ss tt", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss.FFF",
        "d-M-yyyy", "d/M/yy", "d.M.yyyy"}

    Public Function DateText(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Public Function TryDate(v As Object, ByRef d As DateTime) As Boolean
        If TypeOf v Is DateTime Then d = CDate(v) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double Then
            d = New DateTime(1900, 1, 1).AddDays(CDbl(v)) : Return True
        End If
        If Not TypeOf v Is String Then Return False
        Dim s = CStr(v).Trim()
        Dim styles = DateTimeStyles.AllowWhiteSpaces
        If DateTime.TryParseExact(s, Iso, CultureInfo.InvariantCulture, styles, d) Then Return True
        Dim order = If(DateFormat = "dmy", Dmy, Mdy)
        If DateTime.TryParseExact(s, order, CultureInfo.InvariantCulture, styles, d) Then Return True
        Return DateTime.TryParse(s, CultureInfo.InvariantCulture, styles, d)
    End Function

    Public Function ToDate(v As Object) As DateTime
        Dim d As DateTime
        If TryDate(v, d) Then Return d
        Throw New FormatException("Conversion failed when converting date and/or time from character string.")
    End Function

    Public Function ToLong(v As Object) As Long
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is String Then Return CLng(Decimal.Parse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture))
        Return Convert.ToInt64(v, CultureInfo.InvariantCulture)
    End Function

    Public Function ToDouble(v As Object) As Double
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
    End Function

    Public Function ToDecimal(v As Object) As Decimal
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is String Then Return Decimal.Parse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture)
        Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
    End Function

    Public Function ToBool(v As Object) As Boolean
        If TypeOf v Is Boolean Then Return CBool(v)
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
            If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
        End If
        Return ToDouble(v) <> 0
    End Function

    Public Function ToGuid(v As Object) As Guid
        If TypeOf v Is Guid Then Return CType(v, Guid)
        If TypeOf v Is Byte() Then Return New Guid(CType(v, Byte()))
        Return New Guid(CStr(v))
    End Function

    Public Function ToStr(v As Object) As String
        If TypeOf v Is DateTime Then Return DateText(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
        If TypeOf v Is Guid Then Return v.ToString().ToUpperInvariant()
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    Public Function ToBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        If TypeOf v Is Guid Then Return CType(v, Guid).ToByteArray()
        Return Encoding.Unicode.GetBytes(ToStr(v))
    End Function

    ' A value as SQLite stores it: dates as ISO text, booleans as 0/1, GUIDs as text, decimals as doubles.
    Public Function ToSqlite(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is DateTime Then Return DateText(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Guid Then Return ToStr(v)
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is TimeSpan Then Return CType(v, TimeSpan).ToString()
        Return v
    End Function

End Module
