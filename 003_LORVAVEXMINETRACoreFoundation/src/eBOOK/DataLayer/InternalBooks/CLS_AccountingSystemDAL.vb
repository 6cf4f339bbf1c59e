' Maps rows of one configured header table to CLS_AccountingSystemInfo objects and writes those
' objects back, through the shared SqlHelper and the InsertinBook and UpdateinBook helpers. The
' constructor resolves the physical table name from the book name once, and every read, delete and
' lookup then formats a CT_General SQL template with that name. Reads go through GetRecordObject,
' which copies non-null columns into a fresh entity. Insert and Update flatten an entity into a
' list of name, value and type triples that is keyed by the book name instead. Every public method
' except VerifyCodeField catches any failure, writes the message to the console and rethrows a
' plain Exception carrying only that message.
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_AccountingSystemDAL
        ''' <summary>
        ''' The logical book name is used twice: to look up the header table name in the
        ''' constructor, and as the key handed to InsertinBook and UpdateinBook, which never see the
        ''' resolved table name.
        ''' </summary>
        Public Const BookName As String = "eAccountingSystem"
        ''' <summary>
        ''' Stays empty unless the constructor finds a global configuration. The read-all, delete
        ''' and help-table methods test it and skip the query when it is empty, while the Id and
        ''' Clave lookups and VerifyCodeField do not test it.
        ''' </summary>
        Private bwTableName As String = String.Empty
        Public Sub New()

            ' Both checks must pass before anything is resolved. If the configuration is missing
            ' or its connection string is empty, ConnectionString stays Nothing and bwTableName
            ' stays empty, so the guarded methods return their default values without querying.
            If Not [GLOBAL].CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                    Dim objMaestra As New CLS_MAESTRA
                    bwTableName = objMaestra.GetHeaderTableName(BookName)
                End If
            End If
        End Sub
        ''' <summary>
        ''' Callers may replace this after construction, and every query uses it except Delete,
        ''' which reads the global configuration directly.
        ''' </summary>
        Public Property ConnectionString As String
        ''' <summary>
        ''' Builds one entity from one result row, returning Nothing when the row is Nothing. A
        ''' column name missing from the row makes row.Item throw, and the catch turns that into a
        ''' plain Exception. Column names here must match those sent by Insert and Update.
        ''' </summary>
        Private Function GetRecordObject(ByVal row As System.Data.DataRow) As CLS_AccountingSystemInfo
            Try
                Dim oRecord As CLS_AccountingSystemInfo = Nothing
                Dim oEntityObject As CLS_AccountingSystemInfo
                oEntityObject = New CLS_AccountingSystemInfo
                If Not row Is Nothing Then
                    With oEntityObject
                        ' Each IsDBNull test leaves the entity's own default in place for a null
                        ' column instead of letting CInt or CStr fail on DBNull.
                        If Not IsDBNull(row.Item("Id")) Then .Id = CInt(row.Item("Id"))
                        If Not IsDBNull(row.Item("Clave")) Then .Clave = CStr(row.Item("Clave"))
                        If Not IsDBNull(row.Item("Nombre")) Then .Nombre = CStr(row.Item("Nombre"))
                        If Not IsDBNull(row.Item("Descripcion")) Then .Descripcion = CStr(row.Item("Descripcion"))

                        If Not IsDBNull(row.Item("IdBookPolizas")) Then .IdBookPolizas = CInt(row.Item("IdBookPolizas"))
                        If Not IsDBNull(row.Item("IdBookSaldos")) Then .IdBookSaldos = CInt(row.Item("IdBookSaldos"))
                        If Not IsDBNull(row.Item("IdBookPresupuestos")) Then .IdBookPresupuestos = CInt(row.Item("IdBookPresupuestos"))
                        If Not IsDBNull(row.Item("IdCapturaContable")) Then .IdCapturaContable = CInt(row.Item("IdCapturaContable"))
                        If Not IsDBNull(row.Item("IdCatalogoCuentas")) Then .IdCatalogoCuentas = CInt(row.Item("IdCatalogoCuentas"))
                        If Not IsDBNull(row.Item("IdCatalogoDeptos")) Then .IdCatalogoDeptos = CInt(row.Item("IdCatalogoDeptos"))

                        If Not IsDBNull(row.Item("IdBalanzaComprobacion")) Then .IdBalanzaComprobacion = CInt(row.Item("IdBalanzaComprobacion"))
                        If Not IsDBNull(row.Item("IdPolizasPorFecha")) Then .IdPolizasPorFecha = CInt(row.Item("IdPolizasPorFecha"))
                        If Not IsDBNull(row.Item("IdPolizasXFechaResumen")) Then .IdPolizasXFechaResumen = CInt(row.Item("IdPolizasXFechaResumen"))
                        If Not IsDBNull(row.Item("IdAuxMensual")) Then .IdAuxMensual = CInt(row.Item("IdAuxMensual"))
                        If Not IsDBNull(row.Item("IdAuxAnual")) Then .IdAuxAnual = CInt(row.Item("IdAuxAnual"))
                        If Not IsDBNull(row.Item("BookRelacionCuentaDepto")) Then .BookRelacionCuentaDepto = CInt(row.Item("BookRelacionCuentaDepto"))

                        If Not IsDBNull(row.Item("IdBalanzaComprobacionAnual")) Then .IdBalanzaComprobacionAnual = CInt(row.Item("IdBalanzaComprobacionAnual"))
                        ' From here on, columns are read with CStr into string properties. Insert
                        ' and Update send these same fields tagged as Numero, so the stored text
                        ' must be something the book helpers accept as a number.
                        If Not IsDBNull(row.Item("IdAuxiliarMensualDepto")) Then .IdAuxiliarMensualDepto = CStr(row.Item("IdAuxiliarMensualDepto"))
                        If Not IsDBNull(row.Item("IdAuxiliarMensualDeptoNivel")) Then .IdAuxiliarMensualDeptoNivel = CStr(row.Item("IdAuxiliarMensualDeptoNivel"))
                        If Not IsDBNull(row.Item("IdAuxiliarAnualDepto")) Then .IdAuxiliarAnualDepto = CStr(row.Item("IdAuxiliarAnualDepto"))
                        If Not IsDBNull(row.Item("IdAuxiliarAnualDeptoNivel")) Then .IdAuxiliarAnualDeptoNivel = CStr(row.Item("IdAuxiliarAnualDeptoNivel"))
                        If Not IsDBNull(row.Item("IdPolizasXFechaResumenDepto")) Then .IdPolizasXFechaResumenDepto = CStr(row.Item("IdPolizasXFechaResumenDepto"))
                        If Not IsDBNull(row.Item("IdEstadoResultados")) Then .IdEstadoResultados = CStr(row.Item("IdEstadoResultados"))
                        If Not IsDBNull(row.Item("IdEstadoResultadosxDepto")) Then .IdEstadoResultadosxDepto = CStr(row.Item("IdEstadoResultadosxDepto"))
                        If Not IsDBNull(row.Item("IdBalanceGeneral")) Then .IdBalanceGeneral = CStr(row.Item("IdBalanceGeneral"))
                        If Not IsDBNull(row.Item("EsEmpresaConsolidadora")) Then .EsEmpresaConsolidadora = CStr(row.Item("EsEmpresaConsolidadora"))
                        If Not IsDBNull(row.Item("lBloquearEditarPolizas")) Then .lBloquearEditarPolizas = CStr(row.Item("lBloquearEditarPolizas"))
                    End With
                    ' oRecord is assigned only inside the row check, which is how a Nothing row
                    ' yields Nothing.
                    oRecord = oEntityObject
                End If
                Return oRecord
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns Nothing without querying when Id is zero or negative, and Nothing when no row
        ''' matches. Only the first returned row is mapped.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_AccountingSystemInfo
            Try
                Dim oRecord As CLS_AccountingSystemInfo = Nothing
                If Id > 0 Then
                    ' The shared template receives the table name as argument 0 and the integer Id
                    ' as argument 1. Since Id is an Integer, its text contains only digits and an
                    ' optional sign.
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(CT_General.GetEntityObject_ByPriKey, bwTableName, Id), ConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            Dim info As CLS_AccountingSystemInfo = GetRecordObject(dt.Rows(0))
                            oRecord = info
                        End If
                    End If
                End If
                Return oRecord
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Looks a record up by its unique key. A Nothing or empty Clave returns Nothing without a
        ''' query, and when several rows come back only the first is mapped.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Clave As String) As CLS_AccountingSystemInfo
            Try
                Dim oRecord As CLS_AccountingSystemInfo = Nothing
                If Not String.IsNullOrEmpty(Clave) Then
                    ' Single quotes are doubled because the key is placed into the SQL text by
                    ' String.Format. For example, O'Neil becomes O''Neil, which reads back as one
                    ' quote inside a quoted literal.
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(CT_General.GetEntityObject_ByUnique, bwTableName, Clave.Replace("'", "''")), ConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            Dim info As CLS_AccountingSystemInfo = GetRecordObject(dt.Rows(0))
                            oRecord = info
                        End If
                    End If
                End If
                Return oRecord
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the table name is empty or the table has no
        ''' rows, so callers must test for Nothing before iterating.
        ''' </summary>
        Public Function GetEntityObjects() As List(Of CLS_AccountingSystemInfo)
            Try
                Dim oRecord As List(Of CLS_AccountingSystemInfo) = Nothing
                Dim oEntitites As New List(Of CLS_AccountingSystemInfo)
                If Not String.IsNullOrEmpty(bwTableName) Then
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(CT_General.GetEntityObject_All, bwTableName), ConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            For Each r As DataRow In dt.Rows
                                oEntitites.Add(GetRecordObject(r))
                            Next
                            ' The list is handed out only after at least one row was added. With
                            ' three rows, oEntitites holds three entities in the DataTable's row
                            ' order.
                            oRecord = oEntitites
                        End If
                    End If
                End If
                Return oRecord
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function
        ''' <summary>
        ''' Flattens the entity into field triples and lets InsertinBook build and run the insert
        ''' for this book, returning that helper's integer result. A Nothing argument skips the With
        ''' block, and the function ends with no Return, so the caller receives 0.
        ''' </summary>
        Public Function Insert(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer
            Try
                If Not AccountingSystemInfo Is Nothing Then
                    With AccountingSystemInfo
                        ' Id is not in the list, so its value is left to the insert. Keep this
                        ' list identical to the one in Update and to the columns read by
                        ' GetRecordObject when a field is added.
                        Dim oRecord As New List(Of CLS_FieldValues)
                        oRecord.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                        ' Integer properties are turned into text with CStr, so a property that
                        ' was never set is written as "0" and not as a database null.
                        oRecord.Add(New CLS_FieldValues("IdBookPolizas", CStr(.IdBookPolizas), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBookSaldos", CStr(.IdBookSaldos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBookPresupuestos", CStr(.IdBookPresupuestos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCapturaContable", CStr(.IdCapturaContable), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCatalogoCuentas", CStr(.IdCatalogoCuentas), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCatalogoDeptos", CStr(.IdCatalogoDeptos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("IdBalanzaComprobacion", CStr(.IdBalanzaComprobacion), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasPorFecha", CStr(.IdPolizasPorFecha), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasXFechaResumen", CStr(.IdPolizasXFechaResumen), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxAnual", CStr(.IdAuxAnual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxMensual", CStr(.IdAuxMensual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("BookRelacionCuentaDepto", CStr(.BookRelacionCuentaDepto), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBalanzaComprobacionAnual", CStr(.IdBalanzaComprobacionAnual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarMensualDepto", .IdAuxiliarMensualDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarMensualDeptoNivel", .IdAuxiliarMensualDeptoNivel, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarAnualDepto", .IdAuxiliarAnualDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarAnualDeptoNivel", .IdAuxiliarAnualDeptoNivel, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasXFechaResumenDepto", .IdPolizasXFechaResumenDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdEstadoResultados", .IdEstadoResultados, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdEstadoResultadosxDepto", .IdEstadoResultadosxDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBalanceGeneral", .IdBalanceGeneral, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("EsEmpresaConsolidadora", .EsEmpresaConsolidadora, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("lBloquearEditarPolizas", .lBloquearEditarPolizas, ModEnums.FieldType.Texto))

                        ' The Nothing argument fills a parameter of InsertinBook that this class
                        ' never uses. The same slot is passed as Nothing by Update.
                        Dim result As Integer = InsertinBook(BookName, oRecord, Nothing, ConnectionString)
                        Return result
                    End With
                End If
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Sends the same field list as Insert, plus the entity's Id, so the row to change is
        ''' chosen by .Id and not by Clave. A Nothing argument returns 0 without calling
        ''' UpdateinBook.
        ''' </summary>
        Public Function Update(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer
            Try
                If Not AccountingSystemInfo Is Nothing Then
                    With AccountingSystemInfo
                        Dim oRecord As New List(Of CLS_FieldValues)
                        oRecord.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("IdBookPolizas", CStr(.IdBookPolizas), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBookSaldos", CStr(.IdBookSaldos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBookPresupuestos", CStr(.IdBookPresupuestos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCapturaContable", CStr(.IdCapturaContable), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCatalogoCuentas", CStr(.IdCatalogoCuentas), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdCatalogoDeptos", CStr(.IdCatalogoDeptos), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("IdBalanzaComprobacion", CStr(.IdBalanzaComprobacion), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasPorFecha", CStr(.IdPolizasPorFecha), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasXFechaResumen", CStr(.IdPolizasXFechaResumen), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxAnual", CStr(.IdAuxAnual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxMensual", CStr(.IdAuxMensual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("BookRelacionCuentaDepto", CStr(.BookRelacionCuentaDepto), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBalanzaComprobacionAnual", CStr(.IdBalanzaComprobacionAnual), ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarMensualDepto", .IdAuxiliarMensualDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarMensualDeptoNivel", .IdAuxiliarMensualDeptoNivel, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarAnualDepto", .IdAuxiliarAnualDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdAuxiliarAnualDeptoNivel", .IdAuxiliarAnualDeptoNivel, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdPolizasXFechaResumenDepto", .IdPolizasXFechaResumenDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdEstadoResultados", .IdEstadoResultados, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdEstadoResultadosxDepto", .IdEstadoResultadosxDepto, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("IdBalanceGeneral", .IdBalanceGeneral, ModEnums.FieldType.Numero))
                        oRecord.Add(New CLS_FieldValues("EsEmpresaConsolidadora", .EsEmpresaConsolidadora, ModEnums.FieldType.Texto))
                        oRecord.Add(New CLS_FieldValues("lBloquearEditarPolizas", .lBloquearEditarPolizas, ModEnums.FieldType.Texto))

                        ' If .Id does not match an existing row, the outcome depends on
                        ' UpdateinBook and its returned integer.
                        Dim result As Integer = UpdateinBook(BookName, oRecord, Nothing, .Id, ConnectionString)
                        Return result
                    End With
                End If
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Runs the delete template for one primary key and returns the scalar converted with CInt.
        ''' An empty table name skips the query and the function returns 0. There is no check on Id
        ''' here, unlike the lookup by Id.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Try
                If Not String.IsNullOrEmpty(bwTableName) Then
                    ' This call uses [GLOBAL].CONFIG.SystemConnectionString directly, so a value
                    ' assigned to the ConnectionString property after construction does not affect
                    ' deletes.
                    Dim result As Integer = CInt(SqlHelper.ExecuteScalar(String.Format(CT_General.DeleteEntityObject_ByPriKey, bwTableName, Id), [GLOBAL].CONFIG.SystemConnectionString))
                    Return result
                End If
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Returns whatever DataTable the help-table template produces for this book's table. When
        ''' the table name is empty it returns Nothing, and an empty result table is passed back as
        ''' it is.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim dt As DataTable = Nothing
                If Not String.IsNullOrEmpty(bwTableName) Then
                    dt = SqlHelper.ExecuteDatatable(String.Format(CT_General.GetSimpleHelpTable, bwTableName), ConnectionString)
                    Return dt
                End If
            Catch ex As Exception
                Dim msg As String = ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Returns True only when the scalar returned by the VerifyNameCodeOR template equals Code
        ''' regardless of case, and False when the scalar is Nothing, empty or whitespace. This
        ''' method has no Try block, so SqlHelper exceptions reach the caller with their original
        ''' type.
        ''' </summary>
        Public Function VerifyCodeField(ByVal Code As String) As Boolean
            ' A Nothing Code is replaced by an empty string both here and in the comparison below,
            ' so it is queried and compared as "". Quotes are doubled as in the lookup by Clave.
            Dim CodigoId As String = CType(SqlHelper.ExecuteScalar(String.Format(CT_General.VerifyNameCodeOR, bwTableName, If(Code, String.Empty).Replace("'", "''")), ConnectionString), String)
            If Not String.IsNullOrWhiteSpace(CodigoId) Then
                ' Both sides are upper-cased before String.Compare, so a Code of "abc" against a
                ' stored "ABC" gives 0 and True, while "abc" against "ABD" gives a non-zero result
                ' and False.
                If String.Compare(If(Code, String.Empty).ToUpper(), CodigoId.ToUpper()) = 0 Then
                    Return True
                Else
                    Return False
                End If
            End If

        End Function

    End Class

End Namespace
