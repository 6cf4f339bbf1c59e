Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' Builds SQL text for accounting voucher rows and runs it against the voucher tables under the
''' [ePoliza] schema. Both Save overloads follow the same path: assign a folio if no row has one,
''' check the voucher with PolizaEsValida, then join one Insert or Update statement per row into a
''' single batch and run it inside one transaction. ConnectionString, IdBookPolizas and
''' HeaderTableName must be set, by a constructor or by hand, before any SQL is built.
''' </summary>
Public Class CLS_PolizaDAL
	Public Const ePolizaBookName As String = "ePoliza"
	Public Const ePolizaHeaderTableName As String = "ePoliza"
	''' <summary>
	''' Taken from the global configuration by every constructor when one is available. Otherwise it
	''' stays Nothing until the caller sets it.
	''' </summary>
	Public Property ConnectionString As String
	''' <summary>
	''' Written into the BookId column of each inserted row. It stays 0 when the book cannot be
	''' resolved.
	''' </summary>
	Public Property IdBookPolizas As Integer
	''' <summary>
	''' Set by the string constructor to the name it looked up, which may be the rewritten
	''' "ePoliza.…accounting" form.
	''' </summary>
	Public Property BookName As String = "ePoliza"
	''' <summary>
	''' Used as the table name inside [ePoliza].[…] by Insert and Update. ActualizaPolizasExistentes
	''' appends "invert" to it. It keeps the default "ePoliza" unless a book lookup replaces it.
	''' </summary>
	Public Property HeaderTableName As String = "ePoliza"

	' Pieces of the statements that Insert and Update build, inferred from their use there: a quoted text value,
	' SQL's NULL, and the date format of the date values (an unset Date, formatted, is DefaultDate and goes as NULL).
	Private Const SQLSTRING As String = "'{0}'"
	Private Const NULLSTRING As String = "NULL"
	''' <summary>
	''' DefaultDate is computed once, as Date.MinValue in the eight-digit year-month-day format
	''' ("00010101"). Insert and Update compare each formatted date against it.
	''' </summary>
	Private NotInheritable Class CULTUREDATA
		Public Const DateFormat As String = "yyyyMMdd"
		Public Shared ReadOnly DefaultDate As String = Date.MinValue.ToString(DateFormat)
	End Class

	''' <summary>
	''' Constructor, si se instancia sin parametros se utiliza el
	''' nombre y el header por default. debe setear estas propiedades manualmente que se requiera otro libro
	''' </summary>
	Public Sub New()
		' A missing configuration, or an empty connection string in it, leaves ConnectionString
		' unset. It is not treated as an error.
		If [GLOBAL].CONFIG IsNot Nothing Then
			If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
				Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
			End If
		End If
	End Sub

	''' <summary>
	''' Resolves the book by numeric id through CLS_Conf_Bloq and takes its name and header table
	''' from that lookup.
	''' </summary>
	Public Sub New(ByVal pIdBookPolizas As Integer)
		Me.IdBookPolizas = pIdBookPolizas
		If [GLOBAL].CONFIG IsNot Nothing Then
			If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
				Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
			End If
		End If
		' An id of 0 or less skips the lookup, so the default "ePoliza" name and header table are
		' kept.
		If Me.IdBookPolizas > 0 Then
			Dim book As CLS_BookInfo
			Dim bloqueoDAL As New CLS_Conf_Bloq
			' The lookup object gets this instance's connection string, so the configuration must
			' have been read just above for it to have one.
			bloqueoDAL.ConnectionString = Me.ConnectionString
			book = bloqueoDAL.GetBook(Me.IdBookPolizas)
			Me.BookName = book.Name
			Me.HeaderTableName = book.HeaderTableName
		End If

	End Sub

	''' <summary>
	''' Resolves the book by name. Names containing "Polizas" are first rewritten into the ePoliza
	''' accounting form.
	''' </summary>
	Public Sub New(ByVal PolizasBookName As String)

		If [GLOBAL].CONFIG IsNot Nothing Then
			If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
				Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
			End If
		End If
		If Not String.IsNullOrEmpty(PolizasBookName) Then
			Dim book As CLS_BookInfo
			Dim bloqueoDAL As New CLS_Conf_Bloq
			bloqueoDAL.ConnectionString = Me.ConnectionString
			' The match is case-sensitive. For example, "Polizas" becomes
			' "ePoliza.Polizasaccounting", while "polizas" is looked up unchanged.
			If PolizasBookName.IndexOf("Polizas") > -1 Then
				PolizasBookName = String.Format("ePoliza.{0}accounting", PolizasBookName)
			End If
			book = bloqueoDAL.GetBook(PolizasBookName)
			' BookName takes the possibly rewritten name even when no book is found. In that case
			' IdBookPolizas stays 0 and HeaderTableName stays "ePoliza".
			Me.BookName = PolizasBookName
			If book IsNot Nothing Then
				Me.IdBookPolizas = book.Id
				Me.HeaderTableName = book.HeaderTableName
			End If
		End If

	End Sub



	''' <summary>
	''' Returns the summed balance for a client account whose SerieReferencia column equals
	''' NumeroReferencia. It yields 0 when nothing matches or the result is not numeric.
	''' </summary>
	Public Function GetSaldoFactura(CveCtaCliente As String, NumeroReferencia As String) As Decimal
		Dim sql As String
		Dim SaldoActual As Decimal
		' ISNULL around SUM makes an empty match come back as 0 rather than NULL. Single quotes in
		' both inputs are doubled before being placed inside the quoted literals.
		sql = String.Format("select ISNULL(SUM(CxC_Saldos.Saldo),0) FROM CxC_Saldos WHERE CxC_Saldos.CveCtaCliente='{0}'AND CxC_Saldos.SerieReferencia='{1}'", Replace(CveCtaCliente, "'", "''"), Replace(NumeroReferencia, "'", "''"))
		Dim res As Object = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
		' A result that is Nothing, or not numeric such as DBNull, leaves SaldoActual at its
		' default of 0. A numeric result is converted implicitly to Decimal.
		If res IsNot Nothing Then
			If IsNumeric(res) Then
				SaldoActual = res
			End If
		End If
		Return SaldoActual
	End Function


	''' <summary>
	''' Narrows the balance lookup by series and number. It reads the Saldo column directly, with no
	''' SUM or ISNULL, so unlike the two-argument overload there is no aggregation.
	''' </summary>
	Public Function GetSaldoFactura(CveCtaCliente As String, SerieReferencia As String, NumeroReferencia As String) As Decimal
		Dim sql As String
		Dim SaldoActual As Decimal
		sql = String.Format("select Saldo FROM [CxC_Saldos] WHERE [CxC_Saldos].CveCtaCliente='{0}'AND CxC_Saldos.SerieReferencia='{1}' AND CxC_Saldos.NumReferencia='{2}'", Replace(CveCtaCliente, "'", "''"), Replace(SerieReferencia, "'", "''"), Replace(NumeroReferencia, "'", "''"))

		Dim res As Object = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
		' No matching row, or a NULL Saldo, fails these checks and the method returns 0.
		If res IsNot Nothing Then
			If IsNumeric(res) Then
				SaldoActual = res
			End If
		End If


		Return SaldoActual
	End Function


	''' <summary>
	''' Looks up the numPoliza of another voucher that carries the given UUID, excluding
	''' PolizaAIgnorar and rows whose numPoliza is NULL.
	''' </summary>
	Public Function GetPolizaDelUUID(ByVal PolizaAIgnorar As String, ByVal UUID As String) As String
		Dim query As String

		' The placeholders are in reverse order: {1} takes the UUID and {0} takes the voucher to
		' ignore. This matches the argument order in the Format call below.
		query = "SELECT numPoliza " +
							"FROM [ePoliza].accounting" +
						   " WHERE (UUID = '{1}') AND (numPoliza <> '{0}' AND numPoliza IS NOT NULL)"
		' CStr of a Nothing scalar gives Nothing, so callers see Nothing when no other voucher has
		' this UUID.
		Return CStr(SqlHelper.ExecuteScalar(String.Format(query, Replace(PolizaAIgnorar, "'", "''"), Replace(UUID, "'", "''")), Me.ConnectionString))

	End Function

	''' <summary>
	''' Reads every column of the "invert" table for one year and month of FechaPoliza. The function
	''' declares no return type, so it returns whatever ExecuteDatatable produces, typed as Object.
	''' </summary>
	Public Function getPolizasInvert(ByVal tableName As String, ByVal anio As Integer, ByVal mes As Integer)
		Dim query As String

		' The table name is built by appending "invert" to tableName inside brackets. For example,
		' "accounting" reads [ePoliza].[accountinginvert]. anio and mes are written as plain
		' integers.
		query = "SELECT * FROM [ePoliza].[{0}invert] WHERE year(FechaPoliza)={1} AND month(FechaPoliza)={2}"

		Return SqlHelper.ExecuteDatatable(String.Format(query, tableName, anio, mes), Me.ConnectionString)
	End Function



	''' <summary>
	''' Saves the voucher rows on a connection and transaction of its own and returns the folio it
	''' generated. It returns an empty string when the rows already carried one.
	''' </summary>
	Public Function Save(ByVal DetalleDePoliza As List(Of EntityObjects.DefaultBooks.CLS_PolizaInfo), Optional ByVal PolizasExistentes As List(Of CLS_PolizaInfo) = Nothing) As String
		Dim returnFolio As String = String.Empty
		Using cnn As New SqlClient.SqlConnection(Me.ConnectionString)
			Dim cmd As New SqlClient.SqlCommand
			cnn.Open()
			' Serializable isolation covers the folio script, the invert updates and the row batch
			' together. A later failure therefore undoes the folio assignment as well.
			Dim tran As SqlTransaction = cnn.BeginTransaction(IsolationLevel.Serializable)
			Try
				' Folio generation is skipped if any single row already has a folio above 0. When
				' it runs, DetalleDePoliza(0) is read, so an empty or Nothing list fails here,
				' inside the Try, and is rolled back and rethrown.
				If Not RegistrosTienenFolioPoliza(DetalleDePoliza) Then
					Dim folioDAL As New CLS_MatriculaDal
					folioDAL.ConnectionString = Me.ConnectionString
					Dim folioPoliza As String = "[MARKER-S]SELECT {0}[MARKER-S]"
					' Only IdCapturaContable, or an empty string when it is 0 or less, fills the
					' {0} slot. The year is cut at position 2 (2023 gives "23") and a month below
					' 10 is padded (7 gives "07").
					Dim script2 As String = String.Format(folioPoliza, IIf(DetalleDePoliza(0).IdCapturaContable > 0, DetalleDePoliza(0).IdCapturaContable, String.Empty), DetalleDePoliza(0).AnioProceso.ToString.Substring(2), IIf(DetalleDePoliza(0).MesProceso < 10, "0" + DetalleDePoliza(0).MesProceso.ToString, DetalleDePoliza(0).MesProceso.ToString))
					Using cmdFol As New SqlCommand(folioDAL.GetOrCreateFolioScript(script2), cnn, tran)
						returnFolio = CStr(cmdFol.ExecuteScalar)
					End Using
					For Each detalle In DetalleDePoliza
						' Every row receives the same folio, which keeps the single-folio check in
						' PolizaEsValida satisfied.
						detalle.FolioPoliza = CInt(returnFolio)
					Next
				End If

				' The invert-table updates run before validation. A voucher that then fails
				' validation throws, and the Catch rolls these updates back too.
				If PolizasExistentes IsNot Nothing AndAlso PolizasExistentes.Count > 0 Then
					Using cmdPolizas As New SqlCommand(ActualizaPolizasExistentes(PolizasExistentes), cnn, tran)
						cmdPolizas.ExecuteScalar()
					End Using
				End If

				Dim sb As New StringBuilder()

				' Only inserted rows take a movement number. For rows with Id 0, 5, 0, the inserts
				' get NumMovto 1 and 2, and the update leaves its NumMovto as stored.
				Dim noMovimiento As Integer = 1
				' Validation comes after the folio is assigned, so the folio-consistency check
				' sees the newly stamped values.
				If PolizaEsValida(DetalleDePoliza) Then

					For Each BookDetalleInfo1 As CLS_PolizaInfo In DetalleDePoliza
						' Id 0 marks a new row. Any other Id is treated as an existing imprts_id
						' and updated in place.
						If BookDetalleInfo1.Id = 0 Then
							sb.AppendLine(Insert(BookDetalleInfo1, noMovimiento))
							noMovimiento = noMovimiento + 1
						Else
							sb.AppendLine(Update(BookDetalleInfo1))
						End If
					Next

				Else
					Throw New Exception("La póliza no está cuadrada o contiene datos inválidos. Verifique los datos e intente nuevamente.")
				End If

				Dim script As String = sb.ToString

				' All statements are sent as one batch in a single command bound to the same
				' transaction as the folio script.
				cmd.Transaction = tran
				cmd.CommandText = 1
				cmd.CommandText = sb.ToString

				cmd.Connection = cnn
				cmd.ExecuteNonQuery()

				' The transaction is committed only after the entire batch has executed. Partial
				' saves are never committed.
				tran.Commit()
			Catch ex As Exception
				' Any error, including validation failures, is rolled back and rethrown as a new
				' Exception that carries only the original message.
				tran.Rollback()
				Throw New Exception(String.Format("Ha ocurrido un error al intentar salvar el registro de BookBalanzaInfo.  Detalle: {0}", ex.Message))
			Finally
				' Finally disposes the transaction and closes the connection on both the success
				' and the failure path. The Using block then disposes the connection.
				tran.Dispose()
				cnn.Close()
			End Try


		End Using
		' This holds the folio text produced by the folio script, or the initial empty string when
		' the rows already had a folio.
		Return returnFolio
	End Function

	''Guardado usando una transaccion que se inicio desde afuera del DAL
	Public Function Save(ByVal DetalleDePoliza As List(Of CLS_PolizaInfo), ByVal Transaction As CLS_SqlCommandWithTransaction) As String
		' Works like the other Save, but on a transaction owned by the caller. It does not commit,
		' and it does not apply PolizasExistentes.
		Dim returnFolio As String = String.Empty
		Try
			' Here validation runs before any folio is generated, so an invalid voucher never
			' consumes a folio.
			If Me.PolizaEsValida(DetalleDePoliza) Then
				' Once validation has passed, the list is known to be non-empty, so
				' DetalleDePoliza(0) is safe to read here.
				If Not RegistrosTienenFolioPoliza(DetalleDePoliza) Then
					Dim folioDAL As New CLS_MatriculaDal
					folioDAL.ConnectionString = Me.ConnectionString
					Dim folioPoliza As String = "[MARKER-S]SELECT {0}[MARKER-S]"
					Dim script2 As String = String.Format(folioPoliza, IIf(DetalleDePoliza(0).IdCapturaContable > 0, DetalleDePoliza(0).IdCapturaContable, String.Empty), DetalleDePoliza(0).AnioProceso.ToString.Substring(2), IIf(DetalleDePoliza(0).MesProceso < 10, "0" + DetalleDePoliza(0).MesProceso.ToString, DetalleDePoliza(0).MesProceso.ToString))
					' The folio script runs through the caller's transaction, so it shares that
					' transaction's connection and isolation.
					returnFolio = CStr(Transaction.ExecuteScalar(folioDAL.GetOrCreateFolioScript(script2)))
					For Each detalle In DetalleDePoliza
						detalle.FolioPoliza = CInt(returnFolio)
					Next
				End If
				Dim sb As New StringBuilder()

				Dim noMovimiento As Integer = 1
				' Movement numbering follows the same rule as the other overload: it counts only
				' rows with Id 0, starting at 1.
				For Each BookDetalleInfo1 As CLS_PolizaInfo In DetalleDePoliza
					If BookDetalleInfo1.Id = 0 Then
						sb.AppendLine(Insert(BookDetalleInfo1, noMovimiento))
						noMovimiento = noMovimiento + 1
					Else
						sb.AppendLine(Update(BookDetalleInfo1))
					End If
				Next

				' ExecuteScalar is used only to run the batch. Its result is discarded.
				Transaction.ExecuteScalar(sb.ToString)
			Else
				Throw New Exception("La póliza no está cuadrada o contiene datos inválidos. Verifique los datos e intente nuevamente.")
			End If


		Catch ex As Exception
			' On any failure this method rolls back the caller's transaction before rethrowing, so
			' the caller receives a transaction that has already been rolled back.
			Transaction.RollBackTransaction()
			Throw New Exception(String.Format("Ha ocurrido un error al intentar salvar el registro de BookBalanzaInfo.  Detalle: {0}", ex.Message))
		End Try
		Return returnFolio
	End Function


	''' <summary>
	''' Returns one INSERT statement for a single row. NumeroDemovimiento becomes its NumMovto
	''' value.
	''' </summary>
	Public Function Insert(ByVal PolizaDetalleInfo As CLS_PolizaInfo, ByVal NumeroDemovimiento As Integer) As String
		Dim sqlColumns As String = String.Empty
		' Column names are appended in a fixed order that the value strings below must follow
		' exactly. Adding a column means adding it at the same position in both lists.
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, ", "[Activo]", "[BookId]", "[LastUpdate]", "[UserCapture]")
		sqlColumns += String.Format("{0}, {1}, {2}, ", "[CveCargaCxC]", "[CveExportacion]", "[Observaciones]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[CveEmpresa]", "[CveBusqueda1]", "[CveBusqueda2]", "[Estatus]", "[CveCtaContable]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[CveDepartamento]", "[SerieReferencia]", "[EstatusDet]", "[TipoMovimiento]", "[CveFlujo]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, ", "[RFCxml]", "[versPoliza]", "[Moneda]", "[DescripCuenta]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[ReferenciaMovto]", "[ReferPoliza]", "[UUIDxml]", "[FechaPoliza]", "[FechaMovto]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[FechaDocumento]", "[FolioPoliza]", "[NumPoliza]", "[IdCapturaContable]", "[NumMovto]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[Cargo]", "[Credito]", "[NumReferencia]", "[MesProceso]", "[AnioProceso]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[MesSinfExport]", "[INV_TipoDoc]", "[INV_NoDoc]", "[INV_IdSupplier]", "[IdGuardata]")
		sqlColumns += String.Format("{0}, {1}, {2}, {3}, {4}, ", "[MontoXML]", "[IdGrupoXMLs]", "[IdProcesoImportacion]", "[Paridad]", "[CopaConceptoServicio]")
		sqlColumns += String.Format("{0}, {1}", "[ManuallyCreated]", "[MotivoEdicion]")
		Dim sqlValues As String = String.Empty

		' Activo is always 1, BookId comes from IdBookPolizas, LastUpdate is the server's
		' GETDATE(), and UserCapture takes the current user's initials in quotes.
		sqlValues += String.Format("{0}, {1}, {2}, '{3}', ", "1", _
								   IdBookPolizas, _
								   "GETDATE()", _
								   LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales)
		' CveCargaCxC and CveExportacion are inserted as 0 and Observaciones as an empty string.
		' None of them is taken from the row.
		sqlValues += String.Format("{0}, {1}, {2}, ", "0", _
								   "0", _
								   "''")

		' Text fields pass through sqlEscape and are wrapped in single quotes. A field that is
		' Nothing becomes NULL, while an empty string becomes ''.
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.CveEmpresa IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveEmpresa)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.CveBusqueda1 IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda1)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.CveBusqueda2 IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda2)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.Estatus IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.Estatus)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.CveCtaContable IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveCtaContable)), NULLSTRING))
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.CveDepartamento IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveDepartamento)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.SerieReferencia IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.SerieReferencia)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.EstatusDet IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.EstatusDet)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.TipoMovimiento IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.TipoMovimiento)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.CveFlujo IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveFlujo)), NULLSTRING))
		sqlValues += String.Format("{0}, {1}, {2}, {3}, ", IIf(PolizaDetalleInfo.RFCxml IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.RFCxml)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.versPoliza IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.versPoliza)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.Moneda IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.Moneda)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.DescripCuenta IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.DescripCuenta)), NULLSTRING))
		' Each date is formatted as eight digits. A date equal to DefaultDate, meaning an unset
		' Date, is written as NULL; any other date is written quoted.
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.ReferenciaMovto IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.ReferenciaMovto)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.ReferPoliza IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.ReferPoliza)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.UUIDxml IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.UUIDxml)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.FechaPoliza.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaPoliza.ToString(CULTUREDATA.DateFormat)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.FechaMovto.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaMovto.ToString(CULTUREDATA.DateFormat)), NULLSTRING))
		' Numeric fields such as FolioPoliza and IdCapturaContable are written as their literal
		' values. NumPoliza is also written without quotes when it is set.
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.FechaDocumento.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaDocumento.ToString(CULTUREDATA.DateFormat)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.FolioPoliza.ToString IsNot Nothing, PolizaDetalleInfo.FolioPoliza, NULLSTRING), _
								   IIf(PolizaDetalleInfo.NumPoliza IsNot Nothing, PolizaDetalleInfo.NumPoliza, NULLSTRING), _
								   IIf(PolizaDetalleInfo.IdCapturaContable.ToString IsNot Nothing, PolizaDetalleInfo.IdCapturaContable, NULLSTRING), _
								   NumeroDemovimiento)
		' Cargo and Credito go in through String.Format, so their text follows the current
		' culture's number formatting.
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.Cargo.ToString IsNot Nothing, PolizaDetalleInfo.Cargo, NULLSTRING), _
								   IIf(PolizaDetalleInfo.Credito.ToString IsNot Nothing, PolizaDetalleInfo.Credito, NULLSTRING), _
								   IIf(PolizaDetalleInfo.NumReferencia IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.NumReferencia)), NULLSTRING), _
								   IIf(PolizaDetalleInfo.MesProceso.ToString IsNot Nothing, PolizaDetalleInfo.MesProceso, NULLSTRING), _
								   IIf(PolizaDetalleInfo.AnioProceso.ToString IsNot Nothing, PolizaDetalleInfo.AnioProceso, NULLSTRING))
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.MesSinfExport.ToString IsNot Nothing, PolizaDetalleInfo.MesSinfExport, NULLSTRING), _
								   IIf(PolizaDetalleInfo.INV_TipoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_TipoDoc, NULLSTRING), _
								   IIf(PolizaDetalleInfo.INV_NoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_NoDoc, NULLSTRING), _
								   IIf(PolizaDetalleInfo.INV_IdSupplier.ToString IsNot Nothing, PolizaDetalleInfo.INV_IdSupplier, NULLSTRING), _
								   IIf(PolizaDetalleInfo.IdGuardata.ToString IsNot Nothing, PolizaDetalleInfo.IdGuardata, NULLSTRING))
		' Paridad is written unquoted via ToString, or as NULL when it is Nothing.
		' CopaConceptoServicio is escaped and quoted like the other text fields.
		sqlValues += String.Format("{0}, {1}, {2}, {3}, {4}, ", IIf(PolizaDetalleInfo.MontoXML.ToString IsNot Nothing, PolizaDetalleInfo.MontoXML, NULLSTRING), _
								   IIf(PolizaDetalleInfo.IdGrupoXMLs.ToString IsNot Nothing, PolizaDetalleInfo.IdGrupoXMLs, NULLSTRING), _
								   IIf(PolizaDetalleInfo.IdProcesoImportacion.ToString IsNot Nothing, PolizaDetalleInfo.IdProcesoImportacion, NULLSTRING), _
								   If(PolizaDetalleInfo.Paridad IsNot Nothing, PolizaDetalleInfo.Paridad.ToString(), NULLSTRING), _
								   If(PolizaDetalleInfo.CopaConceptoServicio IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CopaConceptoServicio.ToString())), NULLSTRING))

		' ManuallyCreated is written as 1 or 0. MotivoEdicion is escaped and quoted, or written as
		' NULL.
		sqlValues += String.Format("{0}, {1}", IIf(PolizaDetalleInfo.ManuallyCreated.ToString IsNot Nothing, IIf(PolizaDetalleInfo.ManuallyCreated, 1, 0), NULLSTRING), _
								   If(PolizaDetalleInfo.MotivoEdicion IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.MotivoEdicion)), NULLSTRING))

		' The header table is placed inside the [ePoliza] schema brackets. For example,
		' "accounting" targets [ePoliza].[accounting].
		Dim query As String = "INSERT INTO [ePoliza].[{0}] ({1}) VALUES ({2})"

		Return String.Format(query, HeaderTableName, sqlColumns, sqlValues, IdBookPolizas)

	End Function

	''' <summary>
	''' Returns one UPDATE statement for a stored row, identified by its Id matched against
	''' imprts_id.
	''' </summary>
	Public Function Update(ByVal PolizaDetalleInfo As CLS_PolizaInfo) As String
		Dim sqlValues As String = String.Empty
		' LastUpdate and UserCapture are refreshed on every update. Activo, BookId, NumMovto,
		' CveCargaCxC, CveExportacion, Observaciones and ManuallyCreated are absent from the SET
		' list, so they keep their stored values.
		sqlValues += String.Format("{0}={1}, {2}='{3}', ", "LastUpdate", "GETDATE()", "[UserCapture]", [GLOBAL].gUsuario.Iniciales)
		' Text and date columns follow the same quoting and NULL rules as Insert, so a field that
		' is Nothing clears the stored value.
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[CveEmpresa]", IIf(PolizaDetalleInfo.CveEmpresa IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveEmpresa)), _
																NULLSTRING), _
																"[CveBusqueda1]", IIf(PolizaDetalleInfo.CveBusqueda1 IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda1)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[CveBusqueda2]", IIf(PolizaDetalleInfo.CveBusqueda2 IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda2)), _
																NULLSTRING), _
																"[Estatus]", IIf(PolizaDetalleInfo.Estatus IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.Estatus)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[CveCtaContable]", IIf(PolizaDetalleInfo.CveCtaContable IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveCtaContable)), _
																NULLSTRING), _
																"[CveDepartamento]", IIf(PolizaDetalleInfo.CveDepartamento IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveDepartamento)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[SerieReferencia]", IIf(PolizaDetalleInfo.SerieReferencia IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.SerieReferencia)), _
																NULLSTRING), _
																"[EstatusDet]", IIf(PolizaDetalleInfo.EstatusDet IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.EstatusDet)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[TipoMovimiento]", IIf(PolizaDetalleInfo.TipoMovimiento IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.TipoMovimiento)), _
																NULLSTRING), _
																"[CveFlujo]", IIf(PolizaDetalleInfo.CveFlujo IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CveFlujo)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[RFCxml]", IIf(PolizaDetalleInfo.RFCxml IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.RFCxml)), _
																NULLSTRING), _
																"[versPoliza]", IIf(PolizaDetalleInfo.versPoliza IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.versPoliza)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[Moneda]", IIf(PolizaDetalleInfo.Moneda IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.Moneda)), _
																NULLSTRING), _
																"[DescripCuenta]", IIf(PolizaDetalleInfo.DescripCuenta IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.DescripCuenta)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[ReferenciaMovto]", IIf(PolizaDetalleInfo.ReferenciaMovto IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.ReferenciaMovto)), _
																NULLSTRING), _
																"[ReferPoliza]", IIf(PolizaDetalleInfo.ReferPoliza IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.ReferPoliza)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[UUIDxml]", IIf(PolizaDetalleInfo.UUIDxml IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.UUIDxml)), _
																NULLSTRING), _
																"[FechaPoliza]", IIf(PolizaDetalleInfo.FechaPoliza.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaPoliza.ToString(CULTUREDATA.DateFormat)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[FechaMovto]", IIf(PolizaDetalleInfo.FechaMovto.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaMovto.ToString(CULTUREDATA.DateFormat)), _
																NULLSTRING), _
																"[FechaDocumento]", IIf(PolizaDetalleInfo.FechaDocumento.ToString(CULTUREDATA.DateFormat) <> CULTUREDATA.DefaultDate, String.Format(SQLSTRING, PolizaDetalleInfo.FechaDocumento.ToString(CULTUREDATA.DateFormat)), NULLSTRING))
		' Unlike Insert, NumPoliza here is tested through ToString before being written unquoted.
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[FolioPoliza]", IIf(PolizaDetalleInfo.FolioPoliza.ToString IsNot Nothing, PolizaDetalleInfo.FolioPoliza, _
																NULLSTRING), _
																"[NumPoliza]", IIf(PolizaDetalleInfo.NumPoliza.ToString IsNot Nothing, PolizaDetalleInfo.NumPoliza, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[IdCapturaContable]", IIf(PolizaDetalleInfo.IdCapturaContable.ToString IsNot Nothing, PolizaDetalleInfo.IdCapturaContable, _
																NULLSTRING), _
																"[Cargo]", IIf(PolizaDetalleInfo.Cargo.ToString IsNot Nothing, PolizaDetalleInfo.Cargo, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[Credito]", IIf(PolizaDetalleInfo.Credito.ToString IsNot Nothing, PolizaDetalleInfo.Credito, _
																NULLSTRING), _
																"[NumReferencia]", IIf(PolizaDetalleInfo.NumReferencia IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.NumReferencia)), NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[MesProceso]", IIf(PolizaDetalleInfo.MesProceso.ToString IsNot Nothing, PolizaDetalleInfo.MesProceso, _
																NULLSTRING), _
																"[AnioProceso]", IIf(PolizaDetalleInfo.AnioProceso.ToString IsNot Nothing, PolizaDetalleInfo.AnioProceso, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[MesSinfExport]", IIf(PolizaDetalleInfo.MesSinfExport.ToString IsNot Nothing, PolizaDetalleInfo.MesSinfExport, _
																NULLSTRING), _
																"[INV_TipoDoc]", IIf(PolizaDetalleInfo.INV_TipoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_TipoDoc, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[INV_NoDoc]", IIf(PolizaDetalleInfo.INV_NoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_NoDoc, _
																NULLSTRING), _
																"[INV_IdSupplier]", IIf(PolizaDetalleInfo.INV_IdSupplier.ToString IsNot Nothing, PolizaDetalleInfo.INV_IdSupplier, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[IdGuardata]", IIf(PolizaDetalleInfo.IdGuardata.ToString IsNot Nothing, PolizaDetalleInfo.IdGuardata, _
																NULLSTRING), _
																"[MontoXML]", IIf(PolizaDetalleInfo.MontoXML.ToString IsNot Nothing, PolizaDetalleInfo.MontoXML, NULLSTRING))
		sqlValues += String.Format("{0}={1}, {2}={3}, ", "[IdGrupoXMLs]", IIf(PolizaDetalleInfo.IdGrupoXMLs.ToString IsNot Nothing, PolizaDetalleInfo.IdGrupoXMLs, _
																NULLSTRING), _
																"[IdProcesoImportacion]", IIf(PolizaDetalleInfo.IdProcesoImportacion.ToString IsNot Nothing, PolizaDetalleInfo.IdProcesoImportacion, NULLSTRING))
		' Paridad is placed directly into the format, so a set value appears as its ToString text,
		' unquoted.
		sqlValues += String.Format("{0}={1}, ", "[Paridad]", IIf(PolizaDetalleInfo.Paridad IsNot Nothing, PolizaDetalleInfo.Paridad, NULLSTRING))

		sqlValues += String.Format("{0}={1}, ", "[CopaConceptoServicio]", If(PolizaDetalleInfo.CopaConceptoServicio IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.CopaConceptoServicio.ToString())), NULLSTRING))
		sqlValues += String.Format("{0}={1}", "[MotivoEdicion]", If(PolizaDetalleInfo.MotivoEdicion IsNot Nothing, String.Format(SQLSTRING, LORVAVEX.EVRERA.Funciones.sqlEscape(PolizaDetalleInfo.MotivoEdicion)), NULLSTRING))

		' The row's Id fills the WHERE clause. An Id that matches no imprts_id updates no row and
		' raises no error.
		Dim query = "UPDATE [ePoliza].[{0}] SET {1} WHERE imprts_id={2}"
		Return String.Format(query, Me.HeaderTableName, sqlValues, PolizaDetalleInfo.Id)

	End Function

	''' <summary>
	''' Construye el script para actualizar las polizas ya existentes en el Sat y que ya son invertidas
	''' </summary>
	Public Function ActualizaPolizasExistentes(ByVal ListaPolizaInvert As List(Of CLS_PolizaInfo)) As String
		' Appends one UPDATE per item to the invert table, setting account_line_id to that item's
		' Id. The statements are joined back to back with no separator, and an empty list yields
		' an empty string.
		Dim script As String = String.Empty
		For Each polizaInvert As CLS_PolizaInfo In ListaPolizaInvert
			script += String.Format("UPDATE [ePoliza].[{0}invert] SET account_line_id={1}", Me.HeaderTableName, polizaInvert.Id)
		Next
		Return script
	End Function

	''' <summary>
	''' Throws for a Nothing or empty list, negative amounts, all-zero rows and mixed folios.
	''' Returns False, without throwing, when debits and credits differ by more than 2.
	''' </summary>
	Public Function PolizaEsValida(ByVal DetalleDePoliza As List(Of CLS_PolizaInfo)) As Boolean
		Dim sumCargo As Double = 0.0
		Dim sumAbono As Double = 0.0
		Dim contCtas As Integer = 0
		If DetalleDePoliza IsNot Nothing AndAlso DetalleDePoliza.Count > 0 Then
			' Each row's folio is compared with the first row's folio. Rows with folio 0 skip the
			' comparison.
			Dim folioPoliza As Integer = DetalleDePoliza(0).FolioPoliza
			For Each detalle As CLS_PolizaInfo In DetalleDePoliza
				Dim TmpPolizaDetalleInfo As CLS_PolizaInfo = detalle
				With TmpPolizaDetalleInfo
					' Totals are accumulated as Double before the per-row checks run, so a row
					' that throws has already been added.
					sumCargo += .Cargo
					sumAbono += .Credito
					If .Cargo < 0 Then
						Throw New Exception(String.Format("El monto del cargo, en la cuenta contable {0} no puede ser negativo. Verifique los datos e intente nuevamente.", TmpPolizaDetalleInfo.CveCtaContable))
					End If
					If .Credito < 0 Then
						Throw New Exception(String.Format("El monto del abono, en la cuenta contable {0} no puede ser negativo. Verifique los datos e intente nuevamente.", TmpPolizaDetalleInfo.CveCtaContable))
					End If
					' A row needs a positive charge or credit. For example, Cargo 0 with Credito 0
					' throws, while Cargo 0 with Credito 5 passes.
					If .Cargo + .Credito <= 0 Then
						Throw New Exception(String.Format("Tanto el cargo como el abono, en la cuenta contable {0}, no pueden ser cero. Verifique los datos e intente nuevamente.", TmpPolizaDetalleInfo.CveCtaContable))
					End If
					' contCtas counts rows flagged by these department conditions. Any count above
					' zero makes the method return False.
					If detalle.CveDepartamento Is Nothing Then
						If detalle.CveDepartamento <> "" And detalle.CveDepartamento <> "N/A" Then
							contCtas = contCtas + 1
						End If
					End If
					' If the first row has folio 5, a later row with folio 7 throws, while a later
					' row with folio 0 passes.
					If .FolioPoliza > 0 Then
						If folioPoliza <> .FolioPoliza Then
							Throw New Exception(String.Format("No se pueden guardar movientos con folios diferentes en la misma póliza. Folio primario {0} Folio de detalle {1}.", folioPoliza, .FolioPoliza))
						End If
					End If
				End With
			Next
		Else
			' A Nothing or empty list throws this exception instead of returning False.
			Throw New Exception("¡No hay movimientos para hacer la póliza!")
		End If

		' The tolerance is 2 in absolute terms. For example, charges of 1000 against credits of
		' 998.5 (difference 1.5) pass, while 1000 against 997 (difference 3) fail.
		If Math.Abs(sumCargo - sumAbono) <= 2 AndAlso contCtas = 0 Then
			Return True
		Else
			Return False
		End If

	End Function

	''' <summary>
	''' Returns True as soon as any row has a folio above 0. Save uses this to decide whether to
	''' generate a folio.
	''' </summary>
	Public Function RegistrosTienenFolioPoliza(ByVal PolizaInfo As List(Of CLS_PolizaInfo)) As Boolean
		If PolizaInfo IsNot Nothing AndAlso PolizaInfo.Count > 0 Then
			For Each movimiento As CLS_PolizaInfo In PolizaInfo
				' One row with a folio is enough to skip generation. Rows that still have folio 0
				' are then saved with 0, because no folio is assigned to them.
				If movimiento.FolioPoliza > 0 Then
					Return True
				End If
			Next
		End If
		Return False
	End Function
End Class
End Namespace
