' Supplies the distinct years held in the Anios book for help lookups. Its shared method resolves
' the table name through Functions.GetHeaderTableName and queries with the global system
' connection string, so no instance setup is needed.
Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_AniosDAL

#Region "Constantes"

        Public Const BookName As String = "Anios"

#End Region

#Region "GetHelp"

        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Dim headerTable As String = Functions.GetHeaderTableName("Anios", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                ' Grouping by Anio returns each year once, in ascending order.
                Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT {0} FROM {1} GROUP BY {0} ORDER BY {0}",
                            "Anio", headerTable, "Anio"), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo Ayuda / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
