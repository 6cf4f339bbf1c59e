' Reads and writes the signature records of a document book through a header table whose name is
' looked up once, in the constructor, from BookName. Rows come back either as DataTables or mapped
' into CLS_FirmaDelDocumentoInfo by GetEntityObject(Row), which the single-record lookups reuse.
' Insert and Update go the other way, turning an Info into a list of typed field values for the
' shared book functions. Every query builds its SQL from the cached table name and runs on the
' ConnectionString property. Two methods check the catalog for this book's insert or update
' trigger, and getTriggerData returns part of a named object's definition text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_FirmaDelDocumentoDAL
        ''' <summary>
        ''' Key used both to look up the header table name and to address the book in InsertinBook
        ''' and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "iFirmaDelDocumento"

        ''' <summary>
        ''' The connection and the table name are only set when the global configuration exists and
        ''' has a non-empty system connection string; otherwise the connection stays Nothing. The
        ''' table name is resolved only here, so assigning ConnectionString later changes where
        ''' queries run but not which table they name. The CLS_MAESTRA lookup is created without
        ''' this instance's connection string.
        ''' </summary>
        Public Sub New()
            ' Set before the configuration checks so the field holds an empty string, not Nothing,
            ' whenever the lookup below is skipped.
            _masterTableName = String.Empty
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    _ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                    'Obtener el nombre de la tabla maestra para el libro actual
                    _masterTableName = (New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA()).GetHeaderTableName(BookName)
                End If
            End If
        End Sub


#Region "Propiedades"

        ''' <summary>
        ''' Header table name placed into every SQL statement of this class; it has no setter and is
        ''' fixed after construction.
        ''' </summary>
        Private _masterTableName As String
        Private _ConnectionString As String

        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal Value As String)
                _ConnectionString = Value
            End Set
        End Property



