' Reads and writes batch-signature records, stored as a header table with one row per batch and a
' detail table whose rows link a batch (id_lote) to documents. The constructor resolves both table
' names from BookName and takes the connection string from the global configuration, and every
' later query depends on that setup. Reads map DataRows onto CLS_FirmaPorLoteInfo and its Detalle
' list of CLS_FirmasPorLoteDETInfo. Insert and update flatten the same entity into CLS_FieldValues
' lists and pass them to InsertinBook and UpdateinBook. The delete and mark methods issue direct
' SQL against one table at a time.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports ModEnums
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer.InternalBooks

    Public Class CLS_FirmasPorLoteDAL

        ''' <summary>
        ''' Key passed to CLS_MAESTRA to look up the physical header and detail table names, and to
        ''' InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "iFirmasPorLote"

        Private ReadOnly Property HeaderTableName As String
        Private ReadOnly Property DetailTableName As String

        Public Property ConnectionString As String

        ''' <summary>
        ''' Table names start empty and are filled only when CONFIG exists and has a non-empty
        ''' SystemConnectionString. Otherwise ConnectionString stays unset and both names stay
        ''' empty, and every query below is then formatted with an empty table name.
        ''' </summary>
        Sub New()
            HeaderTableName = String.Empty
            DetailTableName = String.Empty
            If Not IsNothing([GLOBAL].CONFIG) Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                    Dim Maestra As New CLS_MAESTRA
                    HeaderTableName = Maestra.GetHeaderTableName(BookName)
                    DetailTableName = Maestra.GetDetailTableName(BookName)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns the folioLote of the last row when the header is sorted ascending, which is the
        ''' largest stored folio. For example, folios 3, 7 and 5 sort as 3, 5, 7, so it returns 7.
        ''' An empty table returns 0.
        ''' </summary>
        Public Function GetNextFolio() As Integer
            Try
                Dim DT As New DataTable
                DT = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} ORDER BY folioLote", HeaderTableName), ConnectionString)
                If DT IsNot Nothing Then
                    If DT.Rows.Count > 0 Then
                        ' Reads the last row because the query sorts ascending. The cast assumes
                        ' the column holds a number.
                        Dim Last As Integer = CType(DT.Rows(DT.Rows.Count - 1)("folioLote"), Integer)
                        Return Last
                    End If
                End If
                Return 0
            Catch ex As Exception
            End Try
        End Function

        ''' <summary>
        ''' Builds an entity from a row that must contain all seven header columns. The DataRow
        ''' indexer throws if a column is missing. A DBNull value leaves that property at its
        ''' default instead of failing the cast.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_FirmaPorLoteInfo
            'valida parametros
            If Row Is Nothing Then Throw New Exception("Se requiere la fila para poder crear el objeto")

            Dim EntityInfo As New CLS_FirmaPorLoteInfo

            With EntityInfo
                If Not IsDBNull(Row("id")) Then .Id = CType(Row("id"), Integer)
                If Not IsDBNull(Row("claveLote")) Then .ClaveLote = CType(Row("claveLote"), String)
                If Not IsDBNull(Row("descripcionLote")) Then .DescripcionLote = CType(Row("descripcionLote"), String)
                If Not IsDBNull(Row("fechaFirma")) Then .FechaFirmado = CType(Row("fechaFirma"), Date)
                If Not IsDBNull(Row("folioLote")) Then .FolioLote = CType(Row("folioLote"), Integer)
                If Not IsDBNull(Row("cicloFirmaId")) Then .CicloFirmaId = CType(Row("cicloFirmaId"), Integer)
                If Not IsDBNull(Row("Paso")) Then .Paso = CType(Row("Paso"), Integer)
            End With

            Return EntityInfo
        End Function

        ''' <summary>
        ''' Returns every header row and column as a raw DataTable, without mapping it to entities.
        ''' </summary>
        Public Function GetEntityObject() As DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", HeaderTableName), ConnectionString)
        End Function

        ''' <summary>
        ''' Loads one header by id, then all detail rows whose id_lote equals that id. If no header
        ''' row matches, it still returns a new entity with default values, and its Detalle list may
        ''' still be filled from the detail query.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_FirmaPorLoteInfo
            Try
                'Carga la cabecera
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE (id = {1})", HeaderTableName, Id), ConnectionString)
                Dim Rec400Info As New CLS_FirmaPorLoteInfo
                If DT IsNot Nothing Then
                    If DT.Rows.Count > 0 Then
                        With Rec400Info
                            ' IIf keeps the property's current default when the column is DBNull.
                            ' Both branches are evaluated, and the result passes through Object
                            ' before it is assigned.
                            .Id = IIf(IsDBNull(DT.Rows(0)("id")), .Id, DT.Rows(0)("id"))
                            .ClaveLote = IIf(IsDBNull(DT.Rows(0)("claveLote")), .ClaveLote, DT.Rows(0)("claveLote"))
                            .DescripcionLote = IIf(IsDBNull(DT.Rows(0)("descripcionLote")), .DescripcionLote, DT.Rows(0)("descripcionLote"))
                            .FechaFirmado = IIf(IsDBNull(DT.Rows(0)("fechaFirma")), .FechaFirmado, DT.Rows(0)("fechaFirma"))
                            .FolioLote = IIf(IsDBNull(DT.Rows(0)("folioLote")), .FolioLote, DT.Rows(0)("folioLote"))
                            .CicloFirmaId = IIf(IsDBNull(DT.Rows(0)("cicloFirmaId")), .CicloFirmaId, DT.Rows(0)("cicloFirmaId"))
                            .Paso = IIf(IsDBNull(DT.Rows(0)("Paso")), .Paso, DT.Rows(0)("Paso"))
                        End With
                    End If
                End If
                'Carga el Detalle
                DT = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE id_lote = {1} ", DetailTableName, Id), ConnectionString)
                If DT IsNot Nothing Then
                    If DT.Rows.Count > 0 Then

                        ' Each detail row becomes one entry. A DBNull id_lote or id_documento maps
                        ' to 0, and a DBNull devuelto maps to False.
                        For Each DR As DataRow In DT.Rows
                            Dim Det As New CLS_FirmasPorLoteDETInfo
                            With Det
                                .IdLote = If(IsDBNull(DR("id_lote")), 0, DR("id_lote"))
                                Det.IdDocumento = If(IsDBNull(DR("id_documento")), 0, DR("id_documento"))
                                Det.Devuelto = If(IsDBNull(DR("devuelto")), False, DR("devuelto"))
                            End With

                            Rec400Info.Detalle.Add(Det)
                        Next
                    End If
                End If

                Return Rec400Info
            Catch ex As Exception
                ' Any failure in either query is reported on the console and raised again as a new
                ' Exception that carries only the original message.
                Dim Mensaje = String.Format("Al tratar de obtener la información se generó el siguiente error:  {0}", ex.Message)
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try
        End Function

        ''' <summary>
        ''' Throws on a Nothing entity. Otherwise it passes the header fields, the per-detail field
        ''' lists and the connection string to InsertinBook and returns its integer result.
        ''' </summary>
        Public Function Insert(ByVal FirmasPorLote As CLS_FirmaPorLoteInfo) As Integer

            If FirmasPorLote Is Nothing Then Throw New Exception("Se requiere una entidad del libro para poder insertar la información")

            'INSERTAR CABECERA
            Dim _Header As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
            With FirmasPorLote
                ' Id is not among the header fields, so the entity's Id plays no part in the
                ' insert.
                _Header.Add(New CLS_FieldValues("claveLote", .ClaveLote, FieldType.Texto))
                _Header.Add(New CLS_FieldValues("descripcionLote", .DescripcionLote, FieldType.Texto))
                _Header.Add(New CLS_FieldValues("fechaFirma", .FechaFirmado, FieldType.Fecha))
                _Header.Add(New CLS_FieldValues("folioLote", .FolioLote, FieldType.Numero))
                _Header.Add(New CLS_FieldValues("cicloFirmaId", .CicloFirmaId, FieldType.Numero))
                _Header.Add(New CLS_FieldValues("Paso", .Paso, FieldType.Numero))
            End With

            'INSERTAR DETALLE
            Dim _details As New List(Of List(Of CLS_FieldValues))
            ' Builds one list of three fields per detail, in the entity's Detalle order. id_lote
            ' is taken from each detail as it is, not from the new header.
            For Each detail As CLS_FirmasPorLoteDETInfo In FirmasPorLote.Detalle
                Dim _detail As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With detail
                    _detail.Add(New CLS_FieldValues("id_lote", .IdLote, FieldType.Numero))
                    _detail.Add(New CLS_FieldValues("id_documento", .IdDocumento, FieldType.Numero))
                    _detail.Add(New CLS_FieldValues("devuelto", .Devuelto, FieldType.SiNo))
                End With
                _details.Add(_detail)
            Next

            Return InsertinBook(BookName, _Header, _details, ConnectionString)

        End Function

        ''' <summary>
        ''' Builds the same header and detail field lists as Insert, then hands them to UpdateinBook
        ''' together with the entity's Id, which selects the record to change.
        ''' </summary>
        Public Function update(ByVal FirmasPorLote As CLS_FirmaPorLoteInfo) As Integer
            'INSERTAR CABECERA
            Dim _Header As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
            With FirmasPorLote
                _Header.Add(New CLS_FieldValues("claveLote", .ClaveLote, FieldType.Texto))
                _Header.Add(New CLS_FieldValues("descripcionLote", .DescripcionLote, FieldType.Texto))
                _Header.Add(New CLS_FieldValues("fechaFirma", .FechaFirmado, FieldType.Fecha))
                _Header.Add(New CLS_FieldValues("folioLote", .FolioLote, FieldType.Numero))
                _Header.Add(New CLS_FieldValues("cicloFirmaId", .CicloFirmaId, FieldType.Numero))
                _Header.Add(New CLS_FieldValues("Paso", .Paso, FieldType.Numero))
            End With

            'INSERTAR DETALLE
            Dim _details As New List(Of List(Of CLS_FieldValues))
            For Each detail As CLS_FirmasPorLoteDETInfo In FirmasPorLote.Detalle
                Dim _detail As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With detail
                    _detail.Add(New CLS_FieldValues("id_lote", .IdLote, FieldType.Numero))
                    _detail.Add(New CLS_FieldValues("id_documento", .IdDocumento, FieldType.Numero))
                    _detail.Add(New CLS_FieldValues("devuelto", .Devuelto, FieldType.SiNo))
                End With
                _details.Add(_detail)
            Next

            Return UpdateinBook(BookName, _Header, _details, FirmasPorLote.Id)
        End Function

        ''' <summary>
        ''' Deletes header rows with this id and returns True whatever the affected row count. The
        ''' statement does not touch detail rows for that id_lote.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Boolean
            SqlHelper.ExecuteNonQuery(String.Format("delete from {0} where id = {1}", HeaderTableName, Id), ConnectionString)
            Return True
        End Function

        ''' <summary>
        ''' Deletes detail rows that match the batch id, cicloFirmaId and Paso. Returns False when
        ''' no row was removed, so a repeated call on the same keys returns False.
        ''' </summary>
        Public Function DeleteDET(ByVal Id As Integer, ByVal CicloId As Integer, ByVal Paso As Integer) As Boolean
            If SqlHelper.ExecuteNonQuery(String.Format("delete from {0} where id_lote = {1} and cicloFirmaId = {2} and Paso = {3}", DetailTableName, Id, CicloId, Paso), ConnectionString) <= 0 Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Sets devuelto to 1 on the matching detail rows. As with DeleteDET, it returns False when
        ''' the filter matches no row.
        ''' </summary>
        Public Function MarcarDevueltoLoteDet(ByVal Id As Integer, ByVal CicloId As Integer, ByVal Paso As Integer) As Boolean
            If SqlHelper.ExecuteNonQuery(String.Format("update {0} set devuelto = 1 where id_lote = {1} and cicloFirmaId = {2} and Paso = {3}", DetailTableName, Id, CicloId, Paso), ConnectionString) <= 0 Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Returns only the id and descripcionLote columns of every header row.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("select {0}, {1} from {2}", "id", "descripcionLote", HeaderTableName), ConnectionString)
        End Function

    End Class


End Namespace
