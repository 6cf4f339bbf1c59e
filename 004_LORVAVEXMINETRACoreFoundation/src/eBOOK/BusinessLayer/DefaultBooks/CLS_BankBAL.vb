Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' The banks catalogue (book CLS_BankDAL.BookName, columns of CLS_BankInfo.FieldName), used by its
    ''' caller (005 xEBD180010, the account editor): whether a bank key exists, and the banks' help table,
    ''' whose columns that help names Cve_Banco (the key), Cve_Formamex (the short name) and
    ''' Nombre_Completo_SAT (the full name).
    ''' </summary>
    Public Class CLS_BankBAL

        Private ReadOnly oDataLayer As New CLS_BankDAL

        Private Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Using cn As New SqlConnection(oDataLayer.ConnectionString), cmd As New SqlCommand(String.Format(Sql, eBOOK.DataLayer.Functions.GetHeaderTableName(CLS_BankDAL.BookName, oDataLayer.ConnectionString)), cn)
                For i As Integer = 0 To Values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Dim dt As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

        Public Function ExisteClaveBanco(ByVal Clave As String) As Boolean
            Return Query("SELECT " & CLS_BankInfo.FieldName.Clave & " FROM {0} WHERE " & CLS_BankInfo.FieldName.Clave & " = @p0", Clave.Trim).Rows.Count > 0
        End Function

        Public Function GetSimpleHepTable() As DataTable
            Return Query(String.Format("SELECT {0} AS Cve_Banco, {1} AS Cve_Formamex, {2} AS Nombre_Completo_SAT FROM {{0}} ORDER BY {0}",
                                       CLS_BankInfo.FieldName.Clave, CLS_BankInfo.FieldName.NombreCorto, CLS_BankInfo.FieldName.RazonSocial))
        End Function

    End Class
End Namespace
