' Produces successor codes for short uppercase alphanumeric strings, in the style of an odometer
' that carries from the rightmost character leftwards. GetNextCode36 first validates its input
' through CheckPattern and CheckChar, then maps characters to 0–35 values with CharToNumber and
' back with NumberToChar. GetNextLetter works directly on character codes with no validation,
' using 1-based VB string functions.
Namespace BusinessLayer

    Public Class CLS_AlphaNumericCodes

#Region "Numeric"

        ''' <summary>
        ''' Maps 'A'–'Z' to 10–35 and any other character to its digit value, e.g. 'C' (67) gives
        ''' 67-55 = 12 and '7' (55) gives 7.
        ''' </summary>
        Private Shared Function CharToNumber(ByVal aChar As Char) As Integer
            Dim myASC As Integer

            myASC = Asc(aChar)

            If (myASC >= 65 And myASC <= 90) Then
                'Es letra
                CharToNumber = myASC - 55
            Else
                'Es Numero
                CharToNumber = myASC - 48
            End If

        End Function


        ''' <summary>
        ''' Inverse of CharToNumber: 12 gives Chr(67) = 'C', and 7 gives '7'.
        ''' </summary>
        Private Shared Function NumberToChar(ByVal aNum As Integer) As Char

            If (aNum >= 0 And aNum <= 9) Then
                'Es Numero 0 al 9
                NumberToChar = Chr(aNum + 48)
            Else
                'Es Letra A a la Z
                NumberToChar = Chr(aNum + 55)
            End If

        End Function

        Private Shared Sub CheckChar(ByVal ch As Char)
            Dim myASC As Integer

            myASC = Asc(ch)
            If Not (((myASC >= 65 And myASC <= 90) Or (myASC >= 48 And myASC <= 57))) Then
                Throw New Exception("El character está fuera de rango 1, debe ser Letras Mayusculas A-Z y numeros 0-9: " & ch)
            End If

        End Sub

        ''' <summary>
        ''' Trace: "A1" has '1' = 1, offset 2, so the result is "A" &amp; "2" = "A2". For "0Y", 'Y'
        ''' = 34 gives offset 35, so "1" is written and the loop moves left; then '0' becomes "1",
        ''' giving "11". "ZZ" gives "01", because a carry out of the leftmost position writes "0".
        ''' </summary>
        Public Shared Function GetNextCode36(ByVal ActualCode As String) As String
            Dim myResul As String = String.Empty
            Dim myOffset As Integer

            CheckPattern(ActualCode)

            For i As Integer = ActualCode.Length - 1 To 0 Step -1
                myOffset = CharToNumber(ActualCode(i)) + 1

                If myOffset >= 35 Then
                    If i = 0 Then
                        myResul = "0" & myResul
                    Else
                        myResul = "1" & myResul
                    End If
                Else
                    myResul = NumberToChar(myOffset) & myResul
                    ' Characters left of the incremented position are copied unchanged, and the
                    ' loop stops.
                    myResul = ActualCode.Substring(0, i) & myResul

                    Exit For

                End If
            Next

            Return myResul

        End Function


        Private Shared Sub CheckPattern(ByVal data As String)

            ' Codes may have at most four characters. An empty string passes every check, and
            ' GetNextCode36 then returns an empty string.
            If data.Length > 4 Then
                Throw New Exception("PRO321 El valor tiene mas de 4 caracteres")
            End If
            If data.Equals("0000") Then
                Throw New Exception("PRO322 El valor no puede ser 0000")
            End If

            For i As Integer = 0 To data.Length - 1
                CheckChar(data(i))
            Next

        End Sub

#End Region

#Region "Alfanumeric"

        Public Shared Function GetNextLetter(ByVal Letter As String) As String

            Dim Length As Long
            Dim EachLetter As String

            Length = Len(Letter)

            ' The loop walks from the last 1-based position to 0. Reaching 0 means every character
            ' carried, so "A" is prepended: "ZZ" becomes "AA" and then "AAA", and an empty string
            ' gives "A".
            For i As Long = Length To 0 Step -1

                If i = 0 Then
                    Letter = "A" & Letter
                    Exit For
                End If

                EachLetter = Mid(Letter, i, 1)

                ' Both 'Z' and '9' roll over to "A" and carry left, so "AZ" becomes "BA" and "A9"
                ' also becomes "BA".
                If EachLetter = "Z" OrElse EachLetter = "9" Then
                    Letter = Left(Letter, i - 1) & "A" & Mid(Letter, i + 1, Length)
                Else
                    ' Any other character is replaced by the next character code, e.g. '8' becomes
                    ' '9' and 'B' becomes 'C'.
                    Letter = Left(Letter, i - 1) & Chr(Asc(EachLetter) + 1) & Mid(Letter, i + 1, Length)
                    Exit For
                End If

            Next

            Return Letter

        End Function

#End Region

    End Class

End Namespace
