' Reads and writes semaphore configuration records stored in the table behind the iSemaphoreConfig
' book, and maps them to and from CLS_SemaphoreConfigInfo objects. Every database method first
' asks CLS_MAESTRA for the header table name registered under BookName. It then runs SQL text
' through SqlHelper on the ConnectionString property, so that property must hold a connection
' before any call. The Id and Code lookups and FindBy all pass their rows through the DataRow
' overload of GetEntityObject, while Insert and Update hand column lists to the shared book
' routines instead of writing SQL here. Most methods catch failures, print a context message to
' the console and rethrow it as a new plain Exception.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Configuration
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Global
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports System.Text

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Clase SemaphoreConfigDAL de la capa de acceso a datos
    ''' </summary>
    ''' <remarks>Esta clase implementa metodos que se pueden usar para
    ''' hacer operaciones basicas sobre la tabla del libro iSemaphoreConfig,
    ''' Tales como:
    ''' Insert, Update, Delete, Select
    ''' </remarks>
    Public Class CLS_SemaphoreConfigDAL

        ''' <summary>
        ''' Key under which the book is registered in the master of books; the physical table name
        ''' is not fixed here but resolved from this key on every call, so changing it changes which
        ''' table every method touches.
        ''' </summary>
        Public Const BookName As String = "iSemaphoreConfig"

        ''' <summary>
        ''' Used by every method for both the table-name lookup and the data statements; it stays
        ''' Nothing when the constructor finds no global configuration, and the caller must then set
        ''' it before use.
        ''' </summary>
        Public Property ConnectionString() As String

#Region "Constructor"

        Public Sub New()
            ' Copies the system connection only when the global configuration exists and holds a
            ' non-empty value, so a new instance may be left with the property unset.
            If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

#End Region

