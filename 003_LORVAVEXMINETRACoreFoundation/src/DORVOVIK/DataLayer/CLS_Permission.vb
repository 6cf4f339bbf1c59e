' Maps rows of the Permission table to CLS_PermissionInfo objects and builds and runs the SQL that
' reads, inserts, updates or registers them. Every query goes through SqlHelper with the
' instance's ConnectionString, which the parameterless constructor takes from [GLOBAL].CONFIG. The
' key- and SystemId/ButtonIndex-based loaders both hand their first row to GetEntityObject(Row).
' Insert, Update and CreateSystemPermission run the text from GetInsertScript or GetUpdateScript
' and return the first scalar. Each method logs a failure to the console and rethrows it as a new
' Exception, so messages nest when one method calls another.
Imports System.Data
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace DORVOVIK.DataLayer
Public Class CLS_Permission

#Region "  Constructors  "
    ''' <summary>
    ''' Constructor por defecto
    ''' </summary>
    Sub New()
        ' When CONFIG is Nothing, ConnectionString keeps its String.Empty initializer.
        If [GLOBAL].CONFIG IsNot Nothing Then
            Me.ConnectionString = [GLOBAL].CONFIG.PassConnectionString
        End If
    End Sub
    ''' <summary>
    ''' Constructor sobrecargado al que se le indica la cadena de conexi´ón
    ''' </summary>
    ''' <param name="ConnectionString">Cadena de conexión</param>
    Sub New(ConnectionString As String)
        Me.ConnectionString = ConnectionString
    End Sub
#End Region

#Region "  Properties  "
    'Cadena de conexión
    Public Property ConnectionString As String = String.Empty

#End Region

#Region "  Public Methods  "
    ''' <summary>
    ''' Construye el ClassInfo a partir de los datos del DataRow proporcionado
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_PermissionInfo
        Try
            If Row IsNot Nothing Then
                Dim Permission = New CLS_PermissionInfo
                With Permission
                    ' Name is copied trimmed; a DBNull Name becomes an empty string, because
                    ' DBNull.ToString returns "".
                    .Description = Row("Name").ToString.Trim

                    ' Id is required: a DBNull Id makes CInt throw, and the Catch below rewraps
                    ' that error.
                    .Id = CInt(Row("Id"))
                    ' A DBNull ButtonIndex or SystemId leaves that property at whatever
                    ' CLS_PermissionInfo sets by default.
                    If Not IsDBNull(Row("ButtonIndex")) Then
                        .Index = CInt(Row("ButtonIndex"))
                    End If

                    If Not IsDBNull(Row("SystemId")) Then
                        .SystemId = CInt(Row("SystemId"))
                    End If
                End With
                Return Permission
            Else
                Return Nothing

            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].GetEntityObject(Row) -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
    ''' <summary>
    ''' Retorna un objeto ClassInfo cargando a partir de la clave primaria
    ''' </summary>
    ''' <param name="Id">Id para cargar el objeto</param>
    ''' <returns>Objeto cargado</returns>
    Public Function GetEntityObject(Id As Integer) As CLS_PermissionInfo
        Dim Permission As CLS_PermissionInfo = Nothing
        Try
            ' Id is an Integer, so it is put into the SQL text directly without quotes; zero rows
            ' or a Nothing table returns Nothing.
            Dim Dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM Permission WHERE {0} = {1}", "Id", Id), Me.ConnectionString)
            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    Permission = Me.GetEntityObject(Dt.Rows(0))
                End If
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].GetEntityObject(Row) -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
        Return Permission
    End Function
    ''' <summary>
    ''' Retorna un objeto ClassInfo cargando a partir de los valores de sistema e index
    ''' </summary>
    ''' <param name="SystemId">SystemId</param>
    ''' <param name="Index">Index</param>
    ''' <returns>Objeto cargado</returns>
    Public Function GetEntityObject(SystemId As Integer, Index As Integer) As CLS_PermissionInfo
        Dim Permission As CLS_PermissionInfo = Nothing
        Try
            ' Looks a permission up by its SystemId and ButtonIndex pair; if several rows match,
            ' only the first returned row is mapped.
            Dim Dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM Permission WHERE {0} = {1} AND {2} = {3}", "SystemId", SystemId, "ButtonIndex", Index), Me.ConnectionString)
            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    Permission = Me.GetEntityObject(Dt.Rows(0))
                End If
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].GetEntityObject(Row) -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
        Return Permission
    End Function
    ''' <summary>
    ''' Retorna el script para la inserción del objeto
    ''' </summary>
    ''' <param name="PermissionInfo">Objeto a insertar</param>
    ''' <returns>Script de inserción</returns>
    Public Function GetInsertScript(PermissionInfo As CLS_PermissionInfo) As String
        Try
            If PermissionInfo IsNot Nothing Then
                Dim S As StringBuilder = New StringBuilder
                ' The script upserts on the SystemId and ButtonIndex pair. For SystemId 3 and
                ' Index 5, an existing row gets its Name rewritten and the script selects the
                ' constant 1; otherwise a new row is inserted and SCOPE_IDENTITY() is selected.
                ' The scalar is therefore the new Id only on insert.
                S.AppendLine(String.Format("IF EXISTS (SELECT * FROM Permission WHERE {0} = {1} AND {2} = {3})", "SystemId", PermissionInfo.SystemId, "ButtonIndex", PermissionInfo.Index))
                S.AppendLine(String.Format("BEGIN", "ButtonIndex", "Name", "SystemId"))
                ' A Nothing Description is written as an empty name, and single quotes are doubled
                ' so the text fits inside the SQL string literal.
                S.AppendLine(String.Format("UPDATE Permission SET ButtonIndex = {0}, Name = '{1}' WHERE ButtonIndex = {0} AND SystemId = {2} SELECT 1 END", PermissionInfo.Index, If(PermissionInfo.Description, String.Empty).Replace("'", "''"), PermissionInfo.SystemId))
                S.Append(String.Format("ELSE BEGIN INSERT INTO Permission ({0}, {1}, {2}) VALUES ({3}, '{4}', {5}) SELECT SCOPE_IDENTITY() END", "ButtonIndex", "Name", "SystemId", PermissionInfo.Index, If(PermissionInfo.Description, String.Empty).Replace("'", "''"), PermissionInfo.SystemId))

                Return S.ToString
            Else
                Throw New Exception("No se ha establecido el objeto a insertar")
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].GetInsertScript -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
    ''' <summary>
    ''' Retorna el script para la actualización del objeto
    ''' </summary>
    ''' <param name="PermissionInfo">Objeto a actualizar</param>
    ''' <returns>Script de actualización</returns>
    Public Function GetUpdateScript(PermissionInfo As CLS_PermissionInfo) As String
        Try
            If PermissionInfo IsNot Nothing Then
                Dim S As StringBuilder = New StringBuilder

                ' The script updates by Id and ends with SELECT of that same Id, so Update returns
                ' PermissionInfo.Id, not a database-generated value.
                S.Append(String.Format("UPDATE Permission SET {0} = {1}, ", "ButtonIndex", PermissionInfo.Index))
                S.Append(String.Format("{0} = '{1}', ", "Name", If(PermissionInfo.Description, String.Empty).Replace("'", "''")))
                S.Append(String.Format("{0} = {1} ", "SystemId", PermissionInfo.SystemId))
                S.Append(String.Format("WHERE {0} = {1} SELECT {1}", "Id", PermissionInfo.Id))
                Return S.ToString
            Else
                Throw New Exception("No se ha establecido el objeto a insertar")
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].GetUpdateScript -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
    ''' <summary>
    ''' Inserta un objeto en la base de datos
    ''' </summary>
    ''' <param name="PermissionInfo">Objeto a insertar</param>
    ''' <returns>Id del objeto insertado</returns>
    Public Function Insert(PermissionInfo As CLS_PermissionInfo) As Integer
        Try
            If PermissionInfo IsNot Nothing Then
                ' Runs the upsert script. The result is the new identity on insert and 1 when the
                ' SystemId and ButtonIndex pair already existed.
                Dim NewId As Integer = CInt(SqlHelper.ExecuteScalar(String.Format("{0}{1}", Me.GetInsertScript(PermissionInfo), ""), Me.ConnectionString))


                Return NewId
            Else
                Throw New Exception("No se ha establecido el objeto a insertar")
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].Insert -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
    ''' <summary>
    ''' Actualiza un objeto en la base de datos
    ''' </summary>
    ''' <param name="PermissionInfo">Objeto a actualizar</param>
    ''' <returns>Id del objeto actualizado</returns>
    Public Function Update(PermissionInfo As CLS_PermissionInfo) As Integer
        Try
            ' No null check here: a Nothing PermissionInfo makes GetUpdateScript throw, and its
            ' message is wrapped a second time as "[Permission].Update -> Error:
            ' [Permission].GetUpdateScript -> Error: ...".
            Dim NewId As Integer = CInt(SqlHelper.ExecuteScalar(String.Format("{0}{1}", Me.GetUpdateScript(PermissionInfo), ""), Me.ConnectionString))
            Return NewId
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[Permission].Update -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
    ''' <summary>
    ''' Crea un nuevo setup de permiso
    ''' </summary>
    ''' <param name="SystemId">SystemId del sistema</param>
    ''' <param name="Index">Index del permiso</param>
    ''' <param name="Description">Descripción del permiso</param>
    ''' <param name="UserDefault">Valor por defecto del permiso</param>
    ''' <returns>Valor retornado por el script</returns>
    Public Function CreateSystemPermission(SystemId As Integer, Index As Integer, Description As String, UserDefault As Boolean) As Integer
        Try
            ' If SystemId is not positive, Index is negative or Description is empty, the If body
            ' is skipped and the function returns 0, the Integer default, without touching the
            ' database.
            If SystemId > 0 AndAlso Index >= 0 AndAlso Not String.IsNullOrEmpty(Description) Then
                Dim PermissionInfo As New CLS_PermissionInfo
                PermissionInfo.SystemId = SystemId
                PermissionInfo.Index = Index
                PermissionInfo.Description = Description

                ' Runs the lookup, the insert and the optional PermissionByUser update as one
                ' batch inside a single transaction.
                Dim Script As StringBuilder = New StringBuilder("BEGIN TRAN")
                Script.AppendLine()
                ' @TempId holds the existing Id for the SystemId and ButtonIndex pair, or 0 when
                ' none exists. The insert script nested below runs only when it is 0.
                Script.AppendLine(String.Format("DECLARE @TempId AS INT SET @TempId = ISNULL((SELECT {0} FROM Permission WHERE {1} = {2} AND {3} = {4}), 0)", "Id", "SystemId", SystemId, "ButtonIndex", Index))
                Script.AppendLine("IF (@TempId = 0) BEGIN")
                Script.AppendLine(Me.GetInsertScript(PermissionInfo))
                Script.AppendLine("END")
                ' With UserDefault set and the permission already present, the PermissionByUser
                ' row whose Id is 0 has its Permission column pointed at the existing permission
                ' Id. This branch selects nothing.
                If UserDefault Then
                    Script.AppendLine("ELSE BEGIN")
                    Script.AppendLine(String.Format("UPDATE PermissionByUser SET Permission = (SELECT Id FROM Permission WHERE SystemId = {0} AND ButtonIndex = {1}) WHERE Id = 0", SystemId, Index))
                    Script.AppendLine("END")
                End If
                Script.AppendLine("COMMIT TRAN")

                ' On the insert path the scalar is SCOPE_IDENTITY(). On the other paths no SELECT
                ' runs, so the value depends on what SqlHelper returns with no row, and
                ' CInt(Nothing) gives 0.
                Dim NewId As Integer = CInt(SqlHelper.ExecuteScalar(Script.ToString, Me.ConnectionString))
                Return NewId
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("[ProjectPermit].CreateSystemPermission -> Error: {0}", ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
    End Function
#End Region

End Class
End Namespace
