' Stores and runs a header/detail import setting made of three book numbers (header source, detail
' source, import target) and a list of typed field mappings. The setting lives in two tables.
' Insert, Update and GetConfig read their names from the first row of [Variables Generales].
' DeleteLogic, FindBy and GetSimpleReportTable look them up through Functions. GetConfig fills an
' instance from an inner join of those tables, and Insert and Update write it back as one
' transaction batch. UpdateBook turns the loaded mappings into a single SQL batch that copies rows
' from the source books into the import book's tables. FindBy filters settings and reloads each
' match through the Id constructor.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
Partial Public Class CLS_HEADERDETAIL_IMPORT
    Implements IMINETRA_DATA
    Public Const BookName As String = "HdrDetImport_Sist"

#Region "Properties"
    ''' <summary>
    ''' Key of the setting's header row; stays 0 on a new instance, and FindBy treats 0 as "no
    ''' filter".
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' Book whose header table UpdateBook copies from; UpdateBook resolves it to a table with
    ''' Functions.GetHeaderTableName.
    ''' </summary>
    Public Property HeaderBook As Integer
    ''' <summary>
    ''' Book whose header table supplies the detail rows in UpdateBook, joined to the import header
    ''' through the DETAIL/PIVOT mappings.
    ''' </summary>
    Public Property DetailBook As Integer
    ''' <summary>
    ''' Target book: UpdateBook writes its header and detail tables and stores this number in their
    ''' [Book] column.
    ''' </summary>
    Public Property ImportBook As Integer
    ''' <summary>
    ''' Stays Nothing until GetConfig finds rows or the caller assigns it; each entry's ConfigType
    ''' decides its role in UpdateBook.
    ''' </summary>
    Public Property FieldConfig As List(Of CLS_HeaderDetailImportFieldConfiguration)
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The object is filled from the database on construction, so this throws under the same
    ''' conditions as GetConfig.
    ''' </summary>
    ''' <summary>Empty configuration (FindBy compares filters against one).</summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' When no header row with this ID joins to at least one field row, no error is raised: the
    ''' properties keep their defaults and FieldConfig stays Nothing.
    ''' </summary>
    Public Sub New(Id As Integer)
        GetConfig(Id)
    End Sub
#End Region

