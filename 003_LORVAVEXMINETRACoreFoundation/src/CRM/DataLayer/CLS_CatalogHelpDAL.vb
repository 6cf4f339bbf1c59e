Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace CRM.DataLayer

    ''' <summary>
    ''' The help table of a CRM catalogue book: its header key (CVE_ENC) and one text column, in
    ''' that order, as the look-ups of the client forms read them. Used by CLS_CoreBusiness_BAL,
    ''' CLS_MarketSegmentBAL and CLS_StatusBAL.
    ''' </summary>
    Public Class CLS_CatalogHelpDAL

        Public Shared Function GetSimpleHelpTable(ByVal BookName As String, ByVal TextField As String) As DataTable
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headertable) Then Throw New Exception($"GetheadertableName devuelve un valor nulo, no se pudo obtener el nombre del header table name para el libro {BookName}")
            Return DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT CVE_ENC, [{0}] FROM {1} ORDER BY [{0}]", TextField, headertable), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        End Function

    End Class

End Namespace
