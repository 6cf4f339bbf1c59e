' Resolves the value of an environment variable for callers. Two variables, the allowed user count
' and the licensed SQL server name, are read from the project-variable store under the
' EnvironmentVariables book and group. Every other variable is handed to the shared lookup on the
' CLS_EnvironmentVariables entity. Any failure on either path is written to the console and
' rethrown as a new exception that asks the user to check EnvironmentVariables.config or the
' global configuration.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables

Namespace Common.BusinessLayer

    Public Class CLS_EnvironmentVariablesBAL

        Private cp As New DataLayer.CLS_EnvironmentVariablesDAL

        Public Const TemplateVersion As String = "1.0.0.0"
        Public Const BookName As String = "EnvironmentVariables"

        Public Property ConnectionString As String

        Public Function GetEnvironmentVariableValue(Variable As EntityObjects.CLS_EnvironmentVariables.eVariable) As Object
            Try
                If Variable = eVariable.ProductUsersAllowed Or Variable = eVariable.SqlLicensedServerName Then
                    Dim bl As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProjectVariableBAL
                    Select Case Variable
                        Case eVariable.ProductUsersAllowed
                            ' Looks up the AllowedUsers entry; when the store has no such entry,
                            ' the method returns Nothing instead of failing.
                            Dim en As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo = bl.GetProjectVariable("EnvironmentVariables", "EnvironmentVariables", "AllowedUsers")
                            If en IsNot Nothing Then Return en.NumeroValue Else Return Nothing
                        Case eVariable.SqlLicensedServerName
                            Dim en As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo = bl.GetProjectVariable("EnvironmentVariables", "EnvironmentVariables", "SqlLicensedServerName")
                            If en IsNot Nothing Then Return en.NumeroValue Else Return Nothing
                        Case Else
                            Return Nothing
                    End Select
                Else
                    Return EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Variable)
                End If
            Catch ex As Exception
                ' The new exception keeps only the original message text, so callers get a plain
                ' Exception rather than the original type or an inner exception.
                Dim m As String = String.Format("Verificar configuracion en EnvironmentVariables.config o en la configuracion global del sistema. Mensaje de error: {0} ", ex.Message)
                Console.WriteLine(m)
                Throw (New Exception(m))
            End Try
        End Function

    End Class

End Namespace