#Region "Database Logic"
    ''' <summary>
    ''' Saves a new setting as one header row plus one row per non-null field mapping, all in one
    ''' transaction. Returns the ID of the header row inserted in that transaction. Throws when
    ''' there is no connection string, no row in [Variables Generales], or either table name is
    ''' blank.
    ''' </summary>
    Public Function Insert() As Integer Implements IMINETRA_DATA.Insert
        Dim sql As String
        Dim dt As DataTable
        Dim cfgTable As String = String.Empty
        Dim cfgDetTable As String = String.Empty
        Dim UserId As String = String.Empty
        Try
            ' AndAlso stops Trim from being called when CONFIG is Nothing.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim() <> String.Empty Then
                sql = "SELECT * FROM [Variables Generales]"
                dt = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    cfgTable = dt.Rows(0)("HeaderDetImportHeader").ToString().Trim()
                    cfgDetTable = dt.Rows(0)("HeaderDetImportHeaderField").ToString().Trim()
                    ' With no current user or a blank login, UserId stays empty and every inserted
                    ' row gets an empty UserName.
                    If [GLOBAL].gUsuario IsNot Nothing Then
                        If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                            UserId = [GLOBAL].gUsuario.Iniciales
                        End If
                    End If
                    If cfgTable.Trim() <> String.Empty AndAlso cfgDetTable.Trim() <> String.Empty Then
                        sql = ""
                        ' SCOPE_IDENTITY is read straight after the header INSERT, so @HdrId holds
                        ' the key generated by that statement in this batch, and the final SELECT
                        ' returns it.
                        sql += "INSERT INTO " _
                            & cfgTable & " ([UserName], [HeaderBook], [DetailBook], [ImportBook], [CreationDate]) VALUES ('" _
                            & Funciones.sqlEscape(UserId) & _
                            "', " & Me.HeaderBook & ", " _
                            & Me.DetailBook & ", " _
                            & Me.ImportBook & ", GETDATE()); DECLARE @HdrId INT; SET @HdrId = SCOPE_IDENTITY(); "
                        ' Null entries are skipped; a Nothing or empty list still inserts the
                        ' header row, but GetConfig's inner join will not find a header with no
                        ' field rows.
                        If Me.FieldConfig IsNot Nothing AndAlso Me.FieldConfig.Count > 0 Then
                            For Each cfg As CLS_HeaderDetailImportFieldConfiguration In Me.FieldConfig
                                If cfg IsNot Nothing Then
                                    With cfg
                                        ' Each field row takes its ImportId from @HdrId, so it
                                        ' depends on the header INSERT coming first in the same
                                        ' batch. Text values go through Funciones.sqlEscape, and
                                        ' the book numbers are Integers concatenated as they are.
                                        sql += "INSERT INTO " & cfgDetTable & " ([ImportId], [UserName], [ConfigType], [SourceField], [TargetField]) VALUES (@HdrId, '" & Funciones.sqlEscape(UserId) & "', '" & Funciones.sqlEscape(.ConfigType) & "', '" & Funciones.sqlEscape(.SourceField) & "', '" & Funciones.sqlEscape(.TargetField) & "') "
                                    End With
                                End If
                            Next cfg
                        End If
                        sql += "; "
                        sql += "SELECT @HdrId AS ID "
                        ' The whole batch goes to ExecuteScalar, whose result is the @HdrId value
                        ' from the closing SELECT, converted with CInt.
                        sql = "BEGIN TRANSACTION " & sql & " COMMIT TRANSACTION"
                        Return CInt(SqlHelper.ExecuteScalar(sql, [GLOBAL].CONFIG.SystemConnectionString))
                    Else
                        Console.WriteLine("No se encontró un usuario activo!")
                        Throw New Exception("No se encontró un usuario activo!")
                    End If
                Else
                    Console.WriteLine("No se encontró un usuario activo!")
                    Throw New Exception("No se encontró un usuario activo!")
                End If
            Else
                Console.WriteLine("No hay conexión disponible a la Base de Datos !")
                Throw New Exception("No hay conexión disponible a la Base de Datos !")
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.Insert: " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Rewrites an existing setting in one batch: updates the header row, deletes all of its field
    ''' rows, and inserts one row per non-null mapping. Table names and the user come from the same
    ''' checks as Insert.
    ''' </summary>
    Public Function Update() As Integer Implements IMINETRA_DATA.Update
        Dim sql As String
        Dim dt As DataTable
        Dim cfgTable As String
        Dim cfgDetTable As String
        Dim UserId As String = String.Empty
        Try
            If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim() <> String.Empty Then
                sql = "SELECT * FROM [Variables Generales]"
                dt = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    cfgTable = dt.Rows(0)("HeaderDetImportHeader").ToString().Trim()
                    cfgDetTable = dt.Rows(0)("HeaderDetImportHeaderField").ToString().Trim()
                    If [GLOBAL].gUsuario IsNot Nothing Then
                        If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                            UserId = [GLOBAL].gUsuario.Iniciales
                        End If
                    End If
                    If cfgTable.Trim() <> String.Empty AndAlso cfgDetTable.Trim() <> String.Empty Then
                        ' Math.Abs picks the row, so an Id of -7 updates and reloads header ID 7,
                        ' while the [ImportId] column is set to Me.Id unchanged.
                        sql = "SELECT ID FROM " & cfgTable & " WHERE ID = " & Math.Abs(Me.Id) & "; "
                        sql += "UPDATE " & cfgTable & " SET [UserName] = '" & Funciones.sqlEscape(UserId) & "', [ImportId] = " & Me.Id & ", HeaderBook = " & Me.HeaderBook & ", DetailBook = " & Me.DetailBook & ", ImportBook = " & Me.ImportBook & " WHERE ID = " & Math.Abs(Me.Id) & " "
                        ' The mapping set is replaced wholesale. A Nothing or empty FieldConfig
                        ' leaves the setting with no field rows, and GetConfig will then load
                        ' nothing for it.
                        sql += "DELETE FROM " & cfgDetTable & " WHERE ImportId = " & Math.Abs(Me.Id) & "; "
                        If Me.FieldConfig IsNot Nothing Then
                            If Me.FieldConfig.Count > 0 Then
                                For Each cfg As CLS_HeaderDetailImportFieldConfiguration In Me.FieldConfig
                                    If cfg IsNot Nothing Then
                                        With cfg
                                            sql += "INSERT INTO " & cfgDetTable & " ([ImportId], [UserName], [ConfigType], [SourceField], [TargetField]) VALUES (" & Math.Abs(Me.Id) & ", '" & Funciones.sqlEscape(UserId) & "', '" & Funciones.sqlEscape(.ConfigType) & "', '" & Funciones.sqlEscape(.SourceField) & "', '" & Funciones.sqlEscape(.TargetField) & "') "
                                        End With
                                    End If
                                Next cfg
                            End If
                        End If
                        sql += "SELECT MAX(ID) AS ID FROM [HdrDetImportFld_Sist] "
                        sql = "BEGIN TRANSACTION " & sql & " COMMIT TRANSACTION"
                        Return CInt(SqlHelper.ExecuteScalar(sql, [GLOBAL].CONFIG.SystemConnectionString))
                    Else
                        Console.WriteLine("No se encontró un usuario activo!")
                        Throw New Exception("No se encontró un usuario activo!")
                    End If
                Else
                    Console.WriteLine("No se encontró un usuario activo!")
                    Throw New Exception("No se encontró un usuario activo!")
                End If
            Else
                Console.WriteLine("No hay conexión disponible a la Base de Datos !")
                Throw New Exception("No hay conexión disponible a la Base de Datos !")
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.Update: " & ex.TargetSite.Name & " -> " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Deletes the setting's rows from both tables that Functions names for "HeaderDetailImport",
    ''' matching ImportId to Math.Abs(Id). It sends one batch with no explicit transaction, and the
    ''' returned value is whatever ExecuteScalar yields, converted by CInt.
    ''' </summary>
    Public Function DeleteLogic() As Integer
        Try
            Dim readTable As String = Functions.GetHeaderTableName("HeaderDetailImport")
            Dim insertTable As String = Functions.GetDetailTableName("HeaderDetailImport")
            If readTable IsNot Nothing AndAlso readTable.Trim <> String.Empty AndAlso _
                insertTable IsNot Nothing AndAlso insertTable.Trim <> String.Empty Then
                Return CInt(SqlHelper.ExecuteScalar("DELETE FROM " & readTable & " WHERE ImportId = " & Math.Abs(Me.Id) & "; DELETE FROM " & _
                                                    insertTable & " WHERE ImportId = " & Math.Abs(Me.Id) & "; ", [GLOBAL].CONFIG.SystemConnectionString))
            Else
                Throw New Exception("No se encuentra definido el libro para convertir registros! (debió configurarse en 'Variables Generales' ")
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.DeleteLogic: " & ex.Message)
            Throw ex
        End Try
    End Function
