Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Public NotInheritable Class MenuTree

    ''' <summary>
    ''' menuItems, names, codes, descriptions, levels, selected, kinds and dates are parallel
    ''' arrays: the same index refers to the same loaded row. LoadModule grows them together, and
    ''' the save methods read codes at the index of each menu item, so replacing one array through a
    ''' setter without the others can misalign rows or cause an index error.
    ''' </summary>
    Private menuItems() As IconMenuItem
    ''' <summary>
    ''' After LoadModule, itemCount is -1 when the query returned no table or threw, 0 when it
    ''' returned no rows, and the row count otherwise.
    ''' </summary>
    Private itemCount, position, nodeId As Integer
    Private nodeName As String
    Private reserved(), levels(), selected() As Integer
    Private names() As String
    Private kinds() As Integer
    Private dates() As DateTime
    Private codes() As String
    Private descriptions() As String
    ''' <summary>
    ''' Per-kind tallies of the loaded rows for kinds 0, 1 and 2. LoadModule only adds to them and
    ''' never resets them, so they reflect the single load done by the constructor unless a caller
    ''' overwrites them through the setters.
    ''' </summary>
    Private level0Count, level1Count, level2Count As Integer

    ''' <summary>
    ''' moduleKey is passed to an Integer parameter, so VB converts it at the call. That conversion
    ''' happens outside LoadModule's Try, so a non-numeric key makes the constructor throw instead
    ''' of setting itemCount to -1.
    ''' </summary>
    Public Sub New(ByVal moduleKey As String)
        LoadModule(moduleKey)
    End Sub

    Public Function GetNodeId() As Integer
        Return nodeId
    End Function

    Public Sub SetNodeId(ByVal value As Integer)
        nodeId = value
    End Sub

    Public Function GetNodeName() As String
        Return nodeName
    End Function

    Public Sub SetNodeName(ByVal value As String)
        nodeName = value
    End Sub

    Public Function GetPosition() As Integer
        Return position
    End Function

    Public Sub SetPosition(ByVal value As Integer)
        position = value
    End Sub

    Public Function GetItemCount() As Integer
        Return itemCount
    End Function

    Public Sub SetItemCount(ByVal value As Integer)
        itemCount = value
    End Sub

    ''' <summary>
    ''' The array itself is returned, not a copy, so a caller that changes its elements changes this
    ''' tree's state. The same holds for every array getter and setter here.
    ''' </summary>
    Public Function GetItems() As IconMenuItem()
        Return menuItems
    End Function

    Public Sub SetItems(ByVal value() As IconMenuItem)
        menuItems = value
    End Sub

    Public Function GetLevels() As Integer()
        Return levels
    End Function

    Public Sub SetLevels(ByVal value() As Integer)
        levels = value
    End Sub

    Public Function GetSelected() As Integer()
        Return selected
    End Function

    Public Sub SetSelected(ByVal value() As Integer)
        selected = value
    End Sub

    Public Function GetNames() As String()
        Return names
    End Function

    Public Sub SetNames(ByVal value() As String)
        names = value
    End Sub

    Public Function GetCodes() As String()
        Return codes
    End Function

    Public Sub SetCodes(ByVal value() As String)
        codes = value
    End Sub

    Public Function GetDescriptions() As String()
        Return descriptions
    End Function

    Public Sub SetDescriptions(ByVal value() As String)
        descriptions = value
    End Sub

    Public Function GetKinds() As Integer()
        Return kinds
    End Function

    Public Sub SetKinds(ByVal value() As Integer)
        kinds = value
    End Sub

    Public Function GetDates() As DateTime()
        Return dates
    End Function

    Public Sub SetDates(ByVal value() As DateTime)
        dates = value
    End Sub

    Public Function GetLevel0Count() As Integer
        Return level0Count
    End Function

    Public Sub SetLevel0Count(ByVal value As Integer)
        level0Count = value
    End Sub

    Public Function GetLevel1Count() As Integer
        Return level1Count
    End Function

    Public Sub SetLevel1Count(ByVal value As Integer)
        level1Count = value
    End Sub

    Public Function GetLevel2Count() As Integer
        Return level2Count
    End Function

    Public Sub SetLevel2Count(ByVal value As Integer)
        level2Count = value
    End Sub

    ''' <summary>
    ''' Runs one query keyed by moduleId. The node name and position come from the first row, and
    ''' every row then fills one slot in each parallel array.
    ''' </summary>
    Private Sub LoadModule(ByVal moduleId As Integer)
        Dim table As DataTable
        Dim count, index As Integer
        ' menuItems starts as a one-element array holding Nothing. If no rows are loaded, GetItems
        ' still returns length 1 while the other arrays stay Nothing.
        ReDim menuItems(0)
        Dim status As Integer
        Dim item As IconMenuItem
        Dim query As String = ResourceStrings.GetString(-389335716) & moduleId & ResourceStrings.GetString(-389335965)
        Try
            table = SqlHelper.ExecuteDatatable(query, [GLOBAL].CONFIG.CONN_STRING_SIST)
            ' A missing table is treated as a failure: itemCount becomes -1 and nodeName and
            ' nodeId keep their previous values.
            If table Is Nothing Then
                itemCount = -1
                Exit Sub
            Else
                itemCount = table.Rows.Count
            End If
            ' With zero rows, nodeId is never assigned and stays at its default, so later queries
            ' from this instance use that value.
            If itemCount = 0 Then Exit Sub
            ' Only the first row supplies the node name and position; the other rows are read for
            ' item data alone.
            nodeName = table.Rows(0).Item(ResourceStrings.GetString(-389336009))
            nodeId = moduleId
            ' A DBNull position is stored as 0.
            SetPosition(IIf(IsDBNull(table.Rows(0).Item(ResourceStrings.GetString(-389336029))), 0, table.Rows(0).Item(ResourceStrings.GetString(-389336029))))
            count = itemCount
            index = 1
            ' index runs from 1 to count and writes slot index - 1. Each pass grows every array by
            ' one with ReDim Preserve, so three rows leave each array with length 3 (slots 0 to
            ' 2).
            Do While index <= count
                ReDim Preserve menuItems(index - 1)
                ReDim Preserve levels(index - 1)
                ReDim Preserve selected(index - 1)
                ReDim Preserve names(index - 1)
                ReDim Preserve kinds(index - 1)
                ReDim Preserve dates(index - 1)
                ReDim Preserve codes(index - 1)
                ReDim Preserve descriptions(index - 1)
                ' The item is created with empty text, and only its MenuId is filled here. The
                ' LongDescription that the save methods read is not set by this method.
                item = New IconMenuItem(String.Empty)
                item.GetOptionInfo().MenuId = table.Rows(index - 1).Item(ResourceStrings.GetString(-389335856))
                menuItems(index - 1) = item
                ' Values are stored trimmed. DBNull.ToString yields an empty string, so a null
                ' name, code or description becomes "".
                names(index - 1) = table.Rows(index - 1).Item(ResourceStrings.GetString(-389335870)).ToString.Trim
                codes(index - 1) = table.Rows(index - 1).Item(ResourceStrings.GetString(-389335822)).ToString.Trim
                descriptions(index - 1) = table.Rows(index - 1).Item(ResourceStrings.GetString(-389335837)).ToString.Trim
                ' A null level is stored as 0.
                levels(index - 1) = IIf(IsDBNull(table.Rows(index - 1).Item(ResourceStrings.GetString(-389335917))), 0, table.Rows(index - 1).Item(ResourceStrings.GetString(-389335917)))
                selected(index - 1) = (names(index - 1) = table.Rows(index - 1).Item(ResourceStrings.GetString(-389335870)).ToString.Trim)
                ' The same value is stored as the row's kind and picks which counter to raise.
                ' Kinds 0, 1, 1 and 5 give counts of 1, 2 and 0; the 5 is counted in none.
                status = IIf(IsDBNull(table.Rows(index - 1).Item(ResourceStrings.GetString(-389335922))), 0, table.Rows(index - 1).Item(ResourceStrings.GetString(-389335922)))
                kinds(index - 1) = status
                ' A null date becomes Nothing, which for DateTime is DateTime.MinValue.
                dates(index - 1) = IIf(IsDBNull(table.Rows(index - 1).Item(ResourceStrings.GetString(-389335875))), Nothing, table.Rows(index - 1).Item(ResourceStrings.GetString(-389335875)))
                If status = 0 Then
                    level0Count += 1
                End If
                If status = 1 Then
                    level1Count += 1
                End If
                If status = 2 Then
                    level2Count += 1
                End If
                index += 1
            Loop
        Catch ex As Exception
            ' On any error, rows read before the failure stay in the arrays, but itemCount is set
            ' to -1, so callers should not rely on the arrays' length.
            MessageBox.Show(ResourceStrings.GetString(-389335890) & ex.Message)
            itemCount = -1
        End Try
    End Sub

    ''' <summary>
    ''' Maps kinds 0, 1 and 2 to their own labels and any other value to one shared fallback label.
    ''' index must lie within the kinds array; this is not checked, and an out-of-range index throws
    ''' to the caller.
    ''' </summary>
    Public Function GetKindLabel(ByVal index As Integer) As String
        Dim label As String
        If kinds(index) = 0 Then
            label = ResourceStrings.GetString(-389335181)
        ElseIf kinds(index) = 1 Then
            label = ResourceStrings.GetString(-389335197)
        ElseIf kinds(index) = 2 Then
            label = ResourceStrings.GetString(-389335280)
        Else
            label = ResourceStrings.GetString(-389335286)
        End If
        Return label
    End Function

    ''' <summary>
    ''' A decision of 0 selects status 1; any other decision selects status 2. statusText is given
    ''' the same label GetKindLabel returns for that status, and statusDate is cleared first so it
    ''' stays Nothing unless a row comes back.
    ''' </summary>
    Public Function LookupRecord(ByVal menuId As Integer, ByVal decision As Integer, ByVal level As Integer, ByRef statusText As String, ByRef statusDate As DateTime, ByVal mode As Integer) As Integer
        Dim newStatus, result As Integer
        Dim table As DataTable
        Dim menuName As String = String.Empty
        Dim query As String
        statusDate = Nothing
        Try
            If decision = 0 Then
                newStatus = 1
                statusText = ResourceStrings.GetString(-389335197)
            Else
                newStatus = 2
                statusText = ResourceStrings.GetString(-389335280)
            End If
            ' The batch has two parts that share the same nodeId, menuId and level filter. Only
            ' the first part carries newStatus, and the row returned by the batch supplies the
            ' date and name read below.
            query = ResourceStrings.GetString(-389335248) & newStatus & ResourceStrings.GetString(-389335100) & nodeId & ResourceStrings.GetString(-389335146) & menuId & ResourceStrings.GetString(-389335166) & level & ResourceStrings.GetString(-389340730)
            query = query & ResourceStrings.GetString(-389335109) & nodeId & ResourceStrings.GetString(-389335146) & menuId & ResourceStrings.GetString(-389335166) & level & ResourceStrings.GetString(-389340730)
            table = SqlHelper.ExecuteDatatable(query, [GLOBAL].CONFIG.CONN_STRING_SIST)
            If Not table Is Nothing Then
                If table.Rows.Count > 0 Then
                    ' Date and name are taken only from the first returned row. With no rows,
                    ' statusDate stays Nothing and the audit entry is written with an empty menu
                    ' name.
                    statusDate = table.Rows(0).Item(ResourceStrings.GetString(-389335875))
                    menuName = table.Rows(0).Item(ResourceStrings.GetString(-389335870))
                End If
            End If
            ' The audit action is 4 when mode is 1 and 3 otherwise, and decision is recorded as
            ' the status. InsertAudit catches its own errors, so an audit failure does not reach
            ' the Catch below.
            InsertAudit(IIf(mode = 1, 4, 3), ResourceStrings.GetString(-389335452) & menuName, menuId, menuName, level, decision)
            Return result
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389335523) & ex.Message)
            Return -1
        End Try
    End Function

    Public Function InsertRecord(ByVal menuId As Integer) As Integer
        Try
            Dim query As String = String.Empty
            ' A statement is built only for a non-negative menuId, combined with the current
            ' nodeId; for a negative menuId the query stays empty.
            If menuId >= 0 Then
                query = query & ResourceStrings.GetString(-389335520) & menuId & ResourceStrings.GetString(-389335310) & nodeId & ResourceStrings.GetString(-389340730)
            End If
            Return SqlHelper.ExecuteNonQuery(query, [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389335320) & ex.Message)
            Return -1
        End Try
    End Function

    Public Sub RemoveNode()
        Try
            ' One batch with two statements keyed by nodeId. The first reuses the status-update
            ' prefix from LookupRecord with the value 0, but is filtered by nodeId alone.
            SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389335248) & 0 & ResourceStrings.GetString(-389335100) & nodeId & ResourceStrings.GetString(-389340730) & ResourceStrings.GetString(-389335366) & nodeId & ResourceStrings.GetString(-389340730), [GLOBAL].CONFIG.CONN_STRING_SIST)
            ' The audit entry (action 5, zero menu id, level and status) is written only if the
            ' batch did not throw. Errors are shown to the user and not returned.
            InsertAudit(5, ResourceStrings.GetString(-389336712) & nodeName, 0, String.Empty, 0, 0)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389336802) & ex.Message)
        End Try
    End Sub

    Public Function SaveAllItems() As Integer
        Dim query As String
        Dim count, index As Integer
        Try
            ' A header carrying the node name and the current user's initials is followed by one
            ' fragment per menu item. Text values go through EscapeSql; numbers are inserted as
            ' they are.
            query = ResourceStrings.GetString(-389336795) & EscapeSql(nodeName) & ResourceStrings.GetString(-389338096) & EscapeSql([GLOBAL].gUsuario.Iniciales) & ResourceStrings.GetString(-389336679)
            count = menuItems.Length
            index = 1
            Do While index <= count
                ' Each fragment carries the item's MenuId, its LongDescription, its 1-based
                ' position and the code at the same index. With two items, the positions are 1 and
                ' 2, paired with codes(0) and codes(1), so codes must be at least as long as
                ' menuItems.
                query = query & ResourceStrings.GetString(-389336646) & menuItems(index - 1).GetOptionInfo().MenuId & ResourceStrings.GetString(-389339402) & EscapeSql(menuItems(index - 1).GetOptionInfo().LongDescription) & ResourceStrings.GetString(-389339273) & index & ResourceStrings.GetString(-389339402) & EscapeSql(codes(index - 1)) & ResourceStrings.GetString(-389337082)
                index += 1
            Loop
            Return SqlHelper.ExecuteNonQuery(query, [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389337076) & ex.Message & ResourceStrings.GetString(-389336866) & ex.StackTrace)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Builds the same per-item fragments as SaveAllItems, but the header and every fragment also
    ''' carry the current nodeId, which scopes the saved rows to this node.
    ''' </summary>
    Public Function SaveChildItems() As Integer
        Dim query As String
        Dim count, index As Integer
        Try
            query = ResourceStrings.GetString(-389336891) & EscapeSql(nodeName) & ResourceStrings.GetString(-389336939) & GetNodeId() & ResourceStrings.GetString(-389336901) & GetNodeId() & ResourceStrings.GetString(-389340730)
            count = menuItems.Length
            index = 1
            Do While index <= count
                query = query & ResourceStrings.GetString(-389336245) & GetNodeId() & ResourceStrings.GetString(-389339266) & menuItems(index - 1).GetOptionInfo().MenuId & ResourceStrings.GetString(-389339402) & EscapeSql(menuItems(index - 1).GetOptionInfo().LongDescription) & ResourceStrings.GetString(-389339273) & index & ResourceStrings.GetString(-389339402) & EscapeSql(codes(index - 1)) & ResourceStrings.GetString(-389337082)
                index += 1
            Loop
            Return SqlHelper.ExecuteNonQuery(query, [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389336276) & ex.Message & ResourceStrings.GetString(-389336866) & ex.StackTrace)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Writes one audit statement combining node id and name, menu id and name, level, action, user
    ''' initials, message and status. This class uses action 3 or 4 from LookupRecord and action 5
    ''' from RemoveNode.
    ''' </summary>
    Public Function InsertAudit(ByVal action As Integer, ByVal message As String, ByVal menuId As Integer, ByVal menuName As String, ByVal level As Integer, ByVal status As Integer) As Integer
        Try
            ' Every text value is passed through EscapeSql before concatenation; the numeric
            ' values are inserted directly.
            Return SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389336066) & nodeId & ResourceStrings.GetString(-389339402) & EscapeSql(nodeName) & ResourceStrings.GetString(-389339273) & menuId & ResourceStrings.GetString(-389339402) & EscapeSql(menuName) & ResourceStrings.GetString(-389339273) & level & ResourceStrings.GetString(-389339266) & action & ResourceStrings.GetString(-389336559) & EscapeSql([GLOBAL].gUsuario.Iniciales) & ResourceStrings.GetString(-389338096) & EscapeSql(message) & ResourceStrings.GetString(-389339273) & status & ResourceStrings.GetString(-389336562), [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389336523) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    Public Function GetChildren() As DataTable
        Try
            ' Returns the rows for the current nodeId, or Nothing after showing the error.
            Return SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389336355) & nodeId & ResourceStrings.GetString(-389336425), [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389336394) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function UpdateNode(ByVal skinName As String, ByVal menuId As Integer, ByVal level As Integer) As Integer
        Try
            ' skinName is escaped, and the target is filtered by nodeId, menuId and level, using
            ' the same level separator as LookupRecord.
            Return SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389345966) & EscapeSql(skinName) & ResourceStrings.GetString(-389345945) & nodeId & ResourceStrings.GetString(-389346020) & menuId & ResourceStrings.GetString(-389335166) & level & ResourceStrings.GetString(-389340730), [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389346040) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Needs no instance: it runs one fixed query and returns Nothing after showing a message on
    ''' failure.
    ''' </summary>
    Public Shared Function LoadRootMenus() As DataTable
        Try
            Return SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389345838), [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389345897))
            Return Nothing
        End Try
    End Function

    Public Shared Function LoadTableByQuery(ByVal source As String, ByVal condition As String) As DataTable
        Try
            ' source and condition are placed into the query text as given, unlike values passed
            ' through EscapeSql. Callers must therefore pass ready-made query fragments.
            Dim table As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389345885) & source & ResourceStrings.GetString(-389346181) & condition & ResourceStrings.GetString(-389346284), [GLOBAL].CONFIG.CONN_STRING_SIST)
            ' If the query returns Nothing, setting TableName throws; the Catch then shows the
            ' message and returns Nothing.
            table.TableName = ResourceStrings.GetString(-389346294)
            Return table
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389346247))
            Return Nothing
        End Try
    End Function

    Public Shared Function MergeQueries(ByVal sources() As String, ByVal condition As String) As DataTable
        Dim result As DataTable = Nothing
        Dim index, count, rowIndex As Integer
        Dim table As DataTable
        Try
            count = sources.Length
            ' Runs one query per source, embedding the 1-based index alongside it. The first
            ' result's schema, copied with Clone, becomes the merged table, and each table's rows
            ' are imported in order. For sources {"A", "B"}, the result holds A's rows followed by
            ' B's.
            For index = 1 To count
                table = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389346058) & index & ResourceStrings.GetString(-389346056) & sources(index - 1) & ResourceStrings.GetString(-389346116) & condition & ResourceStrings.GetString(-389346284), [GLOBAL].CONFIG.CONN_STRING_SIST)
                ' With an empty sources array, the loop never runs and the function returns
                ' Nothing instead of an empty table.
                If index = 1 Then
                    result = table.Clone
                End If
                For rowIndex = 1 To table.Rows.Count
                    result.ImportRow(table.Rows(rowIndex - 1))
                Next rowIndex
            Next index
            Return result
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389345495))
            Return Nothing
        End Try
    End Function

    Public Shared Function LoadMenuTable() As DataTable
        Try
            ' Runs one fixed query and names the returned table before handing it back. A null
            ' result fails on the name assignment and is reported through the Catch.
            Dim DB_XML As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389345311), [GLOBAL].CONFIG.CONN_STRING_SIST)
            DB_XML.TableName = ResourceStrings.GetString(-389345361)
            Return DB_XML
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389345701))
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted literal: O'Neil becomes
    ''' O''Neil. Nothing is returned unchanged, and VB concatenates it as an empty string.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

End Class
