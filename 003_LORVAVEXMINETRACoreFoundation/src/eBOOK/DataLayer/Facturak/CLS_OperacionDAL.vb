' Builds, for a given year and month, a single list of documents not yet posted to accounting
' across several books. It does this by joining one SELECT per book header table with UNION. The
' constructor takes its connection string from the global configuration when one is set.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.Facturak
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Datasets

Namespace eBook.DataLayer.Facturak
    Public Class CLS_OperacionDAL

        Public Property ConnectionString As String

        ''' <summary>The filter of documents not yet posted to accounting (no Contabilizacion mark); inferred from its name.</summary>
        Private Const DocumentosPorContabilizar As String = "AND ISNULL(Contabilizacion, 0) = 0"


        Public Sub New()


            If [GLOBAL].CONFIG IsNot Nothing Then
                If (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub


        Public Function GetComprobantesXContabilizar(ByVal BookIds As ArrayList, AnioProceso As Integer, MesProceso As Integer) As DataTable
            Dim query As String = String.Empty
            For Each BookId As Integer In BookIds
                Dim _headerTableName As String = (New Datalayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookId)

                ' "UNION " is prefixed only once the query already has text. For books 5 and 7
                ' this yields "Select … from T5 WHERE … UNION Select … from T7 WHERE …". UNION
                ' drops duplicate rows, and every header table must expose the same selected
                ' columns for the union to run.
                query &= IIf(Not String.IsNullOrEmpty(query), "UNION ", String.Empty) & "Select Id, Serie, Folio,NomClienteProveedor, RFCClienteProveedor,Operacion,Fha,RF, Debe as Total ,NumeroProceso, Mes, Anio,  Contabilizacion ,Comentario, NumDOK DoctoOrigen from " & _headerTableName & " WHERE Anio = " & AnioProceso & " and Mes = " & MesProceso & (" " & DocumentosPorContabilizar)

            Next

            Return SqlHelper.ExecuteDatatable(query, ConnectionString)

        End Function

    End Class
End Namespace
