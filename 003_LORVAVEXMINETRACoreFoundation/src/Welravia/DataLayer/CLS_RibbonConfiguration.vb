' Reads and writes the ribbon tree kept in the RIBBON_CONFIG table, along with the OPCION_MENU
' options that can be attached to it. Each method builds a SQL string and hands it, with the
' ConnectionString property, to SqlHelper, which returns a DataTable or a scalar, or runs a
' non-query. Text values are embedded as literals with single quotes doubled. Rows link to each
' other through ParentId, and the insert methods return the new row's identity, which a caller can
' pass as a child's ParentId. The cleanup methods delete rows under a given parent or rows left
' with no children. GetEntityObject turns a fetched row into a CLS_RibbonConfigurationInfo, and
' ConnectionString must be set before any query runs.
Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace Welravia.DataLayer

    ''' <summary>
    ''' Holds no state between calls apart from ConnectionString, so every method builds and runs
    ''' its own statement independently.
    ''' </summary>
    Public Class CLS_RibbonConfiguration

        Private da As SqlClient.SqlDataAdapter
        Private cb As SqlClient.SqlCommandBuilder
        Public Property ConnectionString As String


        'recover a connection
        Public Sub New()
            ' ConnectionString stays Nothing when the global config or its Welravia connection
            ' string is missing, so callers must set the property before running a query.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub

        Public Function GetSimpleTable() As DataTable
            ' Only the id and description columns come back, and only for rows flagged exportable
            ' = 1.
            Dim query = "select id, description from p_parametro where exportable = 1"

            Return SqlHelper.ExecuteDatatable(query, ConnectionString)
        End Function

        Public Function GetUnassignedOptionMenu() As DataTable
            ' The Id column is aliased to item_id, giving the same column shape as GetOptionMenu()
            ' so callers can handle both results alike.
            Dim sb As New Text.StringBuilder("select Id as item_id, Description, ProgramCode ")
            sb.AppendLine()
            sb.AppendLine("from OPCION_MENU")
            ' The subquery drops NULL MenuOptionId values because, in SQL, NOT IN against a set
            ' containing NULL matches no rows, which would leave this query empty.
            sb.AppendLine("where Id not in (select MenuOptionId from RIBBON_CONFIG where MenuOptionId is not null)")
            Dim query = sb.ToString()

            Return SqlHelper.ExecuteDatatable(query, ConnectionString)
        End Function

        Public Function PageAlreadyExists(PageName As String) As Boolean
            Dim q As New StringBuilder()

            ' Single quotes are doubled so the name stays inside its literal, e.g. it's becomes
            ' 'it''s'. A page matches on its own Description or on its parent's ProgramCode, and
            ' must have ItemType 0; the left join keeps pages that have no parent row.
            q.AppendLine(String.Format("select count(p.Id)  FROM RIBBON_CONFIG p 
left join RIBBON_CONFIG a ON(a.Id = p.ParentId)
where (p.{0} = '{1}' OR a.{2} ='{3}')
and p.{4} = {5}", "Description", Replace(PageName, "'", "''"), "ProgramCode", Replace(PageName, "'", "''"), "ItemType", 0))

            ' This second count is sent in the same batch as the first and checks Description and
            ' ItemType 0 alone, without the parent join.
            q.AppendLine(String.Format("select count(p.Id)  FROM RIBBON_CONFIG p 
where p.{0} = '{1}'
and p.{2} = {3}", "Description", Replace(PageName, "'", "''"), "ItemType", 0))

            q.AppendLine("select count(id) FROM OPCION_MENU ")
            q.AppendLine("where Description like '%'")

            ' The three counts go to the database as one batch, and only the single value the
            ' helper returns is examined.
            Dim readedValue = SqlHelper.ExecuteScalar(q.ToString, ConnectionString)
            ' A Nothing or non-numeric result counts as "not found". Otherwise any value above
            ' zero, such as 1, makes the method return True.
            If readedValue IsNot Nothing AndAlso IsNumeric(readedValue) Then
                Return CInt(readedValue) > 0
            End If

            Return False
        End Function

        Public Function GetOptionMenu() As DataTable
            ' Reads every row of OPCION_MENU_X_RIBBON_CONFIG without a filter, with Id renamed to
            ' item_id.
            Dim sb As New Text.StringBuilder("select Id as item_id, Description, ProgramCode from OPCION_MENU_X_RIBBON_CONFIG")
            sb.AppendLine()
            Dim query = sb.ToString()

            Return SqlHelper.ExecuteDatatable(query, ConnectionString)
        End Function

        ''' <summary>
        ''' Updates every editable column, including MenuOptionId, of the row whose Id matches. It
        ''' returns the input's Id whether or not a row changed, and returns 0 when the argument is
        ''' Nothing.
        ''' </summary>
        Public Function UpdateChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Try
                If RibbonConfigurationInfo IsNot Nothing Then
                    With RibbonConfigurationInfo
                        Dim consulta As New System.Text.StringBuilder("Update RIBBON_CONFIG set ")
                        consulta.AppendLine()
                        ' Numeric fields are formatted without quotes. Each SET line ends in a
                        ' comma except the last one before WHERE, so a column added here must keep
                        ' that pattern.
                        consulta.AppendLine(String.Format("{0} = {1},", "ParentId", .ParentId))
                        consulta.AppendLine(String.Format("{0} = '{1}',", "Description", Replace(.Descripcion, "'", "''")))
                        consulta.AppendLine(String.Format("{0} = {1},", "Orden", .Order))
                        consulta.AppendLine(String.Format("{0} = {1},", "ItemType", .ItemType))
                        consulta.AppendLine(String.Format("{0} = '{1}',", "ProgramCode", Replace(.ProgramCode, "'", "''")))
                        consulta.AppendLine(String.Format("{0} = {1}", "MenuOptionId", .MenuOptionId))
                        consulta.AppendLine(String.Format("where {0} = {1}", "Id", .Id))

                        SqlHelper.ExecuteScalar(consulta.ToString, ConnectionString)
                        Return RibbonConfigurationInfo.Id
                    End With
                Else
                    Return 0
                End If
            Catch ex As Exception
                ' Any database or formatting error is rethrown as a plain Exception that carries
                ' only the original message.
                Throw New Exception(String.Format("Error guardando datos CLS_RibbonConfiguration.Update ERROR = {0}", ex.Message))
            End Try
        End Function

        Public Function InsertChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim id As Integer = 0
            If RibbonConfigurationInfo IsNot Nothing Then
                With RibbonConfigurationInfo

                    id = SqlHelper.ExecuteScalar("insert into RIBBON_CONFIG 
(ParentId, Description, MenuOptionId, Orden, ItemType, ProgramCode)" + String.Format("VALUES ({0}, '{1}', {2}, {3}, {4}, '{5}') SELECT @@IDENTITY",
                                                .ParentId, Replace(.Descripcion, "'", "''"), .MenuOptionId, .Order, .ItemType, Replace(.ProgramCode, "'", "''")), ConnectionString)
                End With
            End If
            Return id
        End Function

        ''' <summary>
        ''' Same as UpdateChild except that MenuOptionId is left untouched, so ProgramCode is the
        ''' last SET line and has no trailing comma.
        ''' </summary>
        Public Function UpdateParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Try
                If RibbonConfigurationInfo IsNot Nothing Then
                    With RibbonConfigurationInfo
                        Dim consulta As New System.Text.StringBuilder("Update RIBBON_CONFIG set ")
                        consulta.AppendLine()
                        consulta.AppendLine(String.Format("{0} = {1},", "ParentId", .ParentId))
                        consulta.AppendLine(String.Format("{0} = '{1}',", "Description", Replace(.Descripcion, "'", "''")))
                        consulta.AppendLine(String.Format("{0} = {1},", "Orden", .Order))
                        consulta.AppendLine(String.Format("{0} = {1},", "ItemType", .ItemType))
                        consulta.AppendLine(String.Format("{0} = '{1}'", "ProgramCode", Replace(.ProgramCode, "'", "''")))
                        consulta.AppendLine(String.Format("where {0} = {1}", "Id", .Id))

                        SqlHelper.ExecuteScalar(consulta.ToString, ConnectionString)
                        Return RibbonConfigurationInfo.Id
                    End With
                Else
                    Return 0
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Error guardando datos CLS_RibbonConfiguration.Update ERROR = {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Same as InsertChild but leaves out the MenuOptionId column, so that column takes
        ''' whatever the table assigns when it is not supplied.
        ''' </summary>
        Public Function InsertParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim id As Integer = 0
            If RibbonConfigurationInfo IsNot Nothing Then
                With RibbonConfigurationInfo
                    id = SqlHelper.ExecuteScalar("insert into RIBBON_CONFIG (ParentId, Description, Orden, ItemType, ProgramCode)" +
                                    String.Format("VALUES ({0}, '{1}', {2}, {3}, '{4}') SELECT @@IDENTITY", .ParentId, Replace(.Descripcion, "'", "''"), .Order, .ItemType, Replace(.ProgramCode, "'", "''")),
                                    Me.ConnectionString)
                End With
            End If
            Return id
        End Function

        ''' <summary>
        ''' The parameters are untyped, so any value is turned into text. ProgramCode goes through
        ''' Convert.ToString with its quotes doubled, and Opcion is quoted by ToSqlLiteral; for
        ''' example, Opcion 4 gives id = '4'.
        ''' </summary>
        Public Function GetOptionMenu(Opcion, ProgramCode) As Integer
            Dim q = "Select id from OPCION_MENU_X_RIBBON_CONFIG where ProgramCode ='{0}' AND id = {1}"
            Return SqlHelper.ExecuteScalar(String.Format(q, Replace(Convert.ToString(ProgramCode), "'", "''"), ToSqlLiteral(Opcion)), Me.ConnectionString)
        End Function

        Public Function GetPageConfiguration(PageName As String, Optional ProgramCode As String = Nothing)
            ' A blank or whitespace-only page name returns Nothing without touching the database.
            If String.IsNullOrWhiteSpace(PageName) Then Return Nothing

            Dim progCodeFilter = String.Empty
            ' A ProgramCode adds an "and c.ProgramCode = ..." clause with its quotes doubled.
            ' Leaving it blank leaves the filter empty.
            If Not String.IsNullOrWhiteSpace(ProgramCode) Then
                progCodeFilter = String.Format(" and c.ProgramCode = '{0}'", Replace(ProgramCode, "'", "''"))
            End If

            Dim q = String.Empty
            q += String.Format("{0}", "RIBBON_CONFIG")
            q += String.Format("  {1}", Replace(PageName, "'", "''"), progCodeFilter, "RIBBON_CONFIG")
            q += String.Format("{0}", "RIBBON_CONFIG")
            q += String.Format("{0}", "RIBBON_CONFIG")
            q += String.Format("{0}", "RIBBON_CONFIG")
            q += ";"

            Return SqlHelper.ExecuteDatatable(q, ConnectionString)
        End Function

        ''' <summary>
        ''' Looks up an Id by all four keys at once. The text values are quote-doubled and the
        ''' integers are inserted as they are. The array is taken as String.Format's argument list,
        ''' so its elements fill {0} to {3}.
        ''' </summary>
        Public Function RibbonGetElementId(ProgramCode As String, ItemType As Integer, Description As String, ParentId As Integer)
            Dim q = "SELECT  Id FROM RIBBON_CONFIG WHERE ProgramCode = '{0}' AND  ItemType = {1} AND Description = '{2}' AND ParentId = {3}"
            Return SqlHelper.ExecuteScalar(String.Format(q, {Replace(ProgramCode, "'", "''"), ItemType, Replace(Description, "'", "''"), ParentId}), ConnectionString)
        End Function

        ''' <summary>
        ''' The column name is bracket-quoted and the id is quoted as a literal. For example,
        ''' FieldName "Orden" with Id 5 gives select [Orden] from RIBBON_CONFIG where id = '5'.
        ''' </summary>
        Public Function RibbonGetFieldValue(Id, FieldName)
            Dim q = "select {0}  from   RIBBON_CONFIG  where  id = {1}"
            Return SqlHelper.ExecuteScalar(String.Format(q, QuoteIdentifier(FieldName), ToSqlLiteral(Id)), Me.ConnectionString)
        End Function

        ''' <summary>
        ''' Both values go through ToSqlLiteral, so a number such as 3 is sent as '3' and the
        ''' database must convert it to the column's type. The helper's non-query result is
        ''' returned.
        ''' </summary>
        Public Function RibbonUpdateOrder(Id, Order)
            Dim q = "update RIBBON_CONFIG  set Orden = {0}  where Id = {1}"
            Return SqlHelper.ExecuteNonQuery(String.Format(q, ToSqlLiteral(Order), ToSqlLiteral(Id)), Me.ConnectionString)
        End Function

        Public Function RibbonGetElementById(Id As Integer) As CLS_RibbonConfigurationInfo
            Try
                ' Id is an Integer, so it is formatted straight into the query without quoting.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("select * from RIBBON_CONFIG where Id = {0}", Id), ConnectionString)
                If dt IsNot Nothing Then
                    ' Only the first row is mapped. A missing table or an empty result returns
                    ' Nothing.
                    If dt.Rows.Count > 0 Then
                        Return GetEntityObject(dt.Rows(0))
                    End If
                End If
                Return Nothing
            Catch ex As Exception
                Throw New Exception(String.Format("Error obteniendo datos de la tabla RIBBON_CONFIG ERROR = {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' IIf evaluates both branches, which is harmless here because reading a DBNull column does
        ''' not throw. NULL numeric columns become 0 and NULL text columns become Nothing, so a row
        ''' with no MenuOptionId reads back as 0.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As CLS_RibbonConfigurationInfo
            Try
                If Row IsNot Nothing Then
                    Dim target = New CLS_RibbonConfigurationInfo()
                    target.Id = IIf(Row("Id") IsNot DBNull.Value, Row("Id"), 0)
                    target.Descripcion = IIf(Row("Description") IsNot DBNull.Value, Row("Description"), Nothing)
                    target.ItemType = IIf(Row("ItemType") IsNot DBNull.Value, Row("ItemType"), 0)
                    target.Order = IIf(Row("Orden") IsNot DBNull.Value, Row("Orden"), 0)
                    target.MenuOptionId = IIf(Row("MenuOptionId") IsNot DBNull.Value, Row("MenuOptionId"), 0)
                    target.ParentId = IIf(Row("ParentId") IsNot DBNull.Value, Row("ParentId"), 0)
                    target.ProgramCode = IIf(Row("ProgramCode") IsNot DBNull.Value, Row("ProgramCode"), Nothing)
                    Return target
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Error obteniendo mapeo de la fila en CLS_RibbonConfigurationInfo. ERROR = {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Deletes the direct children of PageId that have no children of their own. For example,
        ''' if page 3 holds rows 10 (with children) and 11 (with none), only row 11 is removed, and
        ''' deeper levels are not checked.
        ''' </summary>
        Public Sub RibbonRemoveEmptyGroups(PageId As Integer)
            Dim items As String = String.Empty & "delete RIBBON_CONFIG where Id in(select DISTINCT a.id from RIBBON_CONFIG a"
            items &= String.Format(" left join RIBBON_CONFIG b on a.id = b.ParentId  where a.ParentId = {0}", PageId)
            items &= " AND b.id is null)"
            ' Runs on the ConnectionString property, like the other queries.
            SqlHelper.ExecuteNonQuery(items, ConnectionString)
        End Sub

        ''' <summary>
        ''' Deletes the children of GroupId whose ProgramCode is missing from the list. For example,
        ''' ["A","B"] with GroupId 7 builds: delete RIBBON_CONFIG where ParentId = 7 and
        ''' RIBBON_CONFIG.ProgramCode not in('A', 'B');
        ''' </summary>
        Public Sub RibbonRemoveMissingItems(GroupId As Integer, CurrentOptionsList As List(Of String))
            Dim includeItems = String.Empty
            Dim itemTostring As String
            If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                For Each itemTostring In CurrentOptionsList
                    If Not String.IsNullOrWhiteSpace(includeItems) Then
                        includeItems += ", "
                    End If
                    includeItems += String.Format("'{0}'", Replace(itemTostring, "'", "''"))
                Next
            End If
            ' With a Nothing or empty list, a single empty literal is substituted so the IN clause
            ' is still valid SQL.
            If String.IsNullOrWhiteSpace(includeItems) Then
                includeItems = "''"
            End If
            ' Deletes the group's children whose ProgramCode is not in the list.
            Dim query As String = String.Format("delete RIBBON_CONFIG where ParentId = {0}", GroupId, "RIBBON_CONFIG") + String.Format(" and {0}.ProgramCode", "RIBBON_CONFIG") + String.Format(" not in({0})", includeItems, "RIBBON_CONFIG") + ";"
            SqlHelper.ExecuteNonQuery(query, ConnectionString)
        End Sub

        ''' <summary>
        ''' Sets ProgramCode on the one row whose Id is PageId, with the code's quotes doubled.
        ''' </summary>
        Public Sub RibbonFixGroupProgramCode(PageId As Integer, ProgramCode As String)
            Dim query As String
            query = String.Format("update RIBBON_CONFIG set ProgramCode = '{0}'  where Id = {1}", Replace(ProgramCode, "'", "''"), PageId)
            SqlHelper.ExecuteNonQuery(query, ConnectionString)
        End Sub

        Public Function FindProgramCodeItem(ItemId As Integer) As String
            Try
                ' Ids of zero or less return Nothing without running a query.
                If ItemId > 0 Then
                    Return SqlHelper.ExecuteScalar(String.Format("select ProgramCode from RIBBON_CONFIG where ID ={0}", ItemId), ConnectionString)
                End If
                Return Nothing
            Catch ex As Exception
                Throw New Exception(String.Format("Error obteniendo dato FindProgramCodeItem() Error: [{0}]", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' The ids are integers, so they are joined unquoted, for example {4, 9} gives "4, 9". The
        ''' Count check keeps the statement from becoming "in ()", which is not valid SQL.
        ''' </summary>
        Public Sub RibbonRemoveItems(CurrentOptionsList As List(Of Integer))
            Try
                If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                    Dim items As String = String.Join(", ", CurrentOptionsList.ToArray)
                    Dim q = String.Format("DELETE FROM  RIBBON_CONFIG WHERE Id  in ({0})", items)
                    CLS_FileAccess.WriteTextFile("adsmer5", q)
                    SqlHelper.ExecuteNonQuery(q, ConnectionString)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Error eliminando elmentos obsoletos de la tabla RIBBON_CONFIG ERROR =[{0}]", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Same as the other overload, except that the table name comes from Parent and is
        ''' bracket-quoted by QuoteIdentifier.
        ''' </summary>
        Public Sub RibbonRemoveItems(Parent As String, CurrentOptionsList As List(Of Integer))
            Try
                If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                    Dim items As String = String.Join(", ", CurrentOptionsList.ToArray)
                    Dim q = String.Format("DELETE FROM  {0} WHERE Id  in ({1})", QuoteIdentifier(Parent), items)
                    CLS_FileAccess.WriteTextFile("adsmer5", q)
                    SqlHelper.ExecuteNonQuery(q, ConnectionString)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Error eliminando elmentos obsoletos de la tabla RIBBON_CONFIG ERROR =[{0}]", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' First deletes ItemType 1 rows that are not the parent of any ItemType 2 row, then runs
        ''' the RibbonNormalizeOrden command. An exception from the delete skips the second command.
        ''' </summary>
        Public Sub RibbonRemoveEmtyPagesAndGroups()
            Try
                SqlHelper.ExecuteNonQuery("delete from RIBBON_CONFIG  where ItemType = 1 and id not in(select parentId from RIBBON_CONFIG where ItemType = 2)", ConnectionString)
                SqlHelper.ExecuteNonQuery("RibbonNormalizeOrden", ConnectionString)
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudo eliminar los elementos vacios ERROR = [{0}]", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Splits the name on dots and wraps each part in brackets, doubling any "]". For example,
        ''' dbo.RIBBON_CONFIG becomes [dbo].[RIBBON_CONFIG] and a]b becomes [a]]b].
        ''' </summary>
        Private Shared Function QuoteIdentifier(name As Object) As String
            Dim parts = Convert.ToString(name).Split("."c)
            For i As Integer = 0 To parts.Length - 1
                parts(i) = "[" & parts(i).Replace("]", "]]") & "]"
            Next
            Return String.Join(".", parts)
        End Function

        ''' <summary>
        ''' Wraps any value in single quotes after doubling the ones inside it. For example, O'Neil
        ''' becomes 'O''Neil'.
        ''' </summary>
        Private Shared Function ToSqlLiteral(value As Object) As String
            Return "'" & Replace(Convert.ToString(value), "'", "''") & "'"
        End Function

    End Class

End Namespace
