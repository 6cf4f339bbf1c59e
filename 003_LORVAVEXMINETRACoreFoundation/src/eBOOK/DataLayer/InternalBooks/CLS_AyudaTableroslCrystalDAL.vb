' Returns the rows of the AyudaTablerosCrystal book for one help filter, ordered by MENU_ORDEN.
' The shared method resolves the table name through Functions.GetHeaderTableName with the global
' system connection string and runs the query on that same string.
Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_AyudaTableroslCrystalDAL

#Region "Constantes"

        Public Const BookName As String = "AyudaTablerosCrystal"
#End Region
#Region "GetHelp"

        Public Shared Function GetSimpleHelpTable(ByVal idfiltro As Integer) As DataTable
            Try
                Dim headerTable As String = Functions.GetHeaderTableName("AyudaTablerosCrystal", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Dim strHeaderTable As String = headerTable
                ' An empty table name raises an explicit exception, which the Catch below rewraps
                ' with the "Error obteniendo Ayuda" prefix like any query failure.
                If Not String.IsNullOrEmpty(strHeaderTable) Then
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM  {0} WHERE AyudaId = {1} ORDER BY {2}",
                            strHeaderTable, idfiltro, "MENU_ORDEN "), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Else
                    Throw New Exception("No se pudo obtener el Nombre de la tabla de AyudaTableros Crystal")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo Ayuda / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
