' Part of the SQL Server stand-in (see Program.vb): T-SQL functions that SQLite lacks, registered with SQLite,
' and the choice of the TDS type that each result column is sent with.

Public Module Functions

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function TypeParts(typeText As String, ByRef size As Integer, ByRef scale As Integer) As String
        Dim t = typeText.Trim().ToLowerInvariant().Replace("""", "").Replace("[", "").Replace("]", "")
        size = -1 : scale = 0
        Dim p = t.IndexOf("("c)
        If p >= 0 Then
            Dim inner = t.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c)
            Integer.TryParse(inner(0).Trim(), size)
            If inner.Length > 1 Then Integer.TryParse(inner(1).Trim(), scale)
            t = t.Substring(0, p).Trim()
        End If
        Return t
    End Function

    Private Function DateStyle(style As Integer) As String
        Select Case style
            Case 1 : Return "MM/dd/yy"
            Case 101 : Return "MM/dd/yyyy"
            Case 3 : Return "dd/MM/yy"
            Case 103 : Return "dd/MM/yyyy"
            Case 104 : Return "dd.MM.yyyy"
            Case 105 : Return "dd-MM-yyyy"
            Case 108, 8 : Return "HH:mm:ss"
            Case 111 : Return "yyyy/MM/dd"
            Case 112 : Return "yyyyMMdd"
            Case 120, 20 : Return "yyyy-MM-dd HH:mm:ss"
            Case 121, 21, 126 : Return "yyyy-MM-dd HH:mm:ss.fff"
            Case 23 : Return "yyyy-MM-dd"
            Case Else : Return Nothing
        End Select
    End Function

    ' CONVERT(type, value, style) and CAST(value AS type), for values as SQLite holds them.
    Public Function ConvertTo(typeText As String, v As Object, style As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        Dim size, scale As Integer
        Dim t = TypeParts(typeText, size, scale)
        Try
            Select Case t
                Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml"
                    Dim s As String
                    Dim d As DateTime
                    Dim fmt = If(IsNull(style), Nothing, DateStyle(CInt(Conv.ToLong(style))))
                    If fmt IsNot Nothing AndAlso Conv.TryDate(v, d) Then
                        s = d.ToString(fmt, CultureInfo.InvariantCulture)
                    ElseIf TypeOf v Is Double Then
                        s = CDbl(v).ToString("0.############", CultureInfo.InvariantCulture)
                    Else
                        s = Conv.ToStr(v)
                    End If
                    If size > 0 AndAlso s.Length > size Then s = s.Substring(0, size)
                    Return s
                Case "int", "integer", "bigint", "smallint", "tinyint"
                    If TypeOf v Is String Then Return CLng(Math.Truncate(Double.Parse(CStr(v).Trim(), CultureInfo.InvariantCulture)))
                    If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
                    Return Conv.ToLong(v)
                Case "bit" : Return If(Conv.ToBool(v), 1L, 0L)
                Case "datetime", "smalldatetime", "datetime2", "datetimeoffset"
                    Return Conv.DateText(Conv.ToDate(v))
                Case "date" : Return Conv.ToDate(v).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                Case "time" : Return Conv.ToDate(v).ToString("HH:mm:ss", CultureInfo.InvariantCulture)
                Case "decimal", "numeric" : Return Math.Round(Conv.ToDouble(v), scale)
                Case "money", "smallmoney" : Return Math.Round(Conv.ToDouble(v), 4)
                Case "float", "real" : Return Conv.ToDouble(v)
                Case "uniqueidentifier" : Return Conv.ToGuid(v).ToString().ToUpperInvariant()
                Case "varbinary", "binary", "image" : Return Conv.ToBytes(v)
                Case Else : Return v
            End Select
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    Public Function DateAdd(part As String, n As Double, d As DateTime) As DateTime
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "quarter", "qq", "q" : Return d.AddMonths(3 * CInt(n))
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "week", "wk", "ww" : Return d.AddDays(7 * n)
            Case "hour", "hh" : Return d.AddHours(n)
            Case "minute", "mi", "n" : Return d.AddMinutes(n)
            Case "second", "ss", "s" : Return d.AddSeconds(n)
            Case "millisecond", "ms" : Return d.AddMilliseconds(n)
            Case Else : Return d.AddDays(n)
        End Select
    End Function

    Public Function DateDiff(part As String, a As DateTime, b As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "quarter", "qq", "q" : Return (b.Year - a.Year) * 4 + (b.Month - 1) \ 3 - (a.Month - 1) \ 3
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "week", "wk", "ww" : Return CLng(Math.Floor((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays / 7))
            Case "hour", "hh" : Return CLng(Math.Floor((b - a).TotalHours + (a.Minute * 60 + a.Second) / 3600.0 - (b.Minute * 60 + b.Second) / 3600.0 + 0.0000001))
            Case "minute", "mi", "n" : Return CLng((New DateTime(b.Year, b.Month, b.Day, b.Hour, b.Minute, 0) - New DateTime(a.Year, a.Month, a.Day, a.Hour, a.Minute, 0)).TotalMinutes)
            Case "second", "ss", "s" : Return CLng((b.AddMilliseconds(-b.Millisecond) - a.AddMilliseconds(-a.Millisecond)).TotalSeconds)
            Case "millisecond", "ms" : Return CLng((b - a).TotalMilliseconds)
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    Public Function DatePart(part As String, d As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "quarter", "qq", "q" : Return (d.Month - 1) \ 3 + 1
            Case "month", "mm", "m" : Return d.Month
            Case "dayofyear", "dy", "y" : Return d.DayOfYear
            Case "weekday", "dw" : Return CInt(d.DayOfWeek) + 1
            Case "week", "wk", "ww" : Return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday)
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case "millisecond", "ms" : Return d.Millisecond
            Case Else : Return d.Day
        End Select
    End Function

End Module

<SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnGetDate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        ' A datetime, as SQL Server's: to the 1/300 of a second (a row read back finds itself by its value).
        Dim d = DateTime.Now
        Return Conv.DateText(d.Date.AddMilliseconds(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3) / 0.3))
    End Function
End Class

<SqliteFunction(Name:="GETUTCDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnGetUtcDate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Conv.DateText(DateTime.UtcNow)
    End Function
End Class

<SqliteFunction(Name:="SYSDATETIME", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnSysDateTime : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Conv.DateText(DateTime.Now)
    End Function
End Class

<SqliteFunction(Name:="NEWID", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnNewId : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Guid.NewGuid().ToString().ToUpperInvariant()
    End Function
End Class

<SqliteFunction(Name:="DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateAdd : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If args.Any(Function(a) a Is Nothing OrElse TypeOf a Is DBNull) OrElse Not Conv.TryDate(args(2), d) Then Return DBNull.Value
        Return Conv.DateText(Functions.DateAdd(Conv.ToStr(args(0)), Conv.ToDouble(args(1)), d))
    End Function
End Class

<SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateDiff : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim a, b As DateTime
        If Not Conv.TryDate(args(1), a) OrElse Not Conv.TryDate(args(2), b) Then Return DBNull.Value
        Return Functions.DateDiff(Conv.ToStr(args(0)), a, b)
    End Function
End Class

<SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDatePart : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not Conv.TryDate(args(1), d) Then Return DBNull.Value
        Return Functions.DatePart(Conv.ToStr(args(0)), d)
    End Function
End Class

<SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnYear : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not Conv.TryDate(args(0), d) Then Return DBNull.Value
        Return CLng(d.Year)
    End Function
End Class

<SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnMonth : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not Conv.TryDate(args(0), d) Then Return DBNull.Value
        Return CLng(d.Month)
    End Function
End Class

<SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnDay : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not Conv.TryDate(args(0), d) Then Return DBNull.Value
        Return CLng(d.Day)
    End Function
End Class

<SqliteFunction(Name:="CHARINDEX", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnCharIndex : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args.Length < 2 OrElse args.Take(2).Any(Function(a) a Is Nothing OrElse TypeOf a Is DBNull) Then Return DBNull.Value
        Dim start = If(args.Length > 2, Math.Max(CInt(Conv.ToLong(args(2))) - 1, 0), 0)
        Dim s = Conv.ToStr(args(1))
        If start > s.Length Then Return 0L
        Return CLng(s.IndexOf(Conv.ToStr(args(0)), start, StringComparison.OrdinalIgnoreCase) + 1)
    End Function
End Class

<SqliteFunction(Name:="TSQL_LEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnLeft : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args.Any(Function(a) a Is Nothing OrElse TypeOf a Is DBNull) Then Return DBNull.Value
        Dim s = Conv.ToStr(args(0)), n = CInt(Conv.ToLong(args(1)))
        Return s.Substring(0, Math.Max(0, Math.Min(n, s.Length)))
    End Function
End Class

<SqliteFunction(Name:="TSQL_RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnRight : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args.Any(Function(a) a Is Nothing OrElse TypeOf a Is DBNull) Then Return DBNull.Value
        Dim s = Conv.ToStr(args(0)), n = Math.Max(0, Math.Min(CInt(Conv.ToLong(args(1))), s.Length))
        Return s.Substring(s.Length - n)
    End Function
End Class

<SqliteFunction(Name:="REPLICATE", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnReplicate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args.Any(Function(a) a Is Nothing OrElse TypeOf a Is DBNull) Then Return DBNull.Value
        Return String.Concat(Enumerable.Repeat(Conv.ToStr(args(0)), Math.Max(0, CInt(Conv.ToLong(args(1))))))
    End Function
End Class

<SqliteFunction(Name:="SPACE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnSpace : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return New String(" "c, Math.Max(0, CInt(Conv.ToLong(args(0)))))
    End Function
End Class

<SqliteFunction(Name:="TSQL_CONVERT", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnConvert : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Functions.ConvertTo(Conv.ToStr(args(0)), args(1), If(args.Length > 2, args(2), Nothing))
    End Function
End Class

<SqliteFunction(Name:="TSQL_OBJNAME", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnObjName : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
        Dim s = Conv.ToStr(args(0))
        If s.Contains(".") Then s = s.Substring(s.LastIndexOf("."c) + 1)
        Return s.Trim().Trim("["c, "]"c, """"c)
    End Function
End Class

' The TDS type of each result column: from the column's declared type where it has one, else from its values.
Public Module ResultTypes

    Public Function Decide(decl As List(Of String), rows As List(Of Object())) As List(Of TdsType)
        Dim r As New List(Of TdsType)
        For c = 0 To decl.Count - 1
            Dim col = c
            Dim vals = rows.Select(Function(x) x(col)).Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
            Dim t = FromDeclared(decl(c), vals)
            If t Is Nothing AndAlso Not CharTypeDeclared(decl(c)) Then t = FromValues(vals)
            If Not vals.All(Function(v) Fits(t, v)) Then t = Nothing
            If t Is Nothing Then
                Dim longest = vals.Select(Function(v) Conv.ToStr(v).Length).DefaultIfEmpty(0).Max()
                t = New TdsType With {.Code = &HE7, .Size = If(longest > 4000, &HFFFF, 8000)}
            End If
            r.Add(t)
        Next
        Return r
    End Function

    Private Function CharTypeDeclared(d As String) As Boolean
        d = d.ToLowerInvariant()
        Return d.Contains("char") OrElse d.Contains("text") OrElse d = "sysname" OrElse d = "xml"
    End Function

    Private Function IntType(vals As List(Of Object), size As Integer) As TdsType
        If size = 4 AndAlso vals.Any(Function(v) Fits(New TdsType With {.Code = &H26, .Size = 8}, v) AndAlso Math.Abs(Conv.ToDouble(v)) > Integer.MaxValue) Then size = 8
        Return New TdsType With {.Code = &H26, .Size = size}
    End Function

    Private Function FromDeclared(d As String, vals As List(Of Object)) As TdsType
        Dim size, scale As Integer
        Dim t = TypeParts(d, size, scale)
        Select Case t
            Case "int", "integer" : Return IntType(vals, 4)
            Case "bigint" : Return IntType(vals, 8)
            Case "smallint" : Return IntType(vals, 2)
            Case "tinyint" : Return IntType(vals, 1)
            Case "bit", "boolean" : Return New TdsType With {.Code = &H68, .Size = 1}
            Case "datetime", "smalldatetime", "date", "datetime2" : Return New TdsType With {.Code = &H6F, .Size = 8}
            Case "decimal", "numeric"
                Return New TdsType With {.Code = &H6A, .Size = 17, .Precision = If(size > 0, Math.Min(size, 38), 18), .Scale = scale}
            Case "money", "smallmoney" : Return New TdsType With {.Code = &H6A, .Size = 17, .Precision = 19, .Scale = 4}
            Case "float", "real", "double" : Return New TdsType With {.Code = &H6D, .Size = 8}
            Case "uniqueidentifier" : Return New TdsType With {.Code = &H24, .Size = 16}
            Case "varbinary", "binary", "image", "blob", "timestamp", "rowversion" : Return New TdsType With {.Code = &HA5, .Size = &HFFFF}
            Case Else : Return Nothing
        End Select
    End Function

    Private Function FromValues(vals As List(Of Object)) As TdsType
        If vals.Count = 0 Then Return Nothing
        If vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte) Then Return IntType(vals, 4)
        If vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single) Then Return New TdsType With {.Code = &H6D, .Size = 8}
        If vals.All(Function(v) TypeOf v Is Boolean) Then Return New TdsType With {.Code = &H68, .Size = 1}
        If vals.All(Function(v) TypeOf v Is DateTime) Then Return New TdsType With {.Code = &H6F, .Size = 8}
        If vals.All(Function(v) TypeOf v Is Guid) Then Return New TdsType With {.Code = &H24, .Size = 16}
        If vals.All(Function(v) TypeOf v Is Byte()) Then Return New TdsType With {.Code = &HA5, .Size = &HFFFF}
        ' dates computed by GETDATE, DATEADD, CONVERT(datetime, ...) come as text in Conv.DateText's form
        If vals.All(Function(v) TypeOf v Is String AndAlso Text.RegularExpressions.Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")) Then Return New TdsType With {.Code = &H6F, .Size = 8}
        Return Nothing
    End Function

    Private Function Fits(t As TdsType, v As Object) As Boolean
        If t Is Nothing Then Return False
        Try
            Select Case t.Code
                Case &H26
                    If TypeOf v Is Double AndAlso CDbl(v) <> Math.Truncate(CDbl(v)) Then Return False
                    If TypeOf v Is String OrElse TypeOf v Is DateTime OrElse TypeOf v Is Byte() Then Return False
                    Dim l = Conv.ToLong(v)
                    Select Case t.Size
                        Case 1 : Return l >= 0 AndAlso l <= 255
                        Case 2 : Return l >= Short.MinValue AndAlso l <= Short.MaxValue
                        Case 4 : Return l >= Integer.MinValue AndAlso l <= Integer.MaxValue
                    End Select
                    Return True
                Case &H68 : Conv.ToBool(v) : Return Not TypeOf v Is Byte()
                Case &H6F : Dim d As DateTime : Return Conv.TryDate(v, d) AndAlso d.Year >= 1753
                Case &H6A, &H6D : Conv.ToDouble(v) : Return Not TypeOf v Is DateTime
                Case &H24 : Conv.ToGuid(v) : Return True
                Case &HA5 : Return TypeOf v Is Byte()
            End Select
            Return True
        Catch
            Return False
        End Try
    End Function

End Module
