' Spells out whole numbers in Spanish words, builds a value/description table of number output
' formats, keeps only numeric input and rounds decimals one digit at a time. Num2Text is
' recursive: each branch writes the word for its range and calls itself on the quotient or
' remainder, so large numbers are assembled from the small-number cases.
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace BusinessLayer
Public Class CLS_Numeric
    ''' <summary>
    ''' Negative input gets the prefix "menos " and continues with its absolute value. Long.MinValue
    ''' has no positive counterpart, so Math.Abs throws and the catch rewraps the error.
    ''' </summary>
    Public Shared Function Num2Text(value As Long) As String
        Dim Result As String = ""
        Dim Value2Format As Long
        Try
            If value < 0 Then
                Result = "menos "
                value = Math.Abs(value)
            End If

            Value2Format = value

            ' Cases are tested top to bottom, so each exact value must come before the range case
            ' that would also match it. For example, 16 passes every exact case up to 15 and lands
            ' in Is < 20, giving "dieci" & "seis".
            Select Case Value2Format
                Case 0
                    Result = "cero"
                Case 1
                    Result &= "uno"
                Case 2
                    Result &= "dos"
                Case 3
                    Result &= "tres"
                Case 4
                    Result &= "cuatro"
                Case 5
                    Result &= "cinco"
                Case 6
                    Result &= "seis"
                Case 7
                    Result &= "siete"
                Case 8
                    Result &= "ocho"
                Case 9
                    Result &= "nueve"
                Case 10
                    Result &= "diez"
                Case 11
                    Result &= "once"
                Case 12
                    Result &= "doce"
                Case 13
                    Result &= "trece"
                Case 14
                    Result &= "catorce"
                Case 15
                    Result &= "quince"
                Case Is < 20
                    Result &= "dieci" & Num2Text(value - 10)
                Case 20
                    Result &= "veinte"
                Case Is < 30
                    Result &= "veinti" & Num2Text(value - 20)
                Case 30
                    Result &= "treinta"
                Case 40
                    Result &= "cuarenta"
                Case 50
                    Result &= "cincuenta"
                Case 60
                    Result &= "sesenta"
                Case 70
                    Result &= "setenta"
                Case 80
                    Result &= "ochenta"
                Case 90
                    Result &= "noventa"
                Case Is < 100
                    ' Splits tens and units: 47 gives Num2Text(40) = "cuarenta", then " y ", then
                    ' "siete".
                    Result &= Num2Text(Int(value \ 10) * 10) & " y " & Num2Text(value Mod 10)
                Case 100
                    Result &= "cien"
                Case Is < 200
                    Result &= "ciento " & Num2Text(value - 100)
                Case 200, 300, 400, 600, 800
                    ' Builds regular hundreds from the digit, so 300 gives "tres" & "cientos";
                    ' 500, 700 and 900 have their own irregular words.
                    Result &= Num2Text(Int(value \ 100)) & "cientos"
                Case 500
                    Result &= "quinientos"
                Case 700
                    Result &= "setecientos"
                Case 900
                    Result &= "novecientos"
                Case Is < 1000
                    Result &= Num2Text(Int(value \ 100) * 100) & " " & Num2Text(value Mod 100)
                Case 1000
                    Result &= "mil"
                Case Is < 2000
                    Result &= "mil " & Num2Text(value Mod 1000)
                Case Is < 1000000
                    Result &= Num2Text(Int(value \ 1000)) & " mil"
                    ' The Long remainder is used directly as a condition, so the tail is added
                    ' only when it is nonzero. 25300 gives "veinticinco mil trescientos", and
                    ' 25000 gives just "veinticinco mil".
                    If value Mod 1000 Then Result &= " " & Num2Text(value Mod 1000)
                Case 1000000
                    Result &= "un millón"
                Case Is < 2000000
                    Result &= "un millón " & Num2Text(value Mod 1000000)
                Case Is < 1000000000000
                    ' Here "/" is floating-point division and Int takes the floor, which for these
                    ' positive values equals integer division. 3500000 gives "tres millones" plus
                    ' the remainder 500000, "quinientos mil".
                    Result &= Num2Text(Int(value / 1000000)) & " millones"
                    If (value - Int(value / 1000000) * 1000000) Then Result &= " " & Num2Text(value - Int(value / 1000000) * 1000000)
                Case 1000000000000
                    Result &= "un billón"
                Case Is < 2000000000000
                    Result &= "un billón " & Num2Text(value - Int(value / 1000000000000) * 1000000000000)
                Case Else
                    ' Values from 2000000000000 up are split by that power of ten the same way
                    ' millions are split by 1000000.
                    Result &= Num2Text(Int(value / 1000000000000)) & " billones"
                    If (value - Int(value / 1000000000000) * 1000000000000) Then Result &= " " & Num2Text(value - Int(value / 1000000000000) * 1000000000000)
            End Select
            Return Result
        Catch ex As Exception
            Dim ErrMessage As String = "Ocurrió un error número a texto. Error: " & ex.Message
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try
    End Function
    ''' <summary>
    ''' Returns a new table on each call with four rows, whose Value is Decimal, Decimal4, Decimal6
    ''' or Integer and whose Description is the Spanish label, so callers may edit the table freely.
    ''' </summary>
    Public Shared Function GetFormatStringTable() As ValueDescriptionDataTableDataTable
        Dim Row As ValueDescriptionDataTableRow
        Dim FormatStringDataTable As ValueDescriptionDataTableDataTable

        Try
            FormatStringDataTable = New ValueDescriptionDataTableDataTable()

            With FormatStringDataTable
                Row = .NewValueDescriptionDataTableRow()
                Row.Value = "Decimal"
                Row.Description = "Decimales"
                .Rows.Add(Row)

                Row = .NewValueDescriptionDataTableRow()
                Row.Value = "Decimal4"
                Row.Description = "Decimales a 4 posiciones"
                .Rows.Add(Row)

                Row = .NewValueDescriptionDataTableRow()
                Row.Value = "Decimal6"
                Row.Description = "Decimales a 6 posiciones"
                .Rows.Add(Row)

                Row = .NewValueDescriptionDataTableRow()
                Row.Value = "Integer"
                Row.Description = "Números enteros"
                .Rows.Add(Row)

            End With

            Return FormatStringDataTable
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("No se pudo obtener la tabla de formatos de salida Número/Cadena. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try


    End Function

    ''' <summary>
    ''' Returns the character as a one-character string when IsNumeric accepts it and an empty
    ''' string otherwise, so calling it per character strips non-numeric characters.
    ''' </summary>
    Public Shared Function Justnum(Chars As Char) As String
        Try
            If IsNumeric(Chars) Then
                Return Chars
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Tests the whole string rather than one character, so "12.5" comes back unchanged. A lone "."
    ''' is kept too, and anything IsNumeric rejects becomes empty.
    ''' </summary>
    Public Shared Function JustnumC(Chars As String) As String
        Try
            If IsNumeric(Chars) Then
                Return Chars
            End If

            If String.Compare(Chars, ".") = 0 Then
                Return Chars
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Shared Function RoundToUp(Value As Decimal, Decimals As Integer, Round As Integer, mode As System.MidpointRounding) As Decimal

        Dim Sumador As Decimal
        Dim DecimalMin As Integer

        Try

            Sumador = Value
            DecimalMin = Round

            ' Rounds once per digit from Decimals down to Round, so each rounding builds on the
            ' last. With AwayFromZero, 1.2345 at Decimals 4 and Round 2 goes 1.2345, 1.235, 1.24,
            ' whereas a single Math.Round to 2 places gives 1.23. If Decimals is below Round, the
            ' loop does not run and Value is returned as is.
            For I As Integer = Decimals To DecimalMin Step -1
                Sumador = Math.Round(Sumador, I, mode)
            Next

            Return Sumador
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
End Namespace
