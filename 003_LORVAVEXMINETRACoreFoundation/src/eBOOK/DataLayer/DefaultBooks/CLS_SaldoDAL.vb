' Serves balance (saldo) data for an accounting book. Each constructor takes the system connection
' string from the global configuration when one is set. The id and name constructors also ask
' CLS_Conf_Bloq for the book's name, id and header table. BalanzaDeComprobacion and
' BalanzaDeComprobacionCierre run trial-balance stored procedures against the global connection
' string. GetSaldosInvert reads a per-book, per-year view through the instance ConnectionString.
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer.DefaultBooks

    Public Class CLS_SaldoDAL

        Public Const BookName As String = "eSaldo"
        Public Const HeaderTableName As String = "eSaldo"

        Public Property ConnectionString As String

        Public Property IdBookSaldos As Integer

        Public Property eSaldosBookName As String

        Public Property eSaldosHeaderTableName As String

        ''' <summary>
        ''' Book metadata is looked up only for a positive id; otherwise the name properties stay
        ''' Nothing. ConnectionString stays Nothing when no configuration or connection string
        ''' exists.
        ''' </summary>
        Public Sub New(ByVal pIdBookPolizas As Integer)

            IdBookSaldos = pIdBookPolizas

            If Not [GLOBAL].CONFIG Is Nothing Then

                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If

            If IdBookSaldos > 0 Then

                With New CLS_Conf_Bloq() With {.ConnectionString = ConnectionString}

                    With .GetBook(IdBookSaldos)
                        eSaldosBookName = .Name
                        eSaldosHeaderTableName = .HeaderTableName
                    End With
                End With

            End If

        End Sub
        Public Sub New(ByVal SaldosBookName As String)

            If Not [GLOBAL].CONFIG Is Nothing Then

                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If

            If Not String.IsNullOrEmpty(SaldosBookName) Then

                With New CLS_Conf_Bloq With {.ConnectionString = ConnectionString}

                    ' A name containing a hyphen gets the current year appended, so "A-B" becomes
                    ' "A-B [year]". That suffixed form is both looked up and stored in
                    ' eSaldosBookName.
                    If SaldosBookName.IndexOf("-") > -1 Then
                        SaldosBookName = String.Format("{0} [{1}]", SaldosBookName, Now.Year)
                    End If

                    With .GetBook(SaldosBookName)
                        IdBookSaldos = .Id
                        eSaldosBookName = SaldosBookName
                        eSaldosHeaderTableName = .HeaderTableName
                    End With

                End With
            End If

        End Sub

        ''' <summary>
        ''' No book is resolved here, so IdBookSaldos stays 0 and the book name properties stay
        ''' Nothing.
        ''' </summary>
        Public Sub New()

            If Not [GLOBAL].CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If

        End Sub
        Public Function BalanzaDeComprobacion(ByVal Mes As Integer, ByVal Anio As Integer, ByVal Sp_BalanzaComprobacion As String) As DataTable
            Dim count As Integer = 0
            ' Counts the columns that information_schema lists for a table named like the
            ' procedure argument. Single quotes are doubled so the name stays inside the SQL
            ' literal.
            Dim dataTableC As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select column_name, table_name, data_type FROM information_schema.columns where table_name='" + If(Sp_BalanzaComprobacion, String.Empty).Replace("'", "''") + "'", [GLOBAL].CONFIG.SystemConnectionString)
            If dataTableC IsNot Nothing Then count = dataTableC.Rows.Count
            Dim ht = New Hashtable
            ht.Add("mes", Mes)
            ht.Add("anio", Anio)
            ' The remaining parameters always carry neutral defaults: an empty string or zero.
            ht.Add("filter", String.Empty)
            ht.Add("Lotes_Cancelados", 0)
            ht.Add("Lotes_No_Conciliados", 0)
            ht.Add("Poliza_Tipo", String.Empty)
            ht.Add("Descripcion_Poliza_Tipo", String.Empty)
            ' Only when exactly eight columns are found is an extra empty TE_Clave parameter
            ' added.
            If count = 8 Then
                ht.Add("TE_Clave", String.Empty)
            End If
            ' VB string equality treats Nothing as empty, so both Nothing and "" fall back to
            ' sp_SaldoporCuenta.
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.GetTableFromStoredProcedure(CStr(IIf(Sp_BalanzaComprobacion = String.Empty, "sp_SaldoporCuenta", String.Format("{0}", Sp_BalanzaComprobacion))), ht, [GLOBAL].CONFIG.SystemConnectionString)
        End Function

        Public Function BalanzaDeComprobacionCierre(ByVal Mes As Integer, ByVal Anio As Integer) As DataTable
            Dim ht As New Hashtable
            ht.Add("mes", Mes)
            ht.Add("anio", Anio)
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.GetTableFromStoredProcedure("sp_BalanzaComprobacionCierre", ht, [GLOBAL].CONFIG.SystemConnectionString)
        End Function

        Public Function GetSaldosInvert(ByVal BookName As String, ByVal anioPoliza As Integer)

            ' The view name is built from the book name and the year. For book "eSaldo" and year N
            ' it reads vw_CLC_FPolizaLinesInvert_Saldos_eSaldo_N. Closing brackets are doubled so
            ' the name stays inside the bracketed identifier.
            Dim sql = String.Format("Select * From [vw_CLC_FPolizaLinesInvert_Saldos_{0}_{1}]", If(BookName, String.Empty).Replace("]", "]]"), anioPoliza)

            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)

        End Function

    End Class
End Namespace
