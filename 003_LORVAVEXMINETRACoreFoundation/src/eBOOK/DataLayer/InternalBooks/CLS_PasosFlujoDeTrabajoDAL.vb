' Reads and writes workflow step records kept in the book iPasosFlujoDeTrabajo, and answers role
' and permission questions through the link table P_Roles_Pasos. Each method first resolves the
' physical table name through Functions.GetHeaderTableName using the global system connection
' string. It then builds SQL text with String.Format and runs it through SqlHelper. Reads return
' DataTables or copy the first row into a CLS_PasosFlujoDeTrabajoInfo, while writes hand a list of
' CLS_FieldValues to Functions.InsertinBook or UpdateinBook. The entity loaders and writers run on
' Global_PROCNASA.CONFIG directly, and Delete and every later method run on the instance
' ConnectionString, which the constructor copies from that same configuration. Most failures are
' written to the console and rethrown as a plain Exception that carries only the original message.
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports Global_PROCNASA = LORVAVEX.EVRERA.[GLOBAL]

Namespace eBOOK.DataLayer.InternalBooks
''' <summary>
''' Instances hold no state other than ConnectionString, so creating a new instance for each
''' operation changes nothing apart from that property.
''' </summary>
Public Class CLS_PasosFlujoDeTrabajoDAL
    '==============================================================================================
    'SISTEMA.....: LORVAVEX.PROCNASA
    'OBJETO......: CLS_PasosFlujoDeTrabajoDAL
    'DESCRIPCION.: Controlador de acceso a Datos implicitos del objeto de negocio
    '              CLS_PasosFlujoDeTrabajoInfo
    'DOCUMENTADO.: SI
    '==============================================================================================

    ' identificador del libro en el cual está aplicada la clase
    Public Const BookName As String = "iPasosFlujoDeTrabajo"
    Public Const SubSetName As String = "SubSet-iPasosFlujoDeTrabajo"

    ''' <summary>
    ''' Copies the system connection string only when the global configuration exists and the string
    ''' is not empty. Otherwise ConnectionString stays Nothing, and Delete and the help, filter and
    ''' permission queries then pass Nothing to SqlHelper as their connection.
    ''' </summary>
    Public Sub New()
        If Not Global_PROCNASA.CONFIG Is Nothing Then
            If Not String.IsNullOrEmpty(Global_PROCNASA.CONFIG.SystemConnectionString) Then
                ConnectionString = Global_PROCNASA.CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Read by Delete and by every method from GetSimpleHelpTable onward. A caller may overwrite it
    ''' after construction, but table names are still resolved through the global connection string,
    ''' so both strings have to reach the database where that table lives.
    ''' </summary>
    Public Property ConnectionString As String

    '==============================================================================================
    'OBJETO......: GetEntityObject_dt
    'RETORNO.....: DataTable
    'PARAMETROS..: Id Int
    '==============================================================================================
    Public Function GetEntityObject_dt(Id As Integer) As DataTable
        Try
            ' The book name is resolved to its table on every call. No name is cached between
            ' calls, so a change in the mapping takes effect on the next query.
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' The integer Id is written into the SQL as a bare number. The query can match at most
            ' the rows that carry that step id.
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE IdPasosFlujoDeTrabajo = {1}", sHeaderTableName, Id), Global_PROCNASA.CONFIG.SystemConnectionString)
            If Not dtTemp Is Nothing Then
                ' An empty result comes back as Nothing, not as an empty table. Callers must test
                ' for Nothing rather than for Rows.Count = 0.
                If dtTemp.Rows.Count > 0 Then Return dtTemp
            End If
            Return Nothing
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            ' The new Exception does not attach the original as InnerException, so callers get
            ' only its message wrapped in this text. The original type and stack are visible
            ' nowhere except through that console line.
            Throw New Exception(sMsg)
        End Try
    End Function
    ''' <summary>
    ''' Returns the whole step table across all cycles, or Nothing when the table has no rows.
    ''' </summary>
    Public Function GetEntityObject_dt() As DataTable
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", sHeaderTableName), Global_PROCNASA.CONFIG.SystemConnectionString)
            If Not dtTemp Is Nothing Then
                If dtTemp.Rows.Count > 0 Then Return dtTemp
            End If
            Return Nothing
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function
    '===============================================================================================
    'OBJETO......: GetEntityObject
    'DESCRIPCION.: Recupera el objeto de negocio CLS_PasosFlujoDeTrabajoInfo
    'RETORNO.....: Objeto CLS_PasosFlujoDeTrabajoInfo, en caso de no existir la información retorna nothing
    'PARAMETROS..: IdCiclo Int
    '===============================================================================================
    Public Function GetEntityObject(IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' Same query as GetEntityObject_dt(Id), but the result is mapped into an object
            ' instead of being returned as a table.
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE IdPasosFlujoDeTrabajo = {1}", sHeaderTableName, IdCiclo), Global_PROCNASA.CONFIG.SystemConnectionString)

            ' objectInfoDefault points to the same instance as objectInfoNew, not to a copy. Each
            ' property is read before it is overwritten, so a NULL column leaves the value that
            ' the Info constructor gave that property.
            Dim objectInfoNew As New CLS_PasosFlujoDeTrabajoInfo, objectInfoDefault As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            If Not dtTemp Is Nothing Then
                ' When no row matches, the untouched new instance is returned. This method
                ' therefore gives an object with constructor defaults rather than Nothing, and a
                ' caller detects a miss by checking its Id.
                If dtTemp.Rows.Count > 0 Then
                    ' IIf evaluates both branches before it chooses, so the column is read even
                    ' when it is NULL. The chosen Object is then converted implicitly to the
                    ' property type, and that conversion throws if the stored value cannot be
                    ' converted; the handler below then wraps the error.
                    objectInfoNew.Id = IIf(IsDBNull(dtTemp.Rows(0)("IdPasosFlujoDeTrabajo")), objectInfoDefault.Id, dtTemp.Rows(0)("IdPasosFlujoDeTrabajo"))
                    objectInfoNew.IdCiclo = IIf(IsDBNull(dtTemp.Rows(0)("IdCiclo")), objectInfoDefault.IdCiclo, dtTemp.Rows(0)("IdCiclo"))
                    objectInfoNew.ClavePaso = IIf(IsDBNull(dtTemp.Rows(0)("ClavePaso")), objectInfoDefault.ClavePaso, dtTemp.Rows(0)("ClavePaso"))
                    objectInfoNew.Nombre = IIf(IsDBNull(dtTemp.Rows(0)("Nombre")), objectInfoDefault.Nombre, dtTemp.Rows(0)("Nombre"))
                    objectInfoNew.Descripcion = IIf(IsDBNull(dtTemp.Rows(0)("Descripcion")), objectInfoDefault.Descripcion, dtTemp.Rows(0)("Descripcion"))
                    objectInfoNew.OrdenDelPaso = IIf(IsDBNull(dtTemp.Rows(0)("OrdenDelPaso")), objectInfoDefault.OrdenDelPaso, dtTemp.Rows(0)("OrdenDelPaso"))
                    objectInfoNew.PermiteImportarDocto = IIf(IsDBNull(dtTemp.Rows(0)("PermiteImportarDocto")), objectInfoDefault.PermiteImportarDocto, dtTemp.Rows(0)("PermiteImportarDocto"))
                    objectInfoNew.DigitalizaParaFirmar = IIf(IsDBNull(dtTemp.Rows(0)("DigitalizaParaFirmar")), objectInfoDefault.DigitalizaParaFirmar, dtTemp.Rows(0)("DigitalizaParaFirmar"))
                    objectInfoNew.ReglasPaso = IIf(IsDBNull(dtTemp.Rows(0)("ReglasPaso")), objectInfoDefault.ReglasPaso, dtTemp.Rows(0)("ReglasPaso"))
                End If
            End If
            Dim objectInfoTemp As CLS_PasosFlujoDeTrabajoInfo = Nothing
            Dim objectInfoResult As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            Return objectInfoResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return Nothing
    End Function
    'Consulta Datos basado en Numeros de Documento
    Public Function GetEntityObjectByNumDoc(Id As Integer) As CLS_PasosFlujoDeTrabajoInfo
        ' Same mapping as GetEntityObject(IdCiclo). Here the id is written as a quoted literal,
        ' and a missing row still gives a default Info object rather than Nothing.
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE IdPasosFlujoDeTrabajo='{1}'", sHeaderTableName, Id), Global_PROCNASA.CONFIG.SystemConnectionString)

            Dim objectInfoNew As New CLS_PasosFlujoDeTrabajoInfo, objectInfoDefault As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            If Not dtTemp Is Nothing Then
                If dtTemp.Rows.Count > 0 Then
                    objectInfoNew.Id = IIf(IsDBNull(dtTemp.Rows(0)("IdPasosFlujoDeTrabajo")), objectInfoDefault.Id, dtTemp.Rows(0)("IdPasosFlujoDeTrabajo"))
                    objectInfoNew.IdCiclo = IIf(IsDBNull(dtTemp.Rows(0)("IdCiclo")), objectInfoDefault.IdCiclo, dtTemp.Rows(0)("IdCiclo"))
                    objectInfoNew.ClavePaso = IIf(IsDBNull(dtTemp.Rows(0)("ClavePaso")), objectInfoDefault.ClavePaso, dtTemp.Rows(0)("ClavePaso"))
                    objectInfoNew.Nombre = IIf(IsDBNull(dtTemp.Rows(0)("Nombre")), objectInfoDefault.Nombre, dtTemp.Rows(0)("Nombre"))
                    objectInfoNew.Descripcion = IIf(IsDBNull(dtTemp.Rows(0)("Descripcion")), objectInfoDefault.Descripcion, dtTemp.Rows(0)("Descripcion"))
                    objectInfoNew.OrdenDelPaso = IIf(IsDBNull(dtTemp.Rows(0)("OrdenDelPaso")), objectInfoDefault.OrdenDelPaso, dtTemp.Rows(0)("OrdenDelPaso"))
                    objectInfoNew.PermiteImportarDocto = IIf(IsDBNull(dtTemp.Rows(0)("PermiteImportarDocto")), objectInfoDefault.PermiteImportarDocto, dtTemp.Rows(0)("PermiteImportarDocto"))
                    objectInfoNew.DigitalizaParaFirmar = IIf(IsDBNull(dtTemp.Rows(0)("DigitalizaParaFirmar")), objectInfoDefault.DigitalizaParaFirmar, dtTemp.Rows(0)("DigitalizaParaFirmar"))
                    objectInfoNew.ReglasPaso = IIf(IsDBNull(dtTemp.Rows(0)("ReglasPaso")), objectInfoDefault.ReglasPaso, dtTemp.Rows(0)("ReglasPaso"))
                End If
            End If
            Dim objectInfoTemp As CLS_PasosFlujoDeTrabajoInfo = Nothing
            Dim objectInfoResult As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            Return objectInfoResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Despite the name, Paso is compared with the step id column IdPasosFlujoDeTrabajo, not with
    ''' OrdenDelPaso, and the row must also belong to IdCiclo. Example: Paso 12 with IdCiclo 3 loads
    ''' step 12 only if it is in cycle 3; otherwise the default Info object is returned.
    ''' </summary>
    Public Function GetEntityObjectByOrdenPaso(Paso As Integer, IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' The step id goes into the SQL quoted, while the cycle goes in as a bare number.
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE IdPasosFlujoDeTrabajo ='{1}' AND IdCiclo = {2}", sHeaderTableName, Paso, IdCiclo), Global_PROCNASA.CONFIG.SystemConnectionString)

            Dim objectInfoNew As New CLS_PasosFlujoDeTrabajoInfo, objectInfoDefault As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            If Not dtTemp Is Nothing Then
                If dtTemp.Rows.Count > 0 Then
                    objectInfoNew.Id = IIf(IsDBNull(dtTemp.Rows(0)("IdPasosFlujoDeTrabajo")), objectInfoDefault.Id, dtTemp.Rows(0)("IdPasosFlujoDeTrabajo"))
                    objectInfoNew.IdCiclo = IIf(IsDBNull(dtTemp.Rows(0)("IdCiclo")), objectInfoDefault.IdCiclo, dtTemp.Rows(0)("IdCiclo"))
                    objectInfoNew.ClavePaso = IIf(IsDBNull(dtTemp.Rows(0)("ClavePaso")), objectInfoDefault.ClavePaso, dtTemp.Rows(0)("ClavePaso"))
                    objectInfoNew.Nombre = IIf(IsDBNull(dtTemp.Rows(0)("Nombre")), objectInfoDefault.Nombre, dtTemp.Rows(0)("Nombre"))
                    objectInfoNew.Descripcion = IIf(IsDBNull(dtTemp.Rows(0)("Descripcion")), objectInfoDefault.Descripcion, dtTemp.Rows(0)("Descripcion"))
                    objectInfoNew.OrdenDelPaso = IIf(IsDBNull(dtTemp.Rows(0)("OrdenDelPaso")), objectInfoDefault.OrdenDelPaso, dtTemp.Rows(0)("OrdenDelPaso"))
                    objectInfoNew.PermiteImportarDocto = IIf(IsDBNull(dtTemp.Rows(0)("PermiteImportarDocto")), objectInfoDefault.PermiteImportarDocto, dtTemp.Rows(0)("PermiteImportarDocto"))
                    objectInfoNew.DigitalizaParaFirmar = IIf(IsDBNull(dtTemp.Rows(0)("DigitalizaParaFirmar")), objectInfoDefault.DigitalizaParaFirmar, dtTemp.Rows(0)("DigitalizaParaFirmar"))
                    objectInfoNew.ReglasPaso = IIf(IsDBNull(dtTemp.Rows(0)("ReglasPaso")), objectInfoDefault.ReglasPaso, dtTemp.Rows(0)("ReglasPaso"))
                End If
            End If
            Dim objectInfoTemp As CLS_PasosFlujoDeTrabajoInfo = Nothing
            Dim objectInfoResult As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            Return objectInfoResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return Nothing
    End Function

    '===============================================================================================
    'OBJETO......: GetEntityObject
    'DESCRIPCION.: Recupera el objeto de negocio CLS_PasosFlujoDeTrabajoInfo
    'RETORNO.....: Objeto CLS_PasosFlujoDeTrabajoInfo, en caso de no existir la información retorna nothing
    '===============================================================================================
    Public Function GetEntityObject() As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' Reads every step but maps only the first row. With no ORDER BY the database decides
            ' which row comes first, so the result is not tied to a particular step.
            Dim dtTemp = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", sHeaderTableName), Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim objectInfoNew As New CLS_PasosFlujoDeTrabajoInfo, objectInfoDefault As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            If Not dtTemp Is Nothing Then
                If dtTemp.Rows.Count > 0 Then
                    objectInfoNew.Id = IIf(IsDBNull(dtTemp.Rows(0)("IdPasosFlujoDeTrabajo")), objectInfoDefault.Id, dtTemp.Rows(0)("IdPasosFlujoDeTrabajo"))
                    objectInfoNew.IdCiclo = IIf(IsDBNull(dtTemp.Rows(0)("IdCiclo")), objectInfoDefault.IdCiclo, dtTemp.Rows(0)("IdCiclo"))
                    objectInfoNew.ClavePaso = IIf(IsDBNull(dtTemp.Rows(0)("ClavePaso")), objectInfoDefault.ClavePaso, dtTemp.Rows(0)("ClavePaso"))
                    objectInfoNew.Nombre = IIf(IsDBNull(dtTemp.Rows(0)("Nombre")), objectInfoDefault.Nombre, dtTemp.Rows(0)("Nombre"))
                    objectInfoNew.Descripcion = IIf(IsDBNull(dtTemp.Rows(0)("Descripcion")), objectInfoDefault.Descripcion, dtTemp.Rows(0)("Descripcion"))
                    objectInfoNew.OrdenDelPaso = IIf(IsDBNull(dtTemp.Rows(0)("OrdenDelPaso")), objectInfoDefault.OrdenDelPaso, dtTemp.Rows(0)("OrdenDelPaso"))
                    objectInfoNew.PermiteImportarDocto = IIf(IsDBNull(dtTemp.Rows(0)("PermiteImportarDocto")), objectInfoDefault.PermiteImportarDocto, dtTemp.Rows(0)("PermiteImportarDocto"))
                    objectInfoNew.DigitalizaParaFirmar = IIf(IsDBNull(dtTemp.Rows(0)("DigitalizaParaFirmar")), objectInfoDefault.DigitalizaParaFirmar, dtTemp.Rows(0)("DigitalizaParaFirmar"))
                    objectInfoNew.ReglasPaso = IIf(IsDBNull(dtTemp.Rows(0)("ReglasPaso")), objectInfoDefault.ReglasPaso, dtTemp.Rows(0)("ReglasPaso"))
                End If
            End If
            Dim objectInfoTemp As CLS_PasosFlujoDeTrabajoInfo = Nothing
            Dim objectInfoResult As CLS_PasosFlujoDeTrabajoInfo = objectInfoNew
            Return objectInfoResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetEntityObject.Error al cargar el objeto Id '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return Nothing
    End Function
    '===============================================================================================
    'OBJETO......: GetEntityObject_dr
    'DESCRIPCION.: Recupera el objeto de negocio CLS_PasosFlujoDeTrabajoInfo desde una fila DataRow
    'RETORNO.....: Objeto CLS_PasosFlujoDeTrabajoInfo
    'PARAMETROS..: Row Fila del DataTable que contiene la informacion del objeto
    '===============================================================================================
    Public Function GetEntityObject_dr(Row As DataRow) As CLS_PasosFlujoDeTrabajoInfo
        ' A null Row returns this blank Info object instead of Nothing.
        Dim objectInfoResult As New CLS_PasosFlujoDeTrabajoInfo
        If Not Row Is Nothing Then
            ' Every column named below must exist in the row's table, or the DataRow indexer
            ' throws. Rows must therefore come from a query that selects all these columns, such
            ' as the SELECT * queries above.
            With objectInfoResult
                ' Id is the only field that is skipped when its column is NULL, so it keeps its
                ' constructor value. Every other field receives the inline fallback on its own
                ' line instead of the constructor default.
                If Not IsDBNull(Row("IdPasosFlujoDeTrabajo")) Then .Id = Row("IdPasosFlujoDeTrabajo")
                .IdCiclo = If(Not IsDBNull(Row("IdCiclo")), Row("IdCiclo"), String.Empty)
                .ClavePaso = If(Not IsDBNull(Row("ClavePaso")), Row("ClavePaso"), String.Empty)
                .Nombre = If(Not IsDBNull(Row("Nombre")), Row("Nombre"), String.Empty)
                .Descripcion = If(Not IsDBNull(Row("Descripcion")), Row("Descripcion"), String.Empty)
                ' A NULL order is read as 1.
                .OrdenDelPaso = If(Not IsDBNull(Row("OrdenDelPaso")), Row("OrdenDelPaso"), 1)
                .PermiteImportarDocto = If(Not IsDBNull(Row("PermiteImportarDocto")), Row("PermiteImportarDocto"), False)
                .DigitalizaParaFirmar = If(Not IsDBNull(Row("DigitalizaParaFirmar")), Row("DigitalizaParaFirmar"), False)
                .ReglasPaso = If(Not IsDBNull(Row("ReglasPaso")), Row("ReglasPaso"), False)
            End With
        End If
        Return objectInfoResult
    End Function
    '===============================================================================================
    'OBJETO......: Insert
    'DESCRIPCION.: Inserta en la base de datos el objeto de negocio CLS_PasosFlujoDeTrabajoInfo
    'RETORNO.....: Valor inetgro del identificador del objeto creado, un valor menor o igual a cero son
    '              juzgados como errores
    'PARAMETROS..: EntityObject objeto  de negocio
    '===============================================================================================
    Public Function Insert(EntityObject As CLS_PasosFlujoDeTrabajoInfo) As Integer
        Try
            If Not EntityObject Is Nothing Then
                With EntityObject
                    ' Id is not sent. The new row's identifier is whatever Functions.InsertinBook
                    ' returns.
                    Dim FieldValueList As New List(Of CLS_FieldValues)

                    ' Each value carries a FieldType tag for InsertinBook: IdCiclo and ClavePaso
                    ' as Clave, the two flags as SiNo, OrdenDelPaso as Numero and the remaining
                    ' fields as Texto.
                    FieldValueList.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, FieldType.Clave))
                    FieldValueList.Add(New CLS_FieldValues("ClavePaso", .ClavePaso, FieldType.Clave))
                    FieldValueList.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                    FieldValueList.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))

                    FieldValueList.Add(New CLS_FieldValues("OrdenDelPaso", .OrdenDelPaso, FieldType.Numero))
                    FieldValueList.Add(New CLS_FieldValues("PermiteImportarDocto", .PermiteImportarDocto, FieldType.SiNo))
                    FieldValueList.Add(New CLS_FieldValues("DigitalizaParaFirmar", .DigitalizaParaFirmar, FieldType.SiNo))
                    FieldValueList.Add(New CLS_FieldValues("ReglasPaso", .ReglasPaso, FieldType.Texto))

                    ' Nothing is passed as the third argument, and the returned integer goes back
                    ' to the caller unchanged.
                    Dim iPasoFlujoTrabajo As Integer = Functions.InsertinBook("iPasosFlujoDeTrabajo", FieldValueList, Nothing, Global_PROCNASA.CONFIG.SystemConnectionString)

                    Return iPasoFlujoTrabajo
                End With
            Else
                ' This exception is caught by the handler of this same method, so callers receive
                ' it wrapped in the Insert error text.
                Throw New Exception("El objeto no puede ser nulo.")
            End If
        Catch ex As Exception
            Dim sMsg As String = String.Format("Insert.Error al insertar el objeto. '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return 0
    End Function

    '===============================================================================================
    'OBJETO......: Update
    'DESCRIPCION.: Actualiza en la base de datos el objeto de negocio CLS_PasosFlujoDeTrabajoInfo
    'RETORNO.....: Valor entero del identificador del objeto creado, un valor menor o igual a cero son
    '              juzgados como errores
    'PARAMETROS..: EntityObject objeto  de negocio
    '===============================================================================================
    Public Function Update(EntityObject As CLS_PasosFlujoDeTrabajoInfo) As Integer
        Try
            If Not EntityObject Is Nothing Then
                With EntityObject
                    ' Builds the same field list with the same tags as Insert, so the two methods
                    ' must be changed together when a column is added.
                    Dim FieldValueList As New List(Of CLS_FieldValues)

                    FieldValueList.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, FieldType.Clave))
                    FieldValueList.Add(New CLS_FieldValues("ClavePaso", .ClavePaso, FieldType.Clave))
                    FieldValueList.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                    FieldValueList.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))

                    FieldValueList.Add(New CLS_FieldValues("OrdenDelPaso", .OrdenDelPaso, FieldType.Numero))
                    FieldValueList.Add(New CLS_FieldValues("PermiteImportarDocto", .PermiteImportarDocto, FieldType.SiNo))
                    FieldValueList.Add(New CLS_FieldValues("DigitalizaParaFirmar", .DigitalizaParaFirmar, FieldType.SiNo))
                    FieldValueList.Add(New CLS_FieldValues("ReglasPaso", .ReglasPaso, FieldType.Texto))

                    ' .Id selects the row to update. Id is not among the written fields, so this
                    ' method cannot change a step's identifier.
                    Dim IdiPasosFlujoDeTrabajo As Integer = Functions.UpdateinBook("iPasosFlujoDeTrabajo", FieldValueList, Nothing, .Id, Global_PROCNASA.CONFIG.SystemConnectionString)

                    Return IdiPasosFlujoDeTrabajo
                End With
            Else
                ' As in Insert, a null entity is rethrown inside the Update error text.
                Throw New Exception("El objeto no puede ser nulo.")
            End If
        Catch ex As Exception
            Dim sMsg As String = String.Format("Update.Error al actualizar el objeto. '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return 0
    End Function
    '===============================================================================================
    'OBJETO......: Delete
    'DESCRIPCION.: Elimina el objeto de negocio CLS_PasosFlujoDeTrabajoInfo
    'RETORNO.....: Valor entero, en caso de ser mayor a 0 el valor, se supone que todo se realizó correctamente,
    '              un valor menor o igual a cero deberán jusgarse como no realizada la acción
    'PARAMETROS..: Id Identificador del objeto
    '===============================================================================================
    Public Function Delete(Id As Integer) As Integer
        ' Delete has no Try block, so database errors reach the caller in their original type,
        ' unlike Insert and Update. The table name comes from the global connection, while the
        ' DELETE runs on ConnectionString.
        Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
        ' Returns whatever SqlHelper.ExecuteNonQuery reports, unchanged.
        Return SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM {0} WHERE IdPasosFlujoDeTrabajo = {1}", sHeaderTableName, Id), ConnectionString)
    End Function

    Public Function GetSimpleHelpTable(CicloId As Integer) As DataTable
        Try

            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)

            Dim objectInfoTemp As New CLS_PasosFlujoDeTrabajoInfo

            ' Lists id, key and name of the steps in one cycle, ordered by step id. An empty
            ' result is returned as it comes back from SqlHelper, not turned into Nothing as the
            ' loaders do.
            Dim dtResult As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT IdPasosFlujoDeTrabajo, ClavePaso, Nombre FROM {0} WHERE {1}='{2}' ORDER BY IdPasosFlujoDeTrabajo", sHeaderTableName, "IdCiclo", CicloId), ConnectionString)
            Return dtResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetSimpleHelpTable.Error al leer helptable objeto CLS_PasoFlujoTrabajo'{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function

    Public Function GetFilterSimpleHelpTable(CicloId As Integer) As DataTable
        Try
            Dim sHeaderTableNameIPFT = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim sHeaderTableNameRolesPasos = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' COALESCE turns a cycle with no steps into 0. The next query then considers every
            ' step id in P_Roles_Pasos.
            Dim CicloIniID As Integer = SqlHelper.ExecuteScalar(String.Format("SELECT COALESCE(MIN(IdPasosFlujoDeTrabajo), 0) FROM {0} WHERE IdCiclo = {1}", sHeaderTableNameIPFT, CicloId.ToString), ConnectionString)

            ' Consulta la información para Pasos flujo trabajo
            Dim objectInfoTemp As Integer = SqlHelper.ExecuteScalar(String.Format("SELECT MIN(IdPasoFlujoTrabajo) FROM {1} WHERE IdPasoFlujoTrabajo >= {0}", CicloIniID, sHeaderTableNameRolesPasos), Me.ConnectionString)

            Dim objectInfoTemp1 As New CLS_PasosFlujoDeTrabajoInfo

            ' Placeholder {1} is not used. {3} is the value found above, so the table lists the
            ' cycle's steps from the first one linked in P_Roles_Pasos onward. Example: cycle 5
            ' has steps 10 to 14 and the links start at step 12; CicloIniID is 10, objectInfoTemp
            ' is 12, and the rows returned are 12, 13 and 14.
            Dim dtResult As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT IdPasosFlujoDeTrabajo, ClavePaso, Nombre FROM {0} WHERE IdCiclo='{2}' AND IdPasosFlujoDeTrabajo >='{3}' ORDER BY IdPasosFlujoDeTrabajo", sHeaderTableNameIPFT, sHeaderTableNameRolesPasos, CicloId.ToString, objectInfoTemp.ToString), ConnectionString)
            Return dtResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetSimpleHelpTable.Error al leer helptable objeto CLS_PasoFlujoTrabajo'{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function

    ''' <summary>
    ''' Any exception is swallowed and the method returns Nothing. This includes a cycle with no
    ''' steps, whose NULL minimum cannot convert to Integer. FilterId is only read.
    ''' </summary>
    Public Function GetFilterByID(CicloId As Integer, ByRef FilterId As Integer) As DataTable
        Dim dtResulta As DataTable = Nothing

        Try
            Dim sHeaderTableNameiPaso = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim sHeaderTableNamera = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' There is no COALESCE here, so a cycle without steps yields NULL and ends in the
            ' empty Catch.
            Dim vart1 As Integer = SqlHelper.ExecuteScalar(String.Format("SELECT MIN(IdPasosFlujoDeTrabajo) FROM {0} WHERE IdCiclo = {1}", sHeaderTableNameiPaso, CicloId.ToString), ConnectionString)

            ' Consulta la informacion para Pasos flujo trabajo
            Dim var2 As Integer = SqlHelper.ExecuteScalar(String.Format("SELECT MIN(IdPasoFlujoTrabajo) FROM {1} WHERE IdPasoFlujoTrabajo >= {0}", vart1, sHeaderTableNamera), Me.ConnectionString)

            ' Keeps links whose step equals FilterId and is also greater than var2, so the step at
            ' var2 itself never appears. Example: with var2 at 12, FilterId 12 gives no rows, and
            ' FilterId 13 in the given cycle gives that step's id, key, name and description once
            ' per matching link row, since there is no DISTINCT.
            dtResulta = SqlHelper.ExecuteDatatable(String.Format("SELECT IPFT.IdPasosFlujoDeTrabajo, IPFT.ClavePaso, IPFT.Nombre, IPFT.Descripcion FROM {0} IPFT, {1} DR WHERE IPFT.IdCiclo = {2} AND DR.IdPasoFlujoTrabajo>'{4}' AND IPFT.IdPasosFlujoDeTrabajo = DR.IdPasoFlujoTrabajo AND DR.IdPasoFlujoTrabajo = '{3}'", sHeaderTableNameiPaso, sHeaderTableNamera, CicloId, FilterId, var2.ToString), ConnectionString)
        Catch ex As Exception

        End Try

        Return dtResulta
    End Function

    Public Function GetOrdenPasoById(GrupoFirmante As CLS_GruposFirmantesInfo) As DataTable
        Dim dtResult As DataTable = Nothing
        Try
            Dim sHeaderTableName = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' Compares IdCiclo with GrupoFirmante.CicloId and OrdenDelPaso with
            ' GrupoFirmante.PasoFlujoTrabajo, both as quoted literals. A null GrupoFirmante or any
            ' query error is swallowed, and the method returns Nothing.
            dtResult = SqlHelper.ExecuteDatatable(String.Format("SELECT IdPasosFlujoDeTrabajo, ClavePaso,Nombre, IdCiclo FROM {0} WHERE {1} = '{3}' AND {2} = '{4}'", sHeaderTableName, "IdCiclo", "OrdenDelPaso", GrupoFirmante.CicloId, GrupoFirmante.PasoFlujoTrabajo), ConnectionString)
        Catch
        End Try
        Return dtResult
    End Function

    Public Function GetWorkFlowStep(Iniciales As String, CicloId As Integer) As DataTable
        Try
            Dim dtResult As DataTable = Nothing
            Dim sHeaderTableNameiPFT = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim sHeaderRoles = Functions.GetHeaderTableName("Roles", Global_PROCNASA.CONFIG.SystemConnectionString)
            Dim sHeaderTableName = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString)

            ' Expanded, this selects the distinct step id and OrdenDelPaso from P_Roles_Pasos
            ' together with ClavePaso and Nombre from the step table. It joins Roles on IdRol,
            ' keeps links whose Iniciales match and whose step is in the given cycle, and orders
            ' by OrdenDelPaso; placeholder {9} is not used. A null Iniciales becomes an empty
            ' string, and single quotes are doubled so the value stays inside its literal.
            Dim dtData As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT DISTINCT PSTP.{6}, PSTP.{1}, PSF.{0}, PSF.{12} FROM {3} PSTP INNER JOIN {2} ROL ON ROL.{4} = PSTP.{4} INNER JOIN {5} PSF ON PSTP.{6} = PSF.IdPasosFlujoDeTrabajo WHERE PSTP.{7} = '{8}' AND PSF.{11}='{10}' ORDER BY PSTP.{1}", "ClavePaso", "OrdenDelPaso", sHeaderRoles, sHeaderTableName, "IdRol", sHeaderTableNameiPFT, "IdPasoFlujoTrabajo", "Iniciales", If(Iniciales, String.Empty).Replace("'", "''"), "IdCiclo", CicloId, "IdCiclo", "Nombre"), ConnectionString)

            ' A null table and a table without rows both give Nothing.
            If Not dtData Is Nothing Then
                If dtData.Rows.Count > 0 Then
                    Return dtData
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' GetGruposUsuario uses the same message text, so a console line alone does not show
            ' which of the two methods failed.
            Dim sMsg As String = String.Format("Login.Error al iniciar sesión '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function

    Public Function GetGruposUsuario(Iniciales As String, CicloId As Integer) As DataTable
        Try
            Dim dtResult As DataTable = Nothing

            Dim sHeaderRoles = Functions.GetHeaderTableName("Roles", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' Despite the variable name, this resolves P_Roles_Pasos, the same link table that
            ' GetWorkFlowStep joins.
            Dim sHeaderRolesUsuarios = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString)

            ' Expanded, this selects distinct IdRol, ClaveRol and Nombre from Roles, joined to
            ' P_Roles_Pasos on ClaveRol, for links with the given Iniciales and IdCiclo. Here the
            ' cycle is filtered on P_Roles_Pasos itself, while GetWorkFlowStep filters it on the
            ' step table. Quotes in Iniciales are doubled in the same way.
            Dim dtData As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT DISTINCT ROL.{0}, ROL.{2}, ROL.{1} FROM {3} ROL INNER JOIN {4} RU ON ROL.{2} = RU.{2} WHERE RU.{5} = '{6}' AND RU.{7}='{8}'", "IdRol", "Nombre", "ClaveRol", sHeaderRoles, sHeaderRolesUsuarios, "Iniciales", If(Iniciales, String.Empty).Replace("'", "''"), "IdCiclo", CicloId), ConnectionString)
            If Not dtData Is Nothing Then
                ' An empty result again becomes Nothing, so callers can treat Nothing as "user has
                ' no roles in this cycle".
                If dtData.Rows.Count > 0 Then
                    Return dtData
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Dim sMsg As String = String.Format("Login.Error al iniciar sesión '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function


    'Valida Permiso para digitalizar
    Public Function GetDigitalizadorActive(IdCiclo As Integer, IdGrupo As Integer) As Boolean
        Dim bObjectResult As Boolean
        Try
            Dim sHeaderTableNamePasosFlujoTrabajo = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString) 'Pasos flujo trabajo
            Dim sHeaderTableNamePasosFlujoPermisoDigitaliza = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString) 'Pasos flujo permisos digitalizador

            ' IdGrupo is compared with IdRol. ExecuteScalar takes the first column of the first
            ' row, which is a step id, and CBool maps it: any nonzero id gives True, 0 gives
            ' False, and a Nothing scalar gives False. Example: a role 4 link to step 17 of cycle
            ' 2 with Digitalizador=1 makes the call (2, 4) return True.
            bObjectResult = CBool(SqlHelper.ExecuteScalar(String.Format("SELECT PSTP.IdPasoFlujoTrabajo FROM {3} PSTP INNER JOIN {2} PSF ON PSTP.IdPasoFlujoTrabajo = PSF.IdPasosFlujoDeTrabajo WHERE PSF.IdCiclo = '{0}' AND PSTP.IdRol='{1}' AND PSTP.Digitalizador=1", IdCiclo, IdGrupo, sHeaderTableNamePasosFlujoTrabajo, sHeaderTableNamePasosFlujoPermisoDigitaliza), ConnectionString))
        Catch ex As Exception
            ' The same message text is shared with ValidateDigitGruposUsuario and
            ' GetPermisoFirmaDigit.
            Dim sMsg As String = String.Format("GetDatosPasosFlujoTrabajo.Error al cargar los datos de Pasos de flujo de trabajo '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return bObjectResult
    End Function
    'Valida si el rol del usuario tiene asignado el documento para digitalizarlo
    Public Function ValidateDigitGruposUsuario(IdCiclo As Integer, IdGrupo As Integer, IdDoc As Integer) As Boolean
        Dim bObjectResult As Boolean
        Try
            Dim sHeaderTableNameRolesPasos = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString)
            ' The IdCiclo argument is compared with the step column IdPasoFlujoTrabajo, not with a
            ' cycle column, and IdGrupo with IdRol. The count of matching digitizer links becomes
            ' True when it is above zero: a count of 2 gives True and 0 gives False.
            bObjectResult = CBool(SqlHelper.ExecuteScalar(String.Format("SELECT Count(*) FROM {0} WHERE IdPasoFlujoTrabajo = '{1}' AND IdRol='{2}' AND Digitalizador=1", sHeaderTableNameRolesPasos, IdCiclo, IdGrupo), ConnectionString))
            Return bObjectResult
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetDatosPasosFlujoTrabajo.Error al cargar los datos de Pasos de flujo de trabajo '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return bObjectResult
    End Function

    'Valida si el usuario tiene permiso de firmar el documento (DigFirma)
    Public Function GetPermisoFirmaDigit(IdCiclo As Integer, IdGrupo As Integer) As Boolean
        Dim bObjectResult As Boolean
        Try
            Dim sHeaderTableNamePasosFlujoTrabajo = Functions.GetHeaderTableName("iPasosFlujoDeTrabajo", Global_PROCNASA.CONFIG.SystemConnectionString) 'Pasos flujo trabajo
            Dim sHeaderTableNamePasosFlujoPermisoDigitaliza = Functions.GetHeaderTableName("P_Roles_Pasos", Global_PROCNASA.CONFIG.SystemConnectionString) 'Pasos flujo permisos digitalizador

            ' Same lookup as GetDigitalizadorActive, but it tests the DigFirma flag instead of
            ' Digitalizador. A role can therefore be allowed to digitize in a cycle without being
            ' allowed to sign, or the other way round, and the two methods must be called
            ' separately.
            bObjectResult = CBool(SqlHelper.ExecuteScalar(String.Format("SELECT PSTP.IdPasoFlujoTrabajo FROM {3} PSTP INNER JOIN {2} PSF ON PSTP.IdPasoFlujoTrabajo = PSF.IdPasosFlujoDeTrabajo WHERE PSF.IdCiclo = '{0}' AND PSTP.IdRol='{1}' AND PSTP.DigFirma=1", IdCiclo, IdGrupo, sHeaderTableNamePasosFlujoTrabajo, sHeaderTableNamePasosFlujoPermisoDigitaliza), ConnectionString))
        Catch ex As Exception
            Dim sMsg As String = String.Format("GetDatosPasosFlujoTrabajo.Error al cargar los datos de Pasos de flujo de trabajo '{0}'.", ex.Message)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return bObjectResult
    End Function

End Class
End Namespace