#End Region


        ''' <summary>
        ''' Each column is read by name, so the row must carry all of these columns. A column
        ''' holding DBNull leaves that property at its default. A Nothing row gives a default-valued
        ''' Info rather than Nothing.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_FirmaDelDocumentoInfo

            Dim FirmaDelDocumentoInfo As New CLS_FirmaDelDocumentoInfo()

            If Row IsNot Nothing Then
                With FirmaDelDocumentoInfo

                    If Not IsDBNull(Row.Item("Id")) Then .Id = CInt(Row.Item("Id"))

                    If Not IsDBNull(Row.Item("FechaFirmado")) Then .FechaFirmado = CDate(Row.Item("FechaFirmado"))

                    If Not IsDBNull(Row.Item("GrupoFirmante")) Then .GrupoFirmante = CInt(Row.Item("GrupoFirmante"))

                    ' Text columns are not guarded: DBNull.ToString yields an empty string, so a
                    ' null becomes "" and any other value is trimmed.
                    .Iniciales = Row.Item("Iniciales").ToString().Trim()

                    If Not IsDBNull(Row.Item("DocId")) Then .DocId = CInt(Row.Item("DocId"))

                    If Not IsDBNull(Row.Item("Ciclo")) Then .Ciclo = CInt(Row.Item("Ciclo"))

                    .FirmaEncriptada = Row.Item("FirmaEncriptada").ToString().Trim()

                    ' Cancelada is read as an integer while Devuelto is read as a Boolean, though
                    ' both are written with FieldType.SiNo.
                    If Not IsDBNull(Row.Item("Cancelada")) Then .Cancelada = CInt(Row.Item("Cancelada"))

                    If Not IsDBNull(Row.Item("FechaCancelacion")) Then .FechaCancelacion = CDate(Row.Item("FechaCancelacion"))

                    If Not IsDBNull(Row.Item("GrupoOrden")) Then .GrupoOrden = CInt(Row.Item("GrupoOrden"))

                    If Not IsDBNull(Row.Item("DocumentoBookId")) Then .DocumentoBookId = CInt(Row.Item("DocumentoBookId"))

                    If Not IsDBNull(Row.Item("Devuelto")) Then .Devuelto = CBool(Row.Item("Devuelto"))

                    If Not IsDBNull(Row.Item("FechaDevolucion")) Then .FechaDevolucion = CDate(Row.Item("FechaDevolucion"))
                End With
            End If

            Return FirmaDelDocumentoInfo

        End Function

        ''' <summary>
        ''' Returns every row of the header table with no filter.
        ''' </summary>
        Public Function GetEntityObject() As DataTable
            Dim sql As String = String.Format("SELECT * FROM {0}", _masterTableName)

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
        End Function

        ''' <summary>
        ''' Only the first matching row is mapped.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_FirmaDelDocumentoInfo
            Dim sql As String = String.Format("SELECT * FROM {0} WHERE Id = {1}", _masterTableName, Id)

            Dim dtbl As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)

            ' An Id with no matching row leaves the table empty, and Nothing is returned.
            If dtbl Is Nothing OrElse dtbl.Rows.Count = 0 Then Return Nothing
            Return GetEntityObject(dtbl.Rows(0))
        End Function


        ''' <summary>
        ''' Returns the result of InsertinBook. Id is not sent. A Nothing argument skips the body
        ''' and returns 0, the Integer default.
        ''' </summary>
        Public Function Insert(ByVal FirmaDelDocumentoInfo As CLS_FirmaDelDocumentoInfo) As Integer
            If FirmaDelDocumentoInfo IsNot Nothing Then
                With FirmaDelDocumentoInfo
                    Dim fieldList As New List(Of Common.DataLayer.CLS_FieldValues)
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaFirmado", .FechaFirmado, FieldType.Fecha))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("GrupoFirmante", .GrupoFirmante, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("DocId", .DocId, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Ciclo", .Ciclo, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("FirmaEncriptada", .FirmaEncriptada, FieldType.Texto))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Cancelada", .Cancelada, FieldType.SiNo))

                    ' Date.MinValue marks an unset date, so the column is left out instead of
                    ' sending a year-one value; a signature never cancelled keeps FechaCancelacion
                    ' at MinValue and that column is not in the list.
                    If .FechaCancelacion <> Date.MinValue Then fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaCancelacion", .FechaCancelacion, FieldType.Fecha))

                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("GrupoOrden", .GrupoOrden, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("DocumentoBookId", .DocumentoBookId, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
                    If .FechaDevolucion <> Date.MinValue Then fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaDevolucion", .FechaDevolucion, FieldType.Fecha))

                    Return MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, fieldList, Nothing, ConnectionString)
                End With
            End If
        End Function

        ''' <summary>
        ''' Builds the same list as Insert except that FirmaEncriptada is not included, and passes
        ''' .Id to pick the row. Unset dates are not sent. A Nothing argument returns 0.
        ''' </summary>
        Public Function Update(ByVal FirmaDelDocumentoInfo As CLS_FirmaDelDocumentoInfo) As Integer
            If FirmaDelDocumentoInfo IsNot Nothing Then
                With FirmaDelDocumentoInfo
                    Dim fieldList As New List(Of Common.DataLayer.CLS_FieldValues)
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaFirmado", .FechaFirmado, FieldType.Fecha))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("GrupoFirmante", .GrupoFirmante, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("DocId", .DocId, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Ciclo", .Ciclo, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Cancelada", .Cancelada, FieldType.SiNo))

                    If .FechaCancelacion <> Date.MinValue Then fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaCancelacion", .FechaCancelacion, FieldType.Fecha))

                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("GrupoOrden", .GrupoOrden, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("DocumentoBookId", .DocumentoBookId, FieldType.Numero))
                    fieldList.Add(New Common.DataLayer.CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
                    If .FechaDevolucion <> Date.MinValue Then fieldList.Add(New Common.DataLayer.CLS_FieldValues("FechaDevolucion", .FechaDevolucion, FieldType.Fecha))

                    Return MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, fieldList, Nothing, .Id, ConnectionString)
                End With
            End If
        End Function

        ''' <summary>
        ''' Removes the header-table row with the given Id and returns what ExecuteNonQuery reports.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Dim sql As String = String.Format("DELETE FROM {0} WHERE Id = {1}", _masterTableName, Id)
            Return SqlHelper.ExecuteNonQuery(sql, ConnectionString)
        End Function

        ''' <summary>
        ''' All rows whose GrupoFirmante equals the given code.
        ''' </summary>
        Public Function GetEntityObjectByGrupo(ByVal GroupCode As Integer) As DataTable
            Dim sql As String = String.Format("SELECT * FROM {0} WHERE {1} = {2}", _masterTableName, "GrupoFirmante", GroupCode)

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
        End Function

        ''' <summary>
        ''' All rows for one cycle and document pair.
        ''' </summary>
        Public Function getEntityObjectByCicloDocumentoDataTable(ByVal CicloId As Integer, ByVal DocId As Integer) As DataTable

            Dim sql = String.Format("SELECT * FROM {0} WHERE {1} = {2} AND {3} = {4}", _masterTableName, "Ciclo", CicloId, "DocId", DocId)

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)

        End Function
        ''' <summary>
        ''' Maps a record only when exactly one row matches cycle, document and group order; no
        ''' match and several matches both return Nothing, so the caller cannot tell those cases
        ''' apart.
        ''' </summary>
        Public Function getEntityObjectByCicloDocumentoCancelar(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal GrupoOrden As Integer) As CLS_FirmaDelDocumentoInfo
            Dim sql = String.Format("SELECT * FROM {0} WHERE {1} = {2} AND {3} = {4} AND {5}={6}", _
                                    _masterTableName, _
                                    "Ciclo", CicloId, _
                                    "DocId", DocId, _
                                    "GrupoOrden", GrupoOrden)
            Dim dtbl As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)

            If dtbl IsNot Nothing Then
                If dtbl.Rows.Count = 1 Then
                    Return GetEntityObject(dtbl.Rows(0))
                End If
            End If

            Return Nothing

        End Function
        ''' <summary>
        ''' All rows for one cycle and signing group.
        ''' </summary>
        Public Function getEntityObjectsbyCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
            Dim sql As String = String.Format("SELECT * FROM {0} WHERE {1} = {2} AND {3} = {4}", _masterTableName, "Ciclo", CicloId, "GrupoFirmante", GrupoId)
            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)

        End Function
        ''' <summary>
        ''' Joins this book's table (F) with the iCicloDocumento header table (D), whose name is
        ''' looked up on each call. Only Cancelado = 1 adds the filter on uncancelled signatures;
        ''' any other value keeps cancelled ones too. Example: IdCiclo 3, IdDoc 7, Cancelado 1 gives
        ''' "... F.Ciclo=3 AND D.Id=7 AND F.Cancelada=0".
        ''' </summary>
        Public Function getEntityObjectByIdDoc(ByVal IdCiclo As Integer, ByVal IdDoc As Integer, ByVal Cancelado As Integer) As DataTable
            Dim _BookName As String = "iCicloDocumento"
            Dim _iCicloDocumento As String = String.Empty
            Dim gt1 As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA
            _iCicloDocumento = gt1.GetHeaderTableName(_BookName)

            Dim sql As String = String.Format("SELECT * FROM {0} F, {1} D WHERE F.DocId=D.Id AND F.Ciclo={2} AND D.Id={3} {4}",
                                                 _masterTableName,
                                                 _iCicloDocumento,
                                                 IdCiclo,
                                                 IdDoc,
                                                 If(Cancelado = 1, "AND F.Cancelada=0", String.Empty))

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)

        End Function
        ''' <summary>
        ''' Looks in sys.triggers for the insert trigger name when trigger is 0 and the update
        ''' trigger name for any other value. True when at least one row comes back; a Nothing
        ''' table, no rows or any exception gives False.
        ''' </summary>
        Public Function ExistsDefaultTrigger_Config(ByVal trigger As Integer) As Boolean
            Try
                Dim dt As DataTable

                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT Name FROM sys.triggers WHERE name= '{0}'", If(trigger = 0, "tr_iFirmaDelDocumento_Insert", "tr_iFirmaDelDocumento_Update")), _ConnectionString)

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Return True
                    End If
                End If

                Return False
            Catch
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Runs the same query as ExistsDefaultTrigger_Config and gives the same result for the
        ''' same argument.
        ''' </summary>
        Public Function ExistsBookTrigger(ByVal trigger As Integer) As Boolean
            Try
                Dim dt As DataTable

                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT Name FROM sys.triggers WHERE name= '{0}'", If(trigger = 0, "tr_iFirmaDelDocumento_Insert", "tr_iFirmaDelDocumento_Update")), _ConnectionString)

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Return True
                    End If
                End If

                Return False
            Catch
                Return False
            End Try
        End Function
        ''' <summary>
        ''' sp_helptext returns the object's definition one line per row in a "text" column. When
        ''' nothing is collected, no rows return, or the call throws, the query text held in sql is
        ''' returned instead of an empty string.
        ''' </summary>
        Public Function getTriggerData(ByVal trigger As String) As String
            Dim sql = "Select COALESCE(NULL,' ') As val"
            Dim strData As String = String.Empty
            Try
                ' Single quotes in the name are doubled so it stays inside the quoted literal.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Exec sp_helptext '{0}'", Replace(trigger, "'", "''")), _ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim counter As Integer = 0
                    Dim firtsLine As Boolean = True
                    Dim strText As String
                    ' Until the first row whose trimmed text is "GO", counter only counts rows.
                    ' From that row on, counter equals the current row index, so dt.Rows(counter)
                    ' is the current row, appended untrimmed. Kept rows start at the first GO,
                    ' have an index above 4 and exclude the last row. Example: 10 rows with GO at
                    ' index 2 keeps rows 5 to 8 and drops rows 2 to 4 and row 9. With no GO row
                    ' nothing is kept.
                    For Each row As DataRow In dt.Rows
                        strText = row("text").ToString().Trim()
                        If firtsLine AndAlso strText <> "GO" Then
                            counter += 1
                        Else
                            firtsLine = False
                            'solo las que estan después de la primera fila y antes de la ultima linea de sentencias Go
                            If counter > 4 And counter <= dt.Rows.Count - 2 Then
                                strData += dt.Rows(counter).Item("text")
                            End If
                            counter += 1
                        End If
                    Next
                    Return If(Not String.IsNullOrEmpty(strData), strData, sql)
                End If
                Return sql
            Catch
                Return sql
            End Try

        End Function

    End Class
End Namespace
