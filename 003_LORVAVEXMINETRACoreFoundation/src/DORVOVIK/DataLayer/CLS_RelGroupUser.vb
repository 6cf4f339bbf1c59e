' Maps rows of the RelGroupUser table to and from CLS_RelGroupUserInfo entities by building SQL
' text and running it through shared helper classes. Reads go from a query, to a DataTable, to the
' row-mapping GetEntityObject, which fills each entity. Writes first build a script with
' GetInsertScript or GetUpdateScript, then Insert or Update executes it. Every method uses the
' connection string held by the instance. Every failure is written to the console and rethrown as
' a new Exception carrying only the message text.
Namespace DORVOVIK.DataLayer

    Public Class CLS_RelGroupUser

#Region " Constructs "

        ''' <summary>
        ''' Takes the connection string from the global configuration when one exists; otherwise the
        ''' connection string stays String.Empty until the property is set.
        ''' </summary>
        Public Sub New()

            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing Then _ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString

        End Sub

        Public Sub New(ByVal ConnectionString As String)

            _ConnectionString = ConnectionString

        End Sub

#End Region

        ''' <summary>
        ''' Shared by every query and script run in this class, so it must be set before the first
        ''' data access call.
        ''' </summary>
        Private _ConnectionString As String = String.Empty
        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal Value As String)
                _ConnectionString = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds the query with the integer Id inlined, so Id 42 yields "select * from
        ''' RelGroupUser where Id = 42". Returns Nothing when the table is Nothing or has no rows,
        ''' and maps only the first row otherwise.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo
            Try
                Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from RelGroupUser where Id = {0}", Id), _ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Errors raised by the row overload are already wrapped once, so they come
                        ' out of here with the prefix twice.
                        Return Me.GetEntityObject(dt.Rows(0))
                    End If
                End If

                Return Nothing
            Catch ex As Exception
                Dim msg As String = String.Format("Error al llenar la entiadad RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function


        ''' <summary>
        ''' Copies each column into a fresh entity. A DBNull column is skipped, so that property
        ''' keeps whatever default the entity's constructor gives it. A Nothing row reaches the
        ''' throw below and is rewrapped by the catch.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo
            Try
                If Row IsNot Nothing Then
                    Dim RelGroupUser As Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo = New Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo
                    With RelGroupUser
                        If Not IsDBNull(Row("CreateDate")) Then .CreateDate = CDate(Row("CreateDate"))
                        If Not IsDBNull(Row("CreateUser")) Then .CreateUser = CInt(Row("CreateUser"))
                        If Not IsDBNull(Row("GroupId")) Then .GroupId = CInt(Row("GroupId"))
                        ' Id is read with CLng, while the user and group columns use CInt, so the
                        ' column values must fit those types or the conversion throws.
                        If Not IsDBNull(Row("Id")) Then .Id = CLng(Row("Id"))
                        ' The stored integer is cast straight to the eStatus enum, so a number
                        ' with no named member still becomes that numeric enum value.
                        If Not IsDBNull(Row("Status")) Then .Status = CType(CInt(Row("Status")), Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo.eStatus)
                        If Not IsDBNull(Row("UserId")) Then .UserId = CInt(Row("UserId"))
                    End With

                    Return RelGroupUser
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al llenar la entiadad RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Nothing
        End Function

#Region " Retorno de Triggers"

        ''' <summary>
        ''' Produces a single INSERT statement that gives no Id column, so the Id comes from the
        ''' database. For example, CreateUser 5, GroupId 3, Status 1 and UserId 7 give values
        ''' ('&lt;date&gt;', 5, 3, 1, 7).
        ''' </summary>
        Public Function GetInsertScript(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) As String
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim sql As System.Text.StringBuilder = New System.Text.StringBuilder
                    sql.Append(String.Format("insert into RelGroupUser ({0}, {1}, {2}", "CreateDate", "CreateUser", "GroupId"))
                    sql.Append(String.Format(", {0}, {1})", "Status", "UserId"))
                    ' The VB Format call renders CreateDate as day/month/year with hh hours,
                    ' inside quotes, so the server must read that text as a date.
                    sql.Append(String.Format("values ('{0}', {1}, {2}", Format(RelGroupUser.CreateDate, "dd/MM/yyyy hh:mm:ss"), RelGroupUser.CreateUser, RelGroupUser.GroupId))
                    ' CInt turns the Status enum into its number, so the SQL gets 1 rather than a
                    ' member name.
                    sql.Append(String.Format(", {0}, {1})", CInt(RelGroupUser.Status), RelGroupUser.UserId))

                    Return sql.ToString
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al obtener script para insertar RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Sets every column except Id and keys the WHERE clause on Id, so all fields of the entity
        ''' are written, defaults included. This method has no Nothing check; a Nothing argument
        ''' fails on member access and is rewrapped by the catch.
        ''' </summary>
        Public Function GetUpdateScript(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) As String

            Try
                Dim sql As System.Text.StringBuilder = New System.Text.StringBuilder
                sql.Append(String.Format("Update RelGroupUser set {0} = '{1}'", "CreateDate", Format(RelGroupUser.CreateDate, "dd/MM/yyyy hh:mm:ss")))
                sql.Append(String.Format(", {0} = {1}", "CreateUser", RelGroupUser.CreateUser))
                sql.Append(String.Format(", {0} = {1}", "GroupId", RelGroupUser.GroupId))
                sql.Append(String.Format(", {0} = {1}", "Status", CInt(RelGroupUser.Status)))
                sql.Append(String.Format(", {0} = {1}", "UserId", RelGroupUser.UserId))
                sql.Append(String.Format(" where {0} = {1}", "Id", RelGroupUser.Id))

                Return sql.ToString
            Catch ex As Exception
                Dim msg As String = String.Format("Error al obtener script para actualizar RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Métodos de Acceso a Datos "

        ''' <summary>
        ''' Runs the insert script and SCOPE_IDENTITY() in one batch, so the scalar is the identity
        ''' that this statement created. CInt converts that value to Integer for the caller.
        ''' </summary>
        Public Function Insert(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) As Integer
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim id As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("{0} SELECT SCOPE_IDENTITY()", Me.GetInsertScript(RelGroupUser)), Me.ConnectionString))
                    Return id
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al insertar el objeto RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Same flow as the single-argument Insert, but the script comes from the overload that
        ''' also writes the license text.
        ''' </summary>
        Public Function Insert(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo, ByVal License As String) As Integer
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim id As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("{0} SELECT SCOPE_IDENTITY()", Me.GetInsertScript(RelGroupUser, License)), Me.ConnectionString))
                    Return id
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al insertar el objeto RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds the same statement as the other GetInsertScript, but adds the license as a quoted
        ''' literal after UserId.
        ''' </summary>
        Public Function GetInsertScript(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo, ByVal License As String) As String
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim sql As System.Text.StringBuilder = New System.Text.StringBuilder
                    sql.Append(String.Format("insert into RelGroupUser ({0}, {1}, {2}", "CreateDate", "CreateUser", "GroupId"))
                    sql.Append(String.Format(", {0}, {1})", "Status", "UserId"))
                    sql.Append(String.Format("values ('{0}', {1}, {2}", Format(RelGroupUser.CreateDate, "dd/MM/yyyy hh:mm:ss"), RelGroupUser.CreateUser, RelGroupUser.GroupId))
                    ' Replace doubles every single quote in License, so a value such as O'Neil
                    ' becomes O''Neil and stays inside its literal.
                    sql.Append(String.Format(", {0}, {1},'{2}')", CInt(RelGroupUser.Status), RelGroupUser.UserId, Replace(License, "'", "''")))

                    Return sql.ToString
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al obtener script para insertar RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Guards against Nothing, then runs the script from GetUpdateScript as-is; String.Format
        ''' with "{0}" only passes the text through.
        ''' </summary>
        Public Function Update(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) As Integer

            Try
                If RelGroupUser IsNot Nothing Then
                    ' The Integer returned is the scalar result of the update batch, converted by
                    ' CInt.
                    Dim count As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("{0}", Me.GetUpdateScript(RelGroupUser)), Me.ConnectionString))
                    Return count
                End If
                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)

            Catch ex As Exception
                Dim msg As String = String.Format("Error al actualizar el objeto RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#End Region

#Region " Métodos de Negocio "

        ''' <summary>
        ''' Busca la informacion de RelGroupUser deacuerdo a los valores 'distintos de nulo', enviados en el argumento.
        ''' </summary>
        Public Function FindBy(ByVal RelGroupUser As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) As List(Of CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo)
            ' A field counts as a filter only when it differs from the same field on a freshly
            ' constructed entity, so fields left at their defaults are ignored. CreateDate is
            ' never used as a filter.
            Try
                If RelGroupUser IsNot Nothing Then
                    ' This fresh instance is the baseline for the comparisons below; changing the
                    ' entity's constructor defaults changes which fields filter.
                    Dim RelGroupUserWHR As CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo = New Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo
                    Dim wheres As System.Text.StringBuilder = New System.Text.StringBuilder
                    With RelGroupUser
                        If .CreateUser <> RelGroupUserWHR.CreateUser Then
                            ' " AND " is added only once the builder already holds a condition, so
                            ' the first condition has no leading connector.
                            If wheres.ToString.Trim <> String.Empty Then wheres.Append(" AND ")
                            wheres.Append(String.Format("{0} = {1}", "CreateUser", .CreateUser))
                        End If
                        If .GroupId <> RelGroupUserWHR.GroupId Then
                            If wheres.ToString.Trim <> String.Empty Then wheres.Append(" AND ")
                            ' With GroupId 3 and UserId 7 set and everything else at its defaults,
                            ' the clause becomes "GroupId = 3 AND UserId = 7".
                            wheres.Append(String.Format("{0} = {1}", "GroupId", .GroupId))
                        End If
                        If .Id <> RelGroupUserWHR.Id Then
                            If wheres.ToString.Trim <> String.Empty Then wheres.Append(" AND ")
                            wheres.Append(String.Format("{0} = {1}", "Id", .Id))
                        End If
                        If .Status <> RelGroupUserWHR.Status Then
                            If wheres.ToString.Trim <> String.Empty Then wheres.Append(" AND ")
                            wheres.Append(String.Format("{0} = {1}", "Status", CInt(.Status)))
                        End If
                        If .UserId <> RelGroupUserWHR.UserId Then
                            If wheres.ToString.Trim <> String.Empty Then wheres.Append(" AND ")
                            wheres.Append(String.Format("{0} = {1}", "UserId", .UserId))
                        End If
                    End With

                    ' Runs through SQLDisconectedSchema rather than the SqlHelper used by the
                    ' other methods, but with this instance's connection string.
                    Dim dt As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("select * from RelGroupUser where {0}", wheres.ToString), ConnectionString)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            Dim RelGroupUsers As List(Of Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo) = New List(Of Minetra.CoreFoundation.DORVOVIK.EntityObjects.CLS_RelGroupUserInfo)
                            For Each row As DataRow In dt.Rows
                                ' Each row is mapped by the row overload, so a mapping error
                                ' aborts the whole search.
                                RelGroupUsers.Add(Me.GetEntityObject(row))
                            Next
                            Return RelGroupUsers
                        End If
                    End If

                    ' No matching rows gives Nothing rather than an empty list, so callers must
                    ' check for Nothing before iterating.
                    Return Nothing
                End If

                Throw New Exception(CoreFoundation.DORVOVIK.CLS_MsgManager.ObjectNullMessage)
            Catch ex As Exception
                Dim msg As String = String.Format("Error al buscar la info de RelGroupUser. Excepción: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#End Region

    End Class
End Namespace
