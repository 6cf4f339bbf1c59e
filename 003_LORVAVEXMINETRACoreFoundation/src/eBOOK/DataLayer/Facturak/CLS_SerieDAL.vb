' Reads the series catalog kept in the header table of the eFactNC book. One query lists the
' distinct book ids that have series; another lists the series not yet present in the ePAG book's
' header table. The constructor takes its connection string from the global configuration when one
' is set.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Datasets
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.Facturak

Namespace eBook.DataLayer.Facturak
    Public Class CLS_SerieDAL
        ''' <summary>
        ''' Logical book name of the series catalog; CLS_MAESTRA resolves it to the physical header
        ''' table.
        ''' </summary>
        Private BookName As String = "eFactNC"
        Public Property ConnectionString As String
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        'Saber que book tiene series

        Public Function GetSeriesBookIds() As ArrayList
            Dim _catalogHeaderTable As String = (New Datalayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)

            Dim tableName As String = _catalogHeaderTable

            ' Distinct keeps each book id once even if it owns many series, so the result can
            ' drive one query per book, as CLS_OperacionDAL.GetComprobantesXContabilizar does.
            Dim seriesTable As DataTable = SqlHelper.ExecuteDatatable($"Select Distinct BookId from {tableName}", ConnectionString)

            Dim bookIds As New ArrayList

            ' An empty catalog, or a Nothing result, returns an empty ArrayList rather than
            ' Nothing.
            If seriesTable IsNot Nothing AndAlso seriesTable.Rows.Count > 0 Then
                For Each row As DataRow In seriesTable.Rows
                    bookIds.Add(row.Item("BookId"))
                Next
            End If

            Return bookIds
        End Function

        Public Function GetSeriesPAG() As DataTable
            Dim maestra As New Datalayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim _catalogHeaderTable As String = maestra.GetHeaderTableName(BookName)
            ' Both header tables are resolved through the same CLS_MAESTRA instance: the catalog
            ' table and the ePAG table.
            Dim _catalogHeaderTablePAG As String = maestra.GetHeaderTableName("ePAG")

            Dim tableName As String = _catalogHeaderTable
            Dim pagTableName As String = _catalogHeaderTablePAG

            ' Series are compared after trimming both sides, so " A " in the catalog matches "A"
            ' in ePAG and is left out. The returned Serie values are trimmed as well.
            Dim series As DataTable = SqlHelper.ExecuteDatatable($"Select Distinct LTRIM(RTRIM(Serie)) as Serie from {tableName} where LTRIM(RTRIM(Serie)) not in (SELECT distinct LTRIM(RTRIM(Serie)) FROM {pagTableName})", ConnectionString)

            Return series

        End Function


    End Class
End Namespace