#End Region

#Region "Custom Logic"
    ''' <summary>
    ''' Loads a setting by header ID. Header columns repeat on every joined row, so the book numbers
    ''' and Id come from the first row, and each row contributes one field mapping.
    ''' </summary>
    Public Sub GetConfig(Id As Integer)
        Dim dt As DataTable
        Dim cfgTable As String
        Dim cfgDetTable As String
        Try
            dt = SqlHelper.ExecuteDatatable("SELECT * FROM [Variables Generales]", [GLOBAL].CONFIG.SystemConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                cfgTable = dt.Rows(0)("HeaderDetImportHeader").ToString().Trim()
                cfgDetTable = dt.Rows(0)("HeaderDetImportHeaderField").ToString().Trim()
                If cfgTable.Trim <> String.Empty AndAlso cfgDetTable.Trim <> String.Empty Then
                    ' Inner join: a header row without any field rows returns no data, and the
                    ' instance is left as it was.
                    dt = SqlHelper.ExecuteDatatable("SELECT * FROM [" & cfgTable & "] HDR INNER JOIN [" & _
                                                    cfgDetTable & "] DET ON HDR.[ID] = DET.[ImportId] WHERE HDR.[ID] = " & _
                                                    Id & " ", [GLOBAL].CONFIG.SystemConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        ' A NULL column leaves the matching property at its current value instead
                        ' of overwriting it.
                        If Not IsDBNull(dt.Rows(0)("HeaderBook")) Then
                            Me.HeaderBook = CInt(dt.Rows(0)("HeaderBook"))
                        End If
                        If Not IsDBNull(dt.Rows(0)("DetailBook")) Then
                            Me.DetailBook = CInt(dt.Rows(0)("DetailBook"))
                        End If
                        If Not IsDBNull(dt.Rows(0)("ImportBook")) Then
                            Me.ImportBook = CInt(dt.Rows(0)("ImportBook"))
                        End If
                        If Not IsDBNull(dt.Rows(0)("ID")) Then
                            Me.Id = CInt(dt.Rows(0)("ID"))
                        End If
                        ' A fresh list is created on every load, so calling GetConfig twice does
                        ' not duplicate mappings.
                        Me.FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)
                        For Each dr As DataRow In dt.Rows
                            Dim itmCfg As New CLS_HeaderDetailImportFieldConfiguration
                            With itmCfg
                                ' DBNull.ToString gives an empty string, so NULL mapping columns
                                ' become empty strings, not Nothing.
                                .ConfigType = dr("ConfigType").ToString().Trim
                                .SourceField = dr("SourceField").ToString.Trim
                                .TargetField = dr("TargetField").ToString.Trim
                            End With
                            FieldConfig.Add(itmCfg)
                        Next
                    End If
                Else
                    Throw New Exception("No se encuentra configurada la tabla con datos de 'Header/Detail - Sistema' en Variables Generales !")
                End If
            Else
                Throw New Exception("No se encuentra configurada la tabla con datos de 'Header/Detail - Sistema' en Variables Generales !")
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.GetConfig: " & ex.Message)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds and runs one batch. It can first truncate both import tables. It then copies the
    ''' HeaderBook rows (pivot columns first, then the IMPORT/HEADER columns) into #HdrDetTmp,
    ''' inserts them into the import header table with the book number and login, and optionally
    ''' inserts detail rows. Finally it drops the temp table.
    ''' </summary>
    Public Function UpdateBook(TruncateTables As Boolean) As Integer
        Dim sql As String
        Dim headerInsertTable As String
        Dim headerDetailInsertTable As String
        Dim importHeaderTable As String
        Dim importTable As String
        Dim sqlInsert As String = String.Empty
        Dim sqlImport As String = String.Empty
        Dim readField As String = String.Empty
        Dim readValue As String = String.Empty
        Dim sqlResult As String = String.Empty
        Dim sqlPivot As String = String.Empty
        Dim fieldCount As Integer = 0
        Dim res As Integer
        Try
            ' A Nothing or empty FieldConfig throws, so GetConfig or the caller must fill the
            ' mappings first.
            If Me.FieldConfig IsNot Nothing AndAlso Me.FieldConfig.Count > 0 Then
                ' Table names are resolved from the three book numbers; the detail source comes
                ' from DetailBook's header table, not a detail table.
                headerInsertTable = Functions.GetHeaderTableName(Me.HeaderBook)
                headerDetailInsertTable = Functions.GetHeaderTableName(Me.DetailBook)
                importHeaderTable = Functions.GetHeaderTableName(Me.ImportBook)
                importTable = Functions.GetDetailTableName(Me.ImportBook)
                For Each cfg As CLS_HeaderDetailImportFieldConfiguration In Me.FieldConfig
                    If cfg IsNot Nothing Then
                        ' ConfigType is trimmed and upper-cased before matching, so "
                        ' import/header" counts. Types other than the three handled here are
                        ' ignored, and a Nothing ConfigType would make Trim throw.
                        If cfg.ConfigType.Trim.ToUpper = "IMPORT/HEADER" Then
                            ' Source and target lists grow in step and are used positionally in
                            ' the INSERT. Entries (Name→Nombre) and (Date→Fecha) give "[Name],
                            ' [Date]" read from the header book and "[Nombre], [Fecha]" written to
                            ' the import header table.
                            sqlInsert &= IIf(sqlInsert.Trim = String.Empty, BracketIdentifier(cfg.SourceField), ", " & BracketIdentifier(cfg.SourceField))
                            sqlImport &= IIf(sqlImport.Trim = String.Empty, BracketIdentifier(cfg.TargetField), ", " & BracketIdentifier(cfg.TargetField))
                        End If
                        If cfg.ConfigType.Trim.ToUpper = "IMPORT/DETAIL" Then
                            ' Same pairing for detail rows: SourceField is read from the detail
                            ' book's table and TargetField is written to the import detail table,
                            ' position by position.
                            readField &= IIf(readField.Trim = String.Empty, BracketIdentifier(cfg.SourceField), ", " & BracketIdentifier(cfg.SourceField))
                            readValue &= IIf(readValue.Trim = String.Empty, BracketIdentifier(cfg.TargetField), ", " & BracketIdentifier(cfg.TargetField))
                        End If
                        If cfg.ConfigType.Trim.ToUpper = "DETAIL/PIVOT" Then
                            ' Builds the join condition between the detail book's header table and
                            ' the import header table. TargetField "Code" with SourceField "Ref"
                            ' gives "<detail>.[Code] = <import>.[Ref]", and several pairs are
                            ' joined with " AND ".
                            sqlResult &= IIf(sqlResult.Trim = String.Empty, headerDetailInsertTable & "." & BracketIdentifier(cfg.TargetField) & " = " & importHeaderTable & "." & BracketIdentifier(cfg.SourceField), " AND " & headerDetailInsertTable & "." & BracketIdentifier(cfg.TargetField) & " = " & importHeaderTable & "." & BracketIdentifier(cfg.SourceField))
                            ' Each DETAIL/PIVOT source gets a numbered alias from fieldCount,
                            ' which counts only pivot entries and starts at 0. Two entries with
                            ' SourceField "Ref" give "[Ref] AS [Ref 0], [Ref] AS [Ref 1]". These aliased columns
                            ' lead the SELECT INTO #HdrDetTmp.
                            sqlPivot &= IIf(sqlPivot.Trim = String.Empty, BracketIdentifier(cfg.SourceField) & " AS " & BracketIdentifier(cfg.SourceField & " " & fieldCount), ", " & BracketIdentifier(cfg.SourceField) & " AS " & BracketIdentifier(cfg.SourceField & " " & fieldCount))
                            ' Counts only DETAIL/PIVOT entries, so aliases are numbered 0, 1, 2…
                            ' in pivot order regardless of other mapping types between them.
                            fieldCount += 1
                        End If
                    End If
                Next
                'Prepare inserts

                If headerInsertTable IsNot Nothing AndAlso headerInsertTable.Trim <> String.Empty Then
                    'And now insert fetched data into database
                    sql = IIf(TruncateTables, "TRUNCATE TABLE " & importHeaderTable & "; TRUNCATE TABLE " & importTable & "; ", String.Empty) & " " & _
                            "SELECT " & IIf(sqlPivot.Trim = String.Empty, String.Empty, sqlPivot & ", ") & sqlInsert & " INTO #HdrDetTmp FROM " & headerInsertTable & ";" & " " & _
                            "SET NOCOUNT ON;" & " " & _
                            "INSERT INTO " & importHeaderTable & " ([Book], [User], " & sqlImport & ")" & " " & _
                            "SELECT " & Me.ImportBook & ", '" & Funciones.sqlEscape([GLOBAL].gUsuario.Login) & "', " & sqlInsert & " FROM #HdrDetTmp;" & " " & _
                            "PRINT " & Me.ImportBook & "; " & " "
                    ' Detail rows are inserted only when at least one IMPORT/DETAIL mapping
                    ' exists. The ON clause comes from the DETAIL/PIVOT conditions, which tie each
                    ' detail row to an import header row. That row supplies its [ID] as HeaderID,
                    ' its Book, and its User with the current login appended. DROP TABLE is
                    ' appended in both cases.
                    sql &= IIf(readField.Trim <> String.Empty, "INSERT INTO " & importTable & _
                                            " ([HeaderID], [Book], [User], " & readValue & ") SELECT " & importHeaderTable & ".[ID], " & _
                                            importHeaderTable & ".[Book], " & importHeaderTable & ".[User] + '" & _
                                            Funciones.sqlEscape([GLOBAL].gUsuario.Login) & "', " & readField & " FROM " & _
                                            headerDetailInsertTable & " INNER JOIN " & importHeaderTable & " ON " & _
                                            sqlResult & " AND " & importHeaderTable & ".[ID] = " & importHeaderTable & ".[ID]; ", String.Empty) & _
                            " " & "DROP TABLE #HdrDetTmp;"

                    ' BEGIN and COMMIT wrap the truncation, the temp table and both inserts in a
                    ' single transaction batch.
                    sql = "BEGIN TRANSACTION " & sql & " COMMIT TRANSACTION"

                    ' The complete SQL text is recorded through Funciones.push_bitacora_ for the
                    ' current user before it runs.
                    Funciones.push_bitacora_([GLOBAL].gUsuario, sql, 99, String.Empty, 0)
                    res = SqlHelper.ExecuteNonQuery(sql, [GLOBAL].CONFIG.SystemConnectionString)
                    ' When the header book has no table name, no SQL runs and the function ends
                    ' returning 0, the Integer default.
                    Return res
                End If
            Else
                Throw New Exception("No se encontró ninguna configuración para importar!")
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.UpdateBook: " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Wraps a column name in brackets and doubles any closing bracket, so "a]b" becomes "[a]]b]"
    ''' and Nothing becomes "[]".
    ''' </summary>
    Private Shared Function BracketIdentifier(name As String) As String
        Return "[" & If(name, String.Empty).Replace("]", "]]") & "]"
    End Function
