' Reads and writes the rows of the "ActiveUsers" book as CLS_ActiveUsersEntity objects. Every
' public method first asks CLS_MAESTRA, using this instance's ConnectionString, for the book's
' header table name and stores it in pvt_TableName. When that name comes back empty, the method
' returns Nothing or 0 without touching the database. Reads query that table through SqlHelper and
' pass each DataRow to the row overload of GetEntityObjects, while inserts and updates hand a
' field list to Functions keyed by the book name.
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ActiveUsersDAL
        ''' <summary>
        ''' Book name used both for the header-table lookup and for the Functions insert and update
        ''' calls.
        ''' </summary>
        Public Const m_BookName As String = "ActiveUsers"
        ''' <summary>
        ''' Overwritten by the lookup at the start of each method, so it holds whatever the most
        ''' recent call found.
        ''' </summary>
        Private pvt_TableName As String = String.Empty
        Public Property ConnectionString As String

        Public Sub New()
            ' A blank system setting leaves ConnectionString as Nothing, and the caller must then
            ' assign it before any other call.
            If Not String.IsNullOrWhiteSpace(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Copies the Id, UsuarioActivo, FechaDeInicio, Seccion and IdCaptura columns into a new
        ''' entity. A DBNull value leaves that property at its default. The row must contain all
        ''' five columns, because the DataRow indexer throws for a missing one. The table lookup
        ''' runs again for every row, and an empty name returns Nothing instead of an entity.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ActiveUsersEntity
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If String.IsNullOrEmpty(pvt_TableName) Then Return Nothing
                Dim obj As New CLS_ActiveUsersEntity
                If Not IsDBNull(Row("Id")) Then obj.Id = Row("Id")
                If Not IsDBNull(Row("UsuarioActivo")) Then obj.UsuarioActivo = Row("UsuarioActivo")
                If Not IsDBNull(Row("FechaDeInicio")) Then obj.FechaDeInicio = Row("FechaDeInicio")
                If Not IsDBNull(Row("Seccion")) Then obj.Seccion = Row("Seccion")
                
                If Not IsDBNull(Row("IdCaptura")) Then obj.IdCaptura = Row("IdCaptura")
                Return obj
                
            Catch ex As Exception
                ' Only the message is kept, so the caller receives a plain Exception rather than
                ' the original exception type.
                Throw New Exception(ex.Message)
            End Try
            Return Nothing
        End Function

        Public Function GetEntityObjects() As List(Of CLS_ActiveUsersEntity)
            Try
                
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If String.IsNullOrEmpty(pvt_TableName) Then Return Nothing
                ' Loads the whole table; when it has no rows the method returns Nothing, not an
                ' empty list.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", pvt_TableName), ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Dim oList As New List(Of CLS_ActiveUsersEntity)
                        For Each row As DataRow In dt.Rows
                            ' Each row repeats the table lookup, so an empty result at this point
                            ' adds a Nothing element to the list.
                            oList.Add(GetEntityObjects(row))
                        Next
                        Return oList
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns the first row whose ID matches, converted to an entity, or Nothing when no row
        ''' matches. Because Id is an Integer, it enters the SQL as plain digits.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_ActiveUsersEntity
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If String.IsNullOrEmpty(pvt_TableName) Then Return Nothing
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE ID={1}",
                     pvt_TableName, Id), Me.ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Return GetEntityObjects(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                ' Unlike the other methods, this rethrows the caught exception object itself, so
                ' its original type reaches the caller.
                Throw ex
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Sends the four data columns, without Id, to Functions.InsertinBook and returns its
        ''' Integer result. A Nothing entity or a blank table name returns 0 and writes nothing.
        ''' </summary>
        Public Function Insert(ByVal ActiveUsersEntity As CLS_ActiveUsersEntity) As Integer
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If ActiveUsersEntity IsNot Nothing Then
                    With ActiveUsersEntity
                        ' Each column is paired with a ModEnums.FieldType tag: Texto for
                        ' UsuarioActivo and Seccion, Fecha for FechaDeInicio and Numero for
                        ' IdCaptura. Update builds the same list, so a column added here must be
                        ' added there too.
                        Dim fields As New List(Of CLS_FieldValues)
                        fields.Add(New CLS_FieldValues("UsuarioActivo", .UsuarioActivo, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("FechaDeInicio", .FechaDeInicio, ModEnums.FieldType.Fecha))
                        fields.Add(New CLS_FieldValues("Seccion", .Seccion, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("IdCaptura", .IdCaptura, ModEnums.FieldType.Numero))
                        ' The field list is built before the table name is checked, but it is sent
                        ' only when the name is not blank.
                        If Not String.IsNullOrWhiteSpace(pvt_TableName) Then
                            Return Functions.InsertinBook(m_BookName, fields, Nothing, ConnectionString)
                        End If
                    End With
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Actualiza un objeto ActiveUsers
        ''' </summary>
        ''' <param name="ActiveUsersEntity">Objeto ActiveUsers a actualizar</param>
        Public Function Update(ByVal ActiveUsersEntity As CLS_ActiveUsersEntity) As Integer
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If ActiveUsersEntity IsNot Nothing Then
                    With ActiveUsersEntity
                        Dim fields As New List(Of CLS_FieldValues)
                        fields.Add(New CLS_FieldValues("UsuarioActivo", .UsuarioActivo, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("FechaDeInicio", .FechaDeInicio, ModEnums.FieldType.Fecha))
                        fields.Add(New CLS_FieldValues("Seccion", .Seccion, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("IdCaptura", .IdCaptura, ModEnums.FieldType.Numero))
                        If Not String.IsNullOrWhiteSpace(pvt_TableName) Then
                            ' Sends the same four fields as Insert, with the entity's Id selecting
                            ' the row, so an entity whose Id was never set passes the Integer
                            ' default of 0.
                            Return Functions.UpdateinBook(m_BookName, fields, Nothing, .Id, Me.ConnectionString)
                        End If
                    End With
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Removes every row whose UsuarioActivo equals the given name, so several entries for one
        ''' user are all deleted together.
        ''' </summary>
        Public Function Delete(ByVal UserName As String) As Integer
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If Not String.IsNullOrEmpty(pvt_TableName) Then
                    ' Single quotes in the name are doubled so that a name such as O'Neil stays
                    ' inside the SQL literal. The method returns the number of rows deleted; the 0
                    ' passed last is the command timeout.
                    Dim rows As Integer = SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM {0} WHERE UsuarioActivo='{1}'",
                            pvt_TableName, Replace(UserName, "'", "''")), ConnectionString, 0)
                    Return rows
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            ' Reached only when the table lookup is empty, which gives the same 0 as a delete that
            ' matched no rows.
            Return 0
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = Me.ConnectionString
                pvt_TableName = Maestra.GetHeaderTableName(m_BookName)
                If Not String.IsNullOrEmpty(pvt_TableName) Then
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", pvt_TableName), ConnectionString)
                    If dt IsNot Nothing Then
                        ' An empty table and a failed lookup both end in Nothing, so the caller
                        ' cannot tell the two cases apart.
                        If dt.Rows.Count > 0 Then
                            Return dt
                        End If
                    End If
                    
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            Return Nothing
        End Function

    End Class
End Namespace
