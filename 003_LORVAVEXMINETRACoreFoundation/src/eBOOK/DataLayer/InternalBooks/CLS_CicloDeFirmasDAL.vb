' Reads and writes signing-cycle records in the Cls_CicloDeFirmas table, converting between
' DataRow objects and CLS_CicloDeFirmasInfo entities. The constructor takes the connection string
' from CONFIG and resolves HeaderTableName, which every single-table query places right after the
' bracketed table name, so it must run before any lookup. Reads and deletes build SQL text and
' call ExecuteDatatable or ExecuteScalar. Inserts and updates hand a field list to InsertinBook
' and UpdateinBook. Every lookup that returns an entity goes through the DataRow overload of
' GetEntityObject, and the help-table methods also read ClsCP_Processes, whose header comes from
' BookName2.
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_CicloDeFirmasDAL

#Region "Constants"
    ''' <summary>
    ''' Book key passed to GetHeaderTableName and to InsertinBook/UpdateinBook, so it ties this
    ''' class to its table definition.
    ''' </summary>
    Public Const BookName As String = "iCicloDeFirmas"
    ''' <summary>
    ''' Book key used only to resolve the header placed after [ClsCP_Processes] in the process help
    ''' queries.
    ''' </summary>
    Public Const BookName2 As String = "ProceduresDb"
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Stays String.Empty when the constructor skips setup, so queries then run with nothing after
    ''' the table name.
    ''' </summary>
    Private HeaderTableName As String = String.Empty
    ''' <summary>
    ''' Public and settable, so callers can point an instance elsewhere after construction; it stays
    ''' Nothing if CONFIG is missing or has no connection string.
    ''' </summary>
    Public Property ConnectionString As String
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Both the connection string and the header name are set only when CONFIG exists and its
    ''' SystemConnectionString is non-empty. Otherwise the instance keeps Nothing and an empty
    ''' header.
    ''' </summary>
    Public Sub New()
        If CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                ConnectionString = CONFIG.SystemConnectionString
                Dim entitylayer As New CLS_MAESTRA
                HeaderTableName = entitylayer.GetHeaderTableName(BookName)
            End If
        End If
    End Sub
#End Region

#Region "Get Entity Objects and Tables"

    ''' <summary>
    ''' The single mapping point from a row to an entity. A null row returns a new default entity,
    ''' not Nothing. Each nullable column is checked with IsDBNull, so a DBNull leaves that property
    ''' at its default. Clave, Descripcion and Name go through ToString.Trim, which turns DBNull
    ''' into an empty string. The row must contain every column named here, or Item throws.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo

        Dim CicloDeFirmasInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo

        If Row IsNot Nothing Then

            With CicloDeFirmasInfo
                If Not IsDBNull(Row.Item("Id")) Then
                    .Id = CInt(Row.Item("Id"))
                End If
                .Clave = Row.Item("Clave").ToString.Trim

                If Not IsDBNull(Row.Item("BookId")) Then
                    .BookId = CInt(Row.Item("BookId"))
                End If

                .Descripcion = Row.Item("Descripcion").ToString.Trim
                .Nombre = Row.Item("Name").ToString.Trim
                If Not IsDBNull(Row.Item("TipodeCiclo")) Then
                    ' The stored integer is cast straight to eTipoDeCiclo, so a number with no
                    ' matching enum member still passes through unchanged.
                    .TipodeCiclo = CType(CInt(Row.Item("TipodeCiclo")), LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo)
                End If
                If Not IsDBNull(Row.Item("PermitirCancelar")) Then
                    .PermitirCancelar = CInt(Row.Item("PermitirCancelar"))
                End If
                If Not IsDBNull(Row.Item("PermitirDescartar")) Then
                    .PermitirDescartar = CInt(Row.Item("PermitirDescartar"))
                End If
                If Not IsDBNull(Row.Item("ProcesoTerminalCiclo")) Then
                    .ProcesoTerminalCiclo = CInt(Row.Item("ProcesoTerminalCiclo"))
                End If

                If Not IsDBNull(Row.Item("UseSchedule")) Then
                    .UseSchedule = CBool(Row.Item("UseSchedule"))
                End If

                If Not IsDBNull(Row.Item("ScheduleId")) Then
                    .ScheduleId = CInt(Row.Item("ScheduleId"))
                End If
                If Not IsDBNull(Row.Item("ActivarFirmaLote")) Then
                    .ActivarFirmaLote = CBool(Row.Item("ActivarFirmaLote"))
                End If

                If Not IsDBNull(Row.Item("AutoFinalizaProceso")) Then
                    .AutoFinalizaProceso = CBool(Row.Item("AutoFinalizaProceso"))
                End If

                If Not IsDBNull(Row.Item("ReporteLotes")) Then
                    .ReporteLotes = CInt(Row.Item("ReporteLotes"))
                End If

                If Not IsDBNull(Row.Item("ActivaDevolucion")) Then
                    .ActivaDevolucion = CBool(Row.Item("ActivaDevolucion"))
                End If

                If Not IsDBNull(Row.Item("ReporteDevolucion")) Then
                    .ReporteDevolucion = CInt(Row.Item("ReporteDevolucion"))
                End If
                If Not IsDBNull(Row.Item("CamposValidacionSustitucion")) Then
                    .CamposValidacionSustitucion = CStr(Row.Item("CamposValidacionSustitucion"))
                End If
            End With

        End If
        Return CicloDeFirmasInfo
    End Function

    ''' <summary>
    ''' Returns every row with all columns and no filter, as a raw DataTable rather than entities.
    ''' </summary>
    Public Function GetEntityObject() As DataTable
        Return ExecuteDatatable(String.Format("SELECT * FROM [Cls_CicloDeFirmas] {0}", HeaderTableName), ConnectionString)
    End Function

    ''' <summary>
    ''' A null key is treated as an empty string, and single quotes are doubled before the key is
    ''' placed in the literal. For example, O'Neil becomes 'O''Neil'. Only the first matching row is
    ''' mapped, and Nothing is returned when no row matches.
    ''' </summary>
    Public Function GetEntityObject(ByVal Clave As String) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Dim Result As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo = Nothing

        Dim table As DataTable = ExecuteDatatable(String.Format("Select * from [Cls_CicloDeFirmas] {0} where {1}='{2}'", HeaderTableName, "Clave", If(Clave, String.Empty).Replace("'", "''")), ConnectionString)
        If table IsNot Nothing Then
            If table.Rows.Count > 0 Then
                Result = GetEntityObject(table.Rows(0))
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The integer Id is formatted into a quoted literal. Unlike the Clave overload, no match
    ''' passes Nothing to the row overload, so the caller gets a default entity instead of Nothing.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo

        Dim CicloDeFirmasDT As DataTable = ExecuteDatatable(String.Format("SELECT * FROM [Cls_CicloDeFirmas] {0} WHERE Id='{1}' ", HeaderTableName, Id), ConnectionString)
        Return GetEntityObject(If(CicloDeFirmasDT.Rows.Count > 0, CicloDeFirmasDT.Rows(0), Nothing))

    End Function

#End Region

#Region "Insert Update Delete"

    ''' <summary>
    ''' Builds the column list with a FieldType hint for each value and returns whatever
    ''' InsertinBook returns. Id is not sent. Booleans are turned into text with CStr, so True
    ''' becomes "True". A Nothing entity returns 0 without touching the database.
    ''' </summary>
    Public Function Insert(ByVal CicloDeFirmasInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        If CicloDeFirmasInfo IsNot Nothing Then
            With CicloDeFirmasInfo
                Dim ListofFields As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Clave", .Clave, FieldType.Clave))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("BookId", CStr(.BookId), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Name", .Nombre, FieldType.Texto))
                ' The enum is stored as its integer text, so a value of 2 is sent as "2" tagged as
                ' Texto rather than Numero.
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("TipodeCiclo", CStr(CInt(.TipodeCiclo)), FieldType.Texto))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("PermitirCancelar", CStr(.PermitirCancelar), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("PermitirDescartar", CStr(.PermitirDescartar), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ProcesoTerminalCiclo", CStr(.ProcesoTerminalCiclo), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("UseSchedule", CStr(.UseSchedule), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ScheduleId", CStr(.ScheduleId), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ActivarFirmaLote", CStr(.ActivarFirmaLote), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("AutoFinalizaProceso", CStr(.AutoFinalizaProceso), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ReporteLotes", CStr(.ReporteLotes), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ActivaDevolucion", CStr(.ActivaDevolucion), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ReporteDevolucion", CStr(.ReporteDevolucion), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("CamposValidacionSustitucion", .CamposValidacionSustitucion, FieldType.Texto))
                Return InsertinBook(BookName, ListofFields, Nothing, ConnectionString)
            End With
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Sends the same fields as Insert plus Id, and also passes .Id separately so UpdateinBook can
    ''' target the row. A Nothing entity returns 0.
    ''' </summary>
    Public Function Update(ByVal CicloDeFirmasInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        If CicloDeFirmasInfo IsNot Nothing Then
            With CicloDeFirmasInfo
                Dim ListofFields As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Clave", .Clave, FieldType.Clave))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("BookId", CStr(.BookId), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Id", CStr(.Id), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Name", .Nombre, FieldType.Texto))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("TipodeCiclo", CStr(CInt(.TipodeCiclo)), FieldType.Texto))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("PermitirCancelar", CStr(.PermitirCancelar), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("PermitirDescartar", CStr(.PermitirDescartar), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ProcesoTerminalCiclo", CStr(.ProcesoTerminalCiclo), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("UseSchedule", CStr(.UseSchedule), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ScheduleId", CStr(.ScheduleId), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ActivarFirmaLote", CStr(.ActivarFirmaLote), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("AutoFinalizaProceso", CStr(.AutoFinalizaProceso), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ReporteLotes", CStr(.ReporteLotes), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ActivaDevolucion", CStr(.ActivaDevolucion), FieldType.SiNo))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("ReporteDevolucion", CStr(.ReporteDevolucion), FieldType.Numero))
                ListofFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("CamposValidacionSustitucion", .CamposValidacionSustitucion, FieldType.Texto))
                Return UpdateinBook(BookName, ListofFields, Nothing, .Id, ConnectionString)
            End With

        End If
        Return 0
    End Function


    ''' <summary>
    ''' The header and Id are spliced in as in the lookups. The result is the ExecuteScalar value
    ''' converted with CType, and a Nothing result converts to 0.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return CType(ExecuteScalar(String.Format("DELETE FROM [Cls_CicloDeFirmas] {0} WHERE Id='{1}'", HeaderTableName, Id), ConnectionString), Integer)
    End Function
#End Region

    ''' <summary>
    ''' Returns the raw rows whose BookId equals the argument, with the number written as a quoted
    ''' literal.
    ''' </summary>
    Public Function getEntityObjectByBookId(ByVal BookId As Integer) As DataTable
        Return ExecuteDatatable(String.Format("SELECT * FROM [Cls_CicloDeFirmas] {0} WHERE {1}='{2}' ", HeaderTableName, "BookId", BookId), ConnectionString)
    End Function

    ''' <summary>
    ''' Returns only Id, Clave and Name, for pick lists. The header is resolved again through
    ''' GetHeaderTableName instead of the cached field, and the method returns Nothing when that
    ''' lookup gives an empty name.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim _Result As DataTable = Nothing
        Dim entitylayer As New CLS_MAESTRA
        entitylayer.ConnectionString = ConnectionString
        Dim MaestraHeaderTableName As String = GetHeaderTableName(BookName)
        If Not String.IsNullOrEmpty(MaestraHeaderTableName) Then
            _Result = ExecuteDatatable(String.Format("SELECT {0},{1},{2} from [Cls_CicloDeFirmas] {3}", "Id", "Clave", "Name", MaestraHeaderTableName), ConnectionString)
        End If
        Return _Result
    End Function

    ''' <summary>
    ''' Same shape as GetSimpleHelpTable, but it reads ClsCP_Processes with DisplayName as the label
    ''' and uses the BookName2 header. It returns Nothing when that header is empty.
    ''' </summary>
    Public Function GetProcessHelpTable() As DataTable
        Dim _Result As DataTable = Nothing
        Dim entitylayer As New CLS_MAESTRA
        entitylayer.ConnectionString = ConnectionString
        Dim MaestraHeaderTableName As String = GetHeaderTableName(BookName2)
        If Not String.IsNullOrEmpty(MaestraHeaderTableName) Then
            _Result = ExecuteDatatable(String.Format("SELECT {0},{1},{2} from [ClsCP_Processes] {3}", "Id", "Clave", "DisplayName", MaestraHeaderTableName), ConnectionString)
        End If
        Return _Result
    End Function

    ''' <summary>
    ''' Returns the process row linked to one cycle. The subquery reads ProcesoTerminalCiclo from
    ''' the cycle with the given Id, and the outer query returns the processes whose Id matches it.
    ''' For example, cycle 7 with ProcesoTerminalCiclo 12 yields process 12. Any exception is
    ''' swallowed and the method returns Nothing.
    ''' </summary>
    Public Function GetProcessHelpById(ByVal CicloId As Integer) As DataTable
        Dim _Result As DataTable = Nothing
        Try
            ' This header lookup uses CONFIG.SystemConnectionString directly rather than the
            ' instance's ConnectionString, so CONFIG must be set even if the property was assigned
            ' by hand.
            Dim procesoHeaderTableName As String = GetHeaderTableName(BookName2, CONFIG.SystemConnectionString)
            ' Format slots: {0} Id, {1} Clave, {2} DisplayName, {3} ProcesoTerminalCiclo, {4} the
            ' cycle header, {5} the process header, {6} CicloId. {0} serves both the outer and
            ' inner Id columns.
            Dim ciclo As DataTable = ExecuteDatatable(String.Format("SELECT {0},{1},{2} from [ClsCP_Processes] {5} WHERE {0} IN (SELECT {3} FROM [Cls_CicloDeFirmas] {4} WHERE {0}='{6}')", "Id", "Clave", "DisplayName", "ProcesoTerminalCiclo", HeaderTableName, procesoHeaderTableName, CicloId), ConnectionString)
            _Result = ciclo
        Catch
        End Try
        Return _Result
    End Function


    ''' <summary>
    ''' Runs the caller's SQL text unchanged on this instance's connection and converts the scalar
    ''' result to Integer.
    ''' </summary>
    Public Function ExecuteProcedureTerminalCF(ByVal query As String) As Integer
        Try
            Return CType(ExecuteScalar(query, ConnectionString), Integer)
        Catch ex As Exception
            ' Returning Nothing from an Integer function yields 0, so a failure looks the same as
            ' a query that returned zero.
            Return Nothing
        End Try
    End Function

End Class
End Namespace
