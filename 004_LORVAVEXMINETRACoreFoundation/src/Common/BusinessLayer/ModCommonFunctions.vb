' Shared business-layer helpers: wrappers that fetch a DataTable through DataLayer.Functions after
' checking their arguments, a routine that strips characters, and module-level SMTP settings. Each
' GetDataTable overload checks its required text arguments and forwards the call unchanged. On any
' error, including its own validation error, it writes the message to the console and rethrows it.
' The overloads that take ProgressValue and ProgressMaximum pass them ByRef, so the caller's
' variables receive whatever the data layer writes to them.
Imports System.Data
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer

Namespace Common.BusinessLayer

    Public Module ModCommonFunctions

        Public Enum Systems
            eBook
            Welravia
            Password
        End Enum

        Public LorvavexSmtpServer As String = "smtp.office365.com"
        Public LorvavexSmtpPort As Integer = 587
        ''' <summary>
        ''' The login and password are decrypted when the module's fields are initialized, so this
        ''' happens once, before any member of the module is first used.
        ''' </summary>
        Public LorvavexSmtpLogin As String = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.AES256_Decrypt("ENCRYPTED_SMTP_LOGIN_PLACEHOLDER")
        Public LorvavexSmtpPass As String = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.AES256_Decrypt("ENCRYPTED_SMTP_PASSWORD_PLACEHOLDER")


        ''' <summary>
        ''' Obtiene un conjunto de datos de acuerdo a una instrucción SQL 
        ''' </summary>
        ''' <param name="SQLStatement"></param>
        ''' <param name="ConnectionString"></param>
        ''' <param name="ProgressValue"></param>
        ''' <param name="ProgressMaximum"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDataTable(SQLStatement As String, ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
            Dim t As DataTable = Nothing
            Try

                ' A Nothing, empty or whitespace-only statement or connection string is rejected;
                ' the exception raised here is caught by the Catch below, logged and rethrown.
                If SQLStatement IsNot Nothing AndAlso SQLStatement.Trim <> String.Empty AndAlso ConnectionString IsNot Nothing AndAlso ConnectionString.Trim <> String.Empty Then
                    t = DataLayer.Functions.GetDataTable(SQLStatement, ConnectionString, ProgressValue, ProgressMaximum)
                Else
                    Throw New Exception("Parámetro para función no puede estar en blanco")
                End If
            Catch ex As Exception
                Console.WriteLine("Error al ejecutar function GetDataTable en BAL. Error: " & ex.Message)
                Throw ex
            Finally
            End Try
            Return t
        End Function

        ''' <summary>
        ''' Applies the same checks as the overload above, without progress reporting.
        ''' </summary>
        Public Function GetDataTable(SQLStatement As String, ConnectionString As String) As DataTable
            Dim t As DataTable = Nothing
            Try

                If SQLStatement IsNot Nothing AndAlso SQLStatement.Trim <> String.Empty AndAlso ConnectionString IsNot Nothing AndAlso ConnectionString.Trim <> String.Empty Then
                    t = DataLayer.Functions.GetDataTable(SQLStatement, ConnectionString)
                Else
                    Throw New Exception("Parámetro para función no puede estar en blanco")
                End If
            Catch ex As Exception

                Console.WriteLine("Error al ejecutar function GetDataTable en BAL. Error: " & ex.Message)
                Throw ex
            Finally
            End Try
            Return t
        End Function
        Public Function GetDataTable(Fields As List(Of String), TableName As String, FilterString As String, ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
            Dim t As DataTable = Nothing
            Try

                ' Unlike the overloads above, only TableName and ConnectionString are checked, and
                ' with IsNullOrEmpty, so a whitespace-only value passes; Fields and FilterString
                ' go to the data layer unchecked.
                If Not String.IsNullOrEmpty(TableName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then
                    t = DataLayer.Functions.GetDataTable(Fields, TableName, FilterString, ConnectionString, ProgressValue, ProgressMaximum)
                Else
                    Throw New Exception("Parámetro para función no puede estar en blanco")
                End If
            Catch ex As Exception
                Console.WriteLine("Error al ejecutar function GetDataTable en BAL. Error: " & ex.Message)
                Throw ex
            Finally
            End Try
            Return t
        End Function

        Public Function RemoveNotAllowedChars(stringSource As String, NotAllowedChars As String) As String
            Try
                If Not String.IsNullOrEmpty(NotAllowedChars) Then
                    ' Each character of NotAllowedChars is removed from every position in the
                    ' source, with one Replace per character. For example, stringSource "a-b_c"
                    ' with NotAllowedChars "-_" becomes "abc". An empty or Nothing NotAllowedChars
                    ' returns the source unchanged.
                    Dim tmpNotAllowedChars() As Char = CType(NotAllowedChars, Char())
                    Dim i As Integer

                    For i = 0 To tmpNotAllowedChars.Length - 1
                        stringSource = Replace(stringSource, tmpNotAllowedChars(i).ToString, String.Empty)
                    Next
                End If

                Return stringSource

            Catch ex As Exception
                Console.WriteLine("Error al ejecutar la funcion RemoveNotAlowedChars.Error: " & ex.Message)
                Throw ex
            Finally
            End Try
        End Function

    End Module

End Namespace