#End Region

#Region "Searching Logic"
    ''' <summary>
    ''' Builds a WHERE clause from each numeric field that differs from a blank instance, then
    ''' reloads every matching ID. For example, DetailBook 5 with ImportBook 9 gives " WHERE
    ''' DetailBook = 5 AND ImportBook = 9 ". A value of 0 cannot be searched for.
    ''' </summary>
    Public Shared Function FindBy(ImportCfg As CLS_HEADERDETAIL_IMPORT) As List(Of CLS_HEADERDETAIL_IMPORT)
        Dim wh As String = String.Empty
        Dim dt As DataTable
        Dim headerTable As String
        Dim crossCfg As List(Of CLS_HEADERDETAIL_IMPORT)
        Try
            If ImportCfg IsNot Nothing Then
                ' A blank instance supplies the default values that mean "not set" for each filter
                ' field.
                Dim ImportCfgFilter As New CLS_HEADERDETAIL_IMPORT
                With ImportCfgFilter
                    If ImportCfg.DetailBook <> .DetailBook Then
                        If wh.Trim = String.Empty Then
                            wh = wh & " DetailBook = " & ImportCfg.DetailBook
                        Else
                            wh = wh & " AND DetailBook = " & ImportCfg.DetailBook
                        End If
                    End If
                    If ImportCfg.HeaderBook <> .HeaderBook Then
                        If wh.Trim = String.Empty Then
                            wh = wh & " HeaderBook = " & ImportCfg.HeaderBook
                        Else
                            wh = wh & " AND HeaderBook = " & ImportCfg.HeaderBook
                        End If
                    End If
                    If ImportCfg.Id <> .Id Then
                        If wh.Trim = String.Empty Then
                            wh = wh & " ID = " & ImportCfg.Id
                        Else
                            wh = wh & " AND ID = " & ImportCfg.Id
                        End If
                    End If
                    If ImportCfg.ImportBook <> .ImportBook Then
                        If wh.Trim = String.Empty Then
                            wh = wh & " ImportBook = " & ImportCfg.ImportBook
                        Else
                            wh = wh & " AND ImportBook = " & ImportCfg.ImportBook
                        End If
                    End If
                    ' With no field set, no WHERE is added and every header row is returned.
                    wh = IIf(wh.Trim = String.Empty, "", " WHERE " & wh & " ")
                End With
                headerTable = Functions.GetHeaderTableName("HeaderDetailImport")
                If Not (headerTable Is Nothing OrElse headerTable.Trim = String.Empty) Then
                    dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & headerTable & wh, [GLOBAL].CONFIG.SystemConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        crossCfg = New List(Of CLS_HEADERDETAIL_IMPORT)
                        For Each dr As DataRow In dt.Rows
                            If Not IsDBNull(dr("ID")) Then
                                ' Each match runs GetConfig again, costing two more queries;
                                ' matches with no field rows come back holding their defaults.
                                crossCfg.Add(New CLS_HEADERDETAIL_IMPORT(CInt(dr("ID"))))
                            End If
                        Next
                        Return crossCfg
                    Else
                        'No se encontró ningun registro!
                    End If
                Else
                    Throw New Exception("No se encuentra configurada la tabla con Header de 'Header/Detail - Sistema' en Variables Generales !")
                End If
            Else
                Throw New Exception("Se debe especificar una configuración de importación para hacer búsqueda!")
            End If

        Catch ex As Exception
            Console.WriteLine("Error @CLS_HeaderDetailImport.FindBy: " & ex.Message)
            Throw ex
        End Try
        ' Reached only when no row matched, so callers get Nothing rather than an empty list;
        ' errors have already been rethrown above.
        FindBy = Nothing
    End Function
    ''' <summary>
    ''' Returns the raw header table rows whose State is not 99, for a simple listing.
    ''' </summary>
    Public Shared Function GetSimpleReportTable() As DataTable
        Dim dt As DataTable = Nothing
        Dim headerTable As String
        Try
            headerTable = Functions.GetHeaderTableName("HeaderDetailImport")
            If headerTable Is Nothing OrElse headerTable.Trim = String.Empty Then
                ' Unlike the other methods, a missing table name shows a message box and returns
                ' Nothing instead of throwing.
                MessageBox.Show("No se encuentra el libro para importación con formato de header/detalle sistema.")
                Exit Function
            Else
                ' Rows with a NULL State are left out as well, since NULL <> 99 is not true in
                ' SQL.
                dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & headerTable & " WHERE State <> 99", [GLOBAL].CONFIG.SystemConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine("Error @CLS_HEADERDETAIL_IMPORT.GetSimpleReportTable: " & ex.Message)
            Throw ex
        End Try
        Return dt
    End Function
#End Region

End Class

End Namespace
