' Returns the consecutivo and nombre columns of every row in the table that CLS_MAESTRA resolves
' for the eTipoMovimiento book, as a DataTable for a simple lookup list.
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_TipoMovimientosDAL
    Public Const BookName As String = "eTipoMovimiento"
    Public Const HeaderTableName As String = "eTipoMovimiento"

#Region "Lectura de Maestras Simples"
#Region "Map/DataTable"

    Public Function GetSimpleHelpTable() As DataTable
        Try
            ' The query uses this run-time lookup, which hides the class constant of the same name
            ' inside the method.
            Dim HeaderTableName As String = New CLS_MAESTRA With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}.GetHeaderTableName("eTipoMovimiento")

            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0},{1} FROM {2}", "consecutivo", "nombre", HeaderTableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en GetSimpleHelpTable: {0}", ex.Message))
            Throw New Exception(String.Format("Error en GetSimpleHelpTable: {0}", ex.Message))
        End Try
    End Function

#End Region
#End Region
End Class
End Namespace
