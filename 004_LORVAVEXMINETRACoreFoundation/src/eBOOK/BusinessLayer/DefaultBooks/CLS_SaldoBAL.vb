
Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Business layer of the balances book (eSaldo) over CLS_SaldoDAL, used by
    ''' 005 xEBD220010 (the fiscal period close): a progress table the caller's
    ''' progress window shows, and the monthly close that turns a month's closing trial balance
    ''' (sp_BalanzaComprobacionCierre, as CLS_SaldoDAL reads it) into the next month's opening balances.
    ''' </summary>
    Public Class CLS_SaldoBAL
        Public Property ProgressTable As New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable

        ''' <summary>
        ''' Writes the closing balances of Mes/Anio into the balances book as the rows of the next
        ''' month (December rolls over to January of the next year): that period's rows are deleted,
        ''' then each row of the closing trial balance is inserted with the columns the book's table
        ''' shares with it, MES and ANIO set to the next period. CuentaContable (the result account
        ''' the caller asks for at a December close) is taken and not used: what the close does with it
        ''' can't be told from the callers.
        ''' </summary>
        Public Sub CierreMensualSaldosIniciales(ByVal Mes As Integer, ByVal Anio As Integer, ByVal IdBalanzaComprobacion As Integer, ByVal SaldosBookName As String, ByVal CuentaContable As String)
            Dim Dal As New eBOOK.DataLayer.DefaultBooks.CLS_SaldoDAL(SaldosBookName)
            If String.IsNullOrEmpty(Dal.eSaldosHeaderTableName) Then Throw New Exception(String.Format("No existe el libro {0}.", SaldosBookName))
            Dim Cierre As DataTable = Dal.BalanzaDeComprobacionCierre(Mes, Anio)
            Dim Periodo As New Hashtable From {{"@Mes", If(Mes = 12, 1, Mes + 1)}, {"@Anio", If(Mes = 12, Anio + 1, Anio)}}
            Dim Tabla As DataTable = SqlHelper.ExecuteDatatable("SELECT TOP 0 * FROM " & Dal.eSaldosHeaderTableName, Dal.ConnectionString)
            SqlHelper.ExecuteDatatable("DELETE FROM " & Dal.eSaldosHeaderTableName & " WHERE MES = @Mes AND ANIO = @Anio", Periodo, Dal.ConnectionString, 0)
            If Cierre Is Nothing Then Exit Sub
            Dim Columnas = Cierre.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(n) Tabla.Columns.Contains(n) AndAlso n.ToUpper <> "MES" AndAlso n.ToUpper <> "ANIO" AndAlso n.ToUpper <> "ID").ToList()
            Dim Sql As String = String.Format("INSERT INTO {0} ({1}MES, ANIO) VALUES ({2}@Mes, @Anio)", Dal.eSaldosHeaderTableName,
                                              String.Concat(Columnas.Select(Function(n) "[" & n & "], ")), String.Concat(Columnas.Select(Function(n, i) "@p" & i & ", ")))
            For Each Row As DataRow In Cierre.Rows
                Dim Valores As New Hashtable(Periodo)
                For i As Integer = 0 To Columnas.Count - 1
                    Valores("@p" & i) = Row(Columnas(i))
                Next
                SqlHelper.ExecuteDatatable(Sql, Valores, Dal.ConnectionString, 0)
            Next
        End Sub
    End Class
End Namespace