#Region "MEtodos Get"

        ''' <summary>
        ''' Obtiene un registro especifico de la base de datos en un objeto CLS_SemaphoreConfigInfo
        ''' </summary>
        ''' <param name="Id">Identificador de la tabla SemaphoreConfig</param>
        ''' <returns>Instancia de la clase CLS_SemaphoreConfigInfo, con los datos cargados</returns>
        ''' <remarks>Si no encuentra el registro deseado, retorna Nothing (nada)</remarks>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SemaphoreConfigInfo

            ' Stays Nothing unless a matching row is found, which is how this overload reports a
            ' missing record.
            Dim Result As CLS_SemaphoreConfigInfo = Nothing
            Try
                ' A new CLS_MAESTRA is built on each call with the same connection, so the table
                ' name is looked up again on every read rather than cached.
                Dim MaestraDal As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim ConfiguracionTableName As String = MaestraDal.GetHeaderTableName(BookName)
                Dim tabla As DataTable = Nothing

                ' An empty or missing table name is treated as the book not being registered; the
                ' throw lands in the Catch below, so the caller sees this text behind the
                ' object-not-found prefix.
                If String.IsNullOrEmpty(ConfiguracionTableName) Then
                    Throw New Exception(String.Format("No se encuentra el libro con el nombre [{0}] en la maestra de libros", BookName))
                End If

                ' The integer Id is formatted straight into the WHERE clause on Id_Config; only
                ' the first returned row is used.
                tabla = SqlHelper.ExecuteDatatable(String.Format("Select * from {0} where  Id_Config= {1}", ConfiguracionTableName, Id), ConnectionString)

                If Not tabla Is Nothing AndAlso tabla.Rows.Count > 0 Then
                    ' Column mapping is delegated to the DataRow overload, which wraps its own
                    ' failures, so such a message is wrapped twice, e.g. "No se pudo obtener un
                    ' objeto [...] para el identificador [5]. No se pudo obtener un objeto [...].
                    ' <cause>".
                    Result = GetEntityObject(tabla.Rows(0))
                End If

            Catch ex As Exception
                ' Every failure, including the missing-book case, becomes a new plain Exception
                ' carrying the Id and the original message; the original exception type is not
                ' carried over.
                Dim Message As String = String.Format("No se pudo obtener un objeto [CLS_SemaphoreConfigInfo] para el identificador [{0}]. {1}", Id, ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Obtiene un registro especifico de la base de datos en un objeto CLS_SemaphoreConfigInfo
        ''' </summary>
        ''' <param name="Code">Clave del objeto</param>
        ''' <returns>Instancia de la clase CLS_SemaphoreConfigInfo, con los datos cargados</returns>
        ''' <remarks>Si no encuentra el registro deseado, retorna Nothing (nada)</remarks>
        Public Function GetEntityObject(ByVal Code As String) As CLS_SemaphoreConfigInfo

            Dim Result As CLS_SemaphoreConfigInfo = Nothing
            Try
                ' Same flow as the Id overload, but the match is made on the Cod_Config column.
                Dim MaestraDal As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim ConfiguracionTableName As String = MaestraDal.GetHeaderTableName(BookName)
                Dim tabla As DataTable = Nothing

                If String.IsNullOrEmpty(ConfiguracionTableName) Then
                    Throw New Exception(String.Format("No se encuentra el libro con el nombre [{0}] en la maestra de libros", BookName))
                End If

                ' The code is passed through Funciones.sqlEscape and enclosed in single quotes;
                ' when several rows share the code, only the first one returned is mapped.
                tabla = SqlHelper.ExecuteDatatable(String.Format("Select * from {0} where {1}= '{2}'", ConfiguracionTableName, "Cod_Config", Funciones.sqlEscape(Code)), ConnectionString)

                If Not tabla Is Nothing AndAlso tabla.Rows.Count > 0 Then
                    Result = GetEntityObject(tabla.Rows(0))
                End If

            Catch ex As Exception
                ' The message reuses the identifier wording but reports the Code string; a Nothing
                ' code is rendered by String.Format as empty brackets.
                Dim Message As String = String.Format("No se pudo obtener un objeto [CLS_SemaphoreConfigInfo] para el identificador [{0}]. {1}", Code, ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Construye un objeto tipo [CLS_SemaphoreConfigInfo] a partir de un Row
        ''' </summary>
        ''' <param name="Row">Registro de la tabla</param>
        ''' <returns>Instancia de la clase CLS_SemaphoreConfigInfo con los datos poblados</returns>
        ''' <remarks>Esta funcion convierte un row (Fila de Datatable) en un objeto 
        ''' del tipo CLS_SemaphoreConfigInfo. No carga los detalles del objeto</remarks>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_SemaphoreConfigInfo
            ' A non-null row returns from inside the Try, and a null row always ends in an
            ' exception, so callers never get Nothing from this overload.
            Dim Result As CLS_SemaphoreConfigInfo = Nothing
            Try
                If Not Row Is Nothing Then
                    Dim dal As New CLS_SemaphoreConfigInfo()
                    With dal
                        ' Nullable columns are copied only when they are not DBNull, so the object
                        ' keeps its default values otherwise; a stored value that CType cannot
                        ' convert raises an error that is wrapped below.
                        If Not IsDBNull(Row.Item("Id_Config")) Then .Id = CType(Row.Item("Id_Config"), Integer)
                        ' Cod_Config, Relacion and Descripcion are read without a DBNull check
                        ' because DBNull.ToString() gives an empty string; Trim strips padding
                        ' from fixed-width values, e.g. "ABC   " becomes "ABC".
                        .Code = Row.Item("Cod_Config").ToString().Trim()
                        .Name = Row.Item("Relacion").ToString().Trim()
                        .Description = Row.Item("Descripcion").ToString().Trim()
                        If Not IsDBNull(Row.Item("Id_Horario")) Then .ScheduleId = CType(Row.Item("Id_Horario"), Integer)
                        If Not IsDBNull(Row.Item("Reporte_Verde")) Then .ReportGreenId = CType(Row.Item("Reporte_Verde"), Integer)
                        If Not IsDBNull(Row.Item("Reporte_Amarillo")) Then .ReportYellowId = CType(Row.Item("Reporte_Amarillo"), Integer)
                        If Not IsDBNull(Row.Item("Reporte_Rojo")) Then .ReportRedId = CType(Row.Item("Reporte_Rojo"), Integer)
                        If Not IsDBNull(Row.Item("Reporte_Principal")) Then .PrincipalReportId = CType(Row.Item("Reporte_Principal"), Integer)
                        If Not IsDBNull(Row.Item("Leyenda_Verde")) Then .DescriptionGreen = CType(Row.Item("Leyenda_Verde"), String)
                        If Not IsDBNull(Row.Item("Leyenda_Rojo")) Then .DescriptionRed = CType(Row.Item("Leyenda_Rojo"), String)
                        If Not IsDBNull(Row.Item("Leyenda_Amarillo")) Then .DescriptionYellow = CType(Row.Item("Leyenda_Amarillo"), String)
                        ' CType turns a stored numeric 1 or 0 into True or False, which matches
                        ' the 1/0 values written by Insert and Update.
                        If Not IsDBNull(Row.Item("Usar_Agenda")) Then .UsarAgenda = CType(Row.Item("Usar_Agenda"), Boolean)
                    End With
                    Return dal
                Else
                    Throw New Exception("No se permite convertir fila nula en datos del objeto.")
                End If
            Catch ex As Exception
                ' Rethrown as a plain Exception, so the calling overloads add their own prefix on
                ' top of this one.
                Dim Message As String = String.Format("No se pudo obtener un objeto [CLS_SemaphoreConfigInfo]. {0}", ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Devuelve el ID de la configuracion con la clave especificada
        ''' </summary>
        ''' <param name="Code">Clave de la configuracion</param>
        ''' <returns>Identificador de la configuracion</returns>
        ''' <remarks>Si el libro no se encuentra en la maestra de libros, lanza una excepcion</remarks>
        Public Function GetId(ByVal Code As String) As Integer
            ' Unlike the Get overloads, this method has no Try block, so errors from the lookup or
            ' the query reach the caller unwrapped.
            Dim tabla As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tabla) Then
                ' If the scalar comes back as Nothing, CType yields 0; a DBNull value would
                ' instead make the conversion throw.
                Return CType(SqlHelper.ExecuteScalar(String.Format("SELECT Id_Config FROM {0} WHERE {1}='{2}'", tabla, "Cod_Config", Funciones.sqlEscape(Code)), ConnectionString), Integer)
            Else
                Throw New Exception(String.Format("No se encuentra el libro con el nombre [{0}] en la maestra de libros", BookName))
            End If
        End Function

#End Region

#Region "MEtodos Insert Update Delete"

        ''' <summary>
        ''' Inserta un nuevo objeto en la base de datos
        ''' </summary>
        ''' <param name="Additional">Objeto que se va a insertar en la base de datos</param>
        ''' <returns>Identificador del elemento insertado</returns>
        Public Function Insert(ByVal Additional As CLS_SemaphoreConfigInfo) As Integer
            ' A normal return always carries InsertinBook's result, because any exception that
            ' leaves Resul at 0 is rethrown by the Catch.
            Dim Resul As Integer
            Try
                If Not Additional Is Nothing Then
                    With Additional
                        Dim Campos As New List(Of CLS_FieldValues)
                        ' Unlike Update, the list does not include Id_Config; Cod_Config is the
                        ' only field tagged FieldType.Clave.
                        Campos.Add(New CLS_FieldValues("Cod_Config", .Code, ModEnums.FieldType.Clave)) 'Cod_Config CHAR(50)
                        Campos.Add(New CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto)) 'Descripcion CHAR(50)
                        Campos.Add(New CLS_FieldValues("Relacion", .Name, ModEnums.FieldType.Texto))
                        Campos.Add(New CLS_FieldValues("Id_Horario", .ScheduleId, ModEnums.FieldType.Numero)) 'Id_Horario
                        Campos.Add(New CLS_FieldValues("Id_Libro_Origen", .WorkspaceId, ModEnums.FieldType.Numero)) 'Id_Libro_Origen
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Amarillo", .YellowFilterId, ModEnums.FieldType.Numero)) 'Id_Filtro_Amarillo
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Verde", .GreenFilterId, ModEnums.FieldType.Numero)) 'Id_Filtro_Verde
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Rojo", .RedFilterId, ModEnums.FieldType.Numero)) 'Id_Filtro_Rojo
                        Campos.Add(New CLS_FieldValues("Reporte_Verde", .ReportGreenId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Amarillo", .ReportYellowId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Rojo", .ReportRedId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Principal", .PrincipalReportId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Leyenda_Verde", .DescriptionGreen, ModEnums.FieldType.Texto)) 'Leyenda_Verde
                        Campos.Add(New CLS_FieldValues("Leyenda_Rojo", .DescriptionRed, ModEnums.FieldType.Texto)) 'Leyenda_Rojo
                        Campos.Add(New CLS_FieldValues("Leyenda_Amarillo", .DescriptionYellow, ModEnums.FieldType.Texto)) 'Leyenda_Amarillo
                        ' UsarAgenda is sent as the string "1" or "0" tagged Numero, e.g. True
                        ' produces "1"; IIf evaluates both branches, which has no effect here
                        ' because both are constants.
                        Campos.Add(New CLS_FieldValues("Usar_Agenda", CStr(IIf(.UsarAgenda, 1, 0)), ModEnums.FieldType.Numero)) 'Usar_Agenda

                        ' The field list is passed in this order to the shared InsertinBook
                        ' routine, with Nothing as the third argument, and its Integer result is
                        ' what this method returns.
                        Resul = Functions.InsertinBook(BookName, Campos, Nothing, ConnectionString)
                    End With
                Else
                    ' A null object is rejected inside the Try, so the caller receives this text
                    ' behind the "No se pudo Insertar" prefix.
                    Throw New Exception("Los datos a ingresar no pueden estar vacios")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("No se pudo Insertar en el libro iSemaphoreConfig. {0}", ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
            Return Resul
        End Function

        ''' <summary>
        ''' Actualiza un objeto de la base de datos a partir de un objeto
        ''' </summary>
        ''' <param name="Additional">Objeto que se va a actualizar en la base de datos</param>
        ''' <returns>Identificador del objeto actualizado</returns>
        Public Function Update(ByVal Additional As CLS_SemaphoreConfigInfo) As Integer
            Dim Resul As Integer
            Try
                If Not Additional Is Nothing Then
                    With Additional
                        Dim Campos As New List(Of CLS_FieldValues)
                        ' Update sends the same columns as Insert with Id_Config added first, and
                        ' .Id is also passed separately to UpdateinBook, so the object must carry
                        ' the identifier of the record to change.
                        Campos.Add(New CLS_FieldValues("Id_Config", .Id, ModEnums.FieldType.Numero)) 'Id_Config 
                        Campos.Add(New CLS_FieldValues("Cod_Config", .Code, ModEnums.FieldType.Clave)) 'Cod_Config 
                        Campos.Add(New CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto)) 'Descripcion 
                        Campos.Add(New CLS_FieldValues("Relacion", .Name, ModEnums.FieldType.Texto))
                        Campos.Add(New CLS_FieldValues("Id_Horario", .ScheduleId, ModEnums.FieldType.Numero)) 'Id_Horario 
                        Campos.Add(New CLS_FieldValues("Id_Libro_Origen", .WorkspaceId, ModEnums.FieldType.Numero)) 'Id_Libro_Origen
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Amarillo", .YellowFilterId, ModEnums.FieldType.Numero)) 'Id_Filtro_Amarillo
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Verde", .GreenFilterId, ModEnums.FieldType.Numero)) 'Id_Filtro_Verde
                        Campos.Add(New CLS_FieldValues("Id_Filtro_Rojo", .RedFilterId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Verde", .ReportGreenId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Amarillo", .ReportYellowId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Rojo", .ReportRedId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Reporte_Principal", .PrincipalReportId, ModEnums.FieldType.Numero))
                        Campos.Add(New CLS_FieldValues("Leyenda_Verde", .DescriptionGreen, ModEnums.FieldType.Texto)) 'Leyenda_Verde
                        Campos.Add(New CLS_FieldValues("Leyenda_Rojo", .DescriptionRed, ModEnums.FieldType.Texto)) 'Leyenda_Rojo
                        Campos.Add(New CLS_FieldValues("Leyenda_Amarillo", .DescriptionYellow, ModEnums.FieldType.Texto)) 'Leyenda_Amarillo
                        Campos.Add(New CLS_FieldValues("Usar_Agenda", CStr(IIf(.UsarAgenda, 1, 0)), ModEnums.FieldType.Numero)) 'Usar_Agenda

                        ' The Integer returned by UpdateinBook is passed back to the caller
                        ' unchanged.
                        Resul = Functions.UpdateinBook(BookName, Campos, Nothing, .Id, ConnectionString)
                    End With
                Else
                    Throw New Exception("Los datos a ingresar no pueden estar vacios")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("No se pudo Actualizar en el libro iSemaphoreConfig. {0}", ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
            Return Resul
        End Function

        ''' <summary>
        ''' Elimina un objeto de la base de datos a partir de su identificador
        ''' </summary>
        ''' <param name="ConfigurationID">Identificador del objeto que se va a eliminar</param>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            ' Each call resolves the table again; when the book is not registered, no statement
            ' runs and the function falls through, returning the Integer default 0.
            Dim tabla As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tabla) Then
                ' This statement runs on the ConnectionString property, the same connection used
                ' for the table lookup above.
                Return CType(SqlHelper.ExecuteScalar(String.Format("DELETE FROM {0} WHERE {1}={2}", tabla, "Id_Config", ConfigurationID), ConnectionString), Integer)
            End If
        End Function

#End Region

#Region "Funciones Extra de busqueda"

        ''' <summary>
        ''' Busca Objetos del Tipo Semaphore
        ''' </summary>
        ''' <param name="SemaphoreConfig">Objeto dal con los parametros de busqueda</param>
        ''' <remarks>Realiza una busqueda de datos</remarks>
        Public Function FindBy(ByVal SemaphoreConfig As CLS_SemaphoreConfigInfo) As List(Of CLS_SemaphoreConfigInfo)
            ' A criteria object is required, and a null one throws directly because FindBy has no
            ' Try block to wrap it.
            If SemaphoreConfig Is Nothing Then
                Throw New Exception("El objeto Dal es necesario para hacer la busqueda")
            End If
            ' Starting from "1=1" lets each optional criterion be appended as " AND ..." and keeps
            ' the WHERE clause valid when no criterion is set, in which case every row is
            ' returned.
            Dim Condiciones As String = "1=1"

            With SemaphoreConfig
                ' A newly constructed info object supplies the default of each field, and a field
                ' becomes a condition only when the criteria differ from it, e.g. Code "ABC" with
                ' all else untouched gives "1=1 AND Cod_Config='ABC'"; as a result, a search
                ' cannot match a value equal to the default.
                Dim NewC As New CLS_SemaphoreConfigInfo()
                ' Text fields are compared with their defaults case-insensitively, and any value
                ' that differs is escaped through Funciones.sqlEscape before being quoted.
                If String.Compare(.Code, NewC.Code, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Cod_Config", Funciones.sqlEscape(.Code))
                If String.Compare(.Description, NewC.Description, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Descripcion", Funciones.sqlEscape(.Description))
                If Not .GreenFilterId = NewC.GreenFilterId Then Condiciones += String.Format(" AND {0}={1}", "Id_Filtro_Verde", .GreenFilterId)
                If Not .YellowFilterId = NewC.YellowFilterId Then Condiciones += String.Format(" AND {0}={1}", "Id_Filtro_Amarillo", .YellowFilterId)
                If Not .RedFilterId = NewC.RedFilterId Then Condiciones += String.Format(" AND {0}={1}", "Id_Filtro_Rojo", .RedFilterId)
                ' Numeric fields are compared with = against the default, so an Id left at its
                ' default adds no Id_Config filter.
                If Not .Id = NewC.Id Then Condiciones += String.Format(" AND {0}={1}", "Id_Config", .Id)
                If String.Compare(.Name, NewC.Name, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Relacion", Funciones.sqlEscape(.Name))
                If Not .WorkspaceId = NewC.WorkspaceId Then Condiciones += String.Format(" AND {0}='{1}'", "Id_Libro_Origen", .WorkspaceId)
                If Not .ScheduleId = NewC.ScheduleId Then Condiciones += String.Format(" AND {0}='{1}'", "Id_Horario", .ScheduleId)
                If Not .ReportGreenId = NewC.ReportGreenId Then Condiciones += String.Format(" AND {0}='{1}'", "Reporte_Verde", .ReportGreenId)
                If Not .ReportRedId = NewC.ReportRedId Then Condiciones += String.Format(" AND {0}='{1}'", "Reporte_Rojo", .ReportRedId)
                If Not .ReportYellowId = NewC.ReportYellowId Then Condiciones += String.Format(" AND {0}='{1}'", "Reporte_Amarillo", .ReportYellowId)
                If Not .PrincipalReportId = NewC.PrincipalReportId Then Condiciones += String.Format(" AND {0}='{1}'", "Reporte_Principal", .PrincipalReportId)
                If String.Compare(.DescriptionGreen, NewC.DescriptionGreen, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Leyenda_Verde", Funciones.sqlEscape(.DescriptionGreen))
                If String.Compare(.DescriptionRed, NewC.DescriptionRed, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Leyenda_Rojo", Funciones.sqlEscape(.DescriptionRed))
                If String.Compare(.DescriptionYellow, NewC.DescriptionYellow, True) <> 0 Then Condiciones += String.Format(" AND {0}='{1}'", "Leyenda_Amarillo", Funciones.sqlEscape(.DescriptionYellow))
                If Not .UsarAgenda = NewC.UsarAgenda Then Condiciones += String.Format(" AND {0}='{1}'", "Usar_Agenda", .UsarAgenda)
            End With

            Dim tabla As DataTable
            ' The table is looked up only after the criteria are read, so a null criteria object
            ' is reported before any database access.
            Dim headerTableName As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headerTableName) Then
                Throw New Exception(String.Format("No se encuentra el libro con el nombre [{0}] en la maestra de libros", BookName))
            End If
            ' The built condition string forms the whole WHERE clause, and the results are ordered
            ' by Cod_Config.
            tabla = SqlHelper.ExecuteDatatable(String.Format("Select * from {0} where {1}  ORDER BY {2} ", headerTableName, Condiciones, "Cod_Config"), ConnectionString)

            ' When no row matches, an empty list is returned, never Nothing; each row goes through
            ' the DataRow overload, so a single mapping failure stops the whole search with that
            ' overload's wrapped message.
            Dim Result As List(Of CLS_SemaphoreConfigInfo) = New List(Of CLS_SemaphoreConfigInfo)
            If Not tabla Is Nothing AndAlso tabla.Rows.Count > 0 Then
                For Each tmpRow As DataRow In tabla.Rows
                    Result.Add(Me.GetEntityObject(tmpRow))
                Next
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Obtiene el reporte sencillo de configuraciones
        ''' </summary>
        ''' <returns>Datatable de configuraciones con los parametros principales</returns>
        ''' <remarks>Retorna los parametros mas visibles del reporte de configuraciones del semaforo</remarks>
        Public Function GetSimpleReport() As DataTable
            Try
                ' Only the identification, source book, schedule and three filter columns are
                ' returned, ordered by Id_Config; report ids, legends and Usar_Agenda are left
                ' out, so these rows cannot be passed to the DataRow overload of GetEntityObject,
                ' which reads those columns.
                Dim tableName As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableName) Then
                    Dim Sql As New StringBuilder
                    ' The SELECT list is built line by line with AppendLine, and every line but
                    ' the last ends with a comma so the joined column list stays valid.
                    Sql.AppendLine(String.Format("SELECT {0}, ", "Id_Config"))
                    Sql.AppendLine(String.Format("{0}, {1}, {2}, ", "Cod_Config", "Relacion", "Descripcion"))
                    Sql.AppendLine(String.Format("{0}, {1}, {2}, ", "Id_Libro_Origen", "Id_Horario", "Id_Filtro_Verde"))
                    Sql.AppendLine(String.Format("{0}, {1} ", "Id_Filtro_Amarillo", "Id_Filtro_Rojo"))
                    Sql.AppendLine(String.Format("FROM {0} ", tableName))
                    Sql.AppendLine(String.Format("ORDER BY {0} ", "Id_Config"))

                    Dim Report As DataTable = SqlHelper.ExecuteDatatable(Sql.ToString(), ConnectionString)
                    Return Report
                Else
                    Throw New Exception(String.Format("No se encuentra el libro con el nombre [{0}] en la maestra de libros", BookName))
                End If
            Catch ex As Exception
                ' A missing book and a query failure both reach the caller as a plain Exception
                ' with this prefix.
                Dim Message As String = String.Format("No se pudo obtener el reporte correctamente. {0}", ex.Message)
                Console.WriteLine(Message) ' Para debug
                Throw New Exception(Message)
            End Try
        End Function

#End Region

    End Class
End Namespace
