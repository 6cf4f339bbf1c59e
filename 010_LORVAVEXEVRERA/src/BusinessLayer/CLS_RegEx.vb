' Checks identifier strings and file names against fixed regular expressions, and strips accents
' from text. Each validator trims the value before matching and treats Nothing or an empty string
' as valid, so a blank value passes. Validator errors are rethrown as new exceptions carrying the
' original message.
Imports System.Text.RegularExpressions

Namespace BusinessLayer
Public Class CLS_RegEx

#Region "REGULAR-EXPRESSION-FUNCTIONS"
    ''' <summary>
    ''' Expects four letters, six digits and then three letters or digits, 13 characters in all:
    ''' "ABCD123456XY9" passes and "ABC123456XY9" does not.
    ''' </summary>
    Public Shared Function IsRFCValid(Value As String) As Boolean
        Dim ValidationExpression As String

        Try
            If Not String.IsNullOrEmpty(Value) Then
                ValidationExpression = "^[a-zA-Z]{4}\d{6}[a-zA-Z\d]{3}$"

                If Regex.Match(Value.Trim(), ValidationExpression).Success Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al validar el RFC. Mensaje: [{0}]", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Uses exactly the same pattern as IsRFCValid, so the two always agree.
    ''' </summary>
    Public Shared Function IsRFCValidPersonaFisica(Value As String) As Boolean
        Dim ValidationExpression As String

        Try
            If Not String.IsNullOrEmpty(Value) Then
                ValidationExpression = "^[a-zA-Z]{4}\d{6}[a-zA-Z\d]{3}$"

                If Regex.Match(Value.Trim(), ValidationExpression).Success Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al validar el RFC. Mensaje: [{0}]", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Same shape as IsRFCValid but with hyphens between the groups, as in "ABCD-123456-XY9"; the
    ''' form without hyphens fails here.
    ''' </summary>
    Public Shared Function IsRFCValidPersonaFisica_Guion(Value As String) As Boolean
        Dim ValidationExpression As String

        Try
            If Not String.IsNullOrEmpty(Value) Then
                ValidationExpression = "^[a-zA-Z]{4}-\d{6}-[a-zA-Z\d]{3}$"

                If Regex.Match(Value.Trim(), ValidationExpression).Success Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al validar el RFC. Mensaje: [{0}]", ex.Message))
        End Try
    End Function
    Public Shared Function FileNameIsValid(FileName As String) As Boolean
        Dim ValidationExpression As String

        Try
            If Not String.IsNullOrEmpty(FileName) Then
                ' Allows one name part and at most one extension, neither containing dots,
                ' whitespace, commas, ?, *, \, / or |. "report.pdf" passes, while "a.b.pdf" and
                ' "my file.txt" fail; spaces around the name are trimmed before the match.
                ValidationExpression = "^[^\.\s,?*\\/|]+(\.[^\.\s,?*\\/|]+)?$"

                If Regex.Match(FileName.Trim(), ValidationExpression).Success Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("No se pudo validar si el nombre de archivo era válido. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try
    End Function

    ''' <summary>
    ''' FormD decomposition splits an accented letter into a base letter plus a combining mark. The
    ''' default pattern then deletes every character outside letters, digits, space and &amp; ^ _ @
    ''' | , . / -, so "canción" becomes "cancion".
    ''' </summary>
    Public Shared Function CleanDiacritics(Value As String, Optional Regex As String = "[^&^_@|a-zA-Z0-9 ,./-]") As String
        Try
            If Not String.IsNullOrEmpty(Value) Then
                Dim Normalizado As String = Value.Normalize(System.Text.NormalizationForm.FormD)
                ' The parameter named Regex hides the Regex class inside this method, which is why
                ' the type name is written out in full.
                Dim Expresion As New System.Text.RegularExpressions.Regex(Regex)
                Dim Limpio As String = Expresion.Replace(Normalizado, String.Empty)

                Return Limpio
            Else
                Return Value
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function IsRFCValid2(Value As String) As Boolean
        Dim ValidationExpression As String

        Try
            If Not String.IsNullOrEmpty(Value) Then
                ' Accepts three or four leading characters drawn from letters, & and Ñ, so
                ' 12-character values such as "ABC123456XY9" pass along with 13-character ones.
                ValidationExpression = "^[a-zA-Z&Ñ]{3,4}\d{6}[a-zA-Z\d]{3}$"

                If Regex.Match(Value.Trim(), ValidationExpression).Success Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al validar el RFC. Mensaje: [{0}]", ex.Message))
        End Try
    End Function
#End Region

End Class
End Namespace
