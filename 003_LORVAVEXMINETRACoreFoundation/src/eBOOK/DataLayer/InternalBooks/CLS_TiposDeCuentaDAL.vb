' Returns the consecutivo, TipoCuenta and nombre columns of every row in the table that
' CLS_MAESTRA resolves for the TiposDeCuenta book, for a simple lookup list.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_TiposDeCuentaDAL
    Public Const BookName As String = "TiposDeCuenta"

#Region "Lectura de Maestras Simples"
#Region "Map/DataTable"
    Public Function GetSimpleHelpTable() As DataTable
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}.GetHeaderTableName("TiposDeCuenta")

            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0},{1},{2} FROM {3}", "consecutivo", "TipoCuenta", "nombre", HeaderTableName), [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            ' The error is written to the console and rethrown as a plain Exception carrying only
            ' the original message, prefixed with the method name.
            Console.WriteLine(String.Format("Error en GetSimpleHelpTable: {0}", ex.Message))
            Throw New Exception(String.Format("Error en GetSimpleHelpTable: {0}", ex.Message))
        End Try
    End Function

#End Region
#End Region
End Class
End Namespace
