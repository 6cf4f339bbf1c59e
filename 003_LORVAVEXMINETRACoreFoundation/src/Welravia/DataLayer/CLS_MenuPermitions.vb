Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Welravia.DataLayer
''' <summary>
''' Reads and writes menu-item permissions kept per user initials, per position code and per group
''' code, by filling SQL templates from the project resources with String.Format and running them
''' through SqlHelper. The single-item saves each run one statement, while the DataTable overload of
''' SaveMenuPermition builds one DECLARE/BEGIN block covering every row and then appends delete and
''' insert templates picked by tipo. GetAllUserPermitions runs three queries and merges their rows
''' into one table; GetAllUserPermitionsv2 and GetAllUserPermitionsMenu compose a single query from
''' template pieces instead. When initials are given, the user's groups are turned into an IN list,
''' taken from CLS_USUARIO in the first case and from GetGroupUser in the others. Most members use
''' ConnectionString, but GetGroupUser and GetMenuAll read other global connection strings.
''' </summary>
Public Class CLS_MenuPermitions
    Public Property ConnectionString As String
    Public Sub New()
        ' When the global config is Nothing, ConnectionString stays Nothing and every later call
        ' hands Nothing to SqlHelper.
        If (LORVAVEX.EVRERA.GLOBAL.CONFIG) IsNot Nothing Then
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        End If
    End Sub
    Public Sub New(ConnectionString As String)
        Me.ConnectionString = ConnectionString
    End Sub
    Public Function SaveMenuPermition(Initials As String, ItemId As Integer, Permition As Boolean) As Boolean
        Dim query = My.Resources.SaveMenuPermitionByUser
        ' Placeholder {2} gets 1 or 0 from the flag; the method returns True whenever SqlHelper
        ' does not throw, so failures reach the caller only as exceptions.
        SqlHelper.ExecuteNonQuery(String.Format(query, sqlEscape(Initials), ItemId, IIf(Permition, 1, 0)), ConnectionString)
        Return True
    End Function
    Public Function SaveMenuPermition(Initials As String, Data As DataTable, tipo As Integer) As Boolean
        Dim queryD As String = String.Empty
        Dim queryI As String = String.Empty

        ' tipo picks the delete and insert template pair; for any value other than 1, 2 or 3 both
        ' strings stay empty and are still formatted into the block below.
        If tipo = 1 Then
            queryD = My.Resources.DeleteUserPermition
            queryI = My.Resources.InsertUserPermition
        End If
        If tipo = 2 Then
            queryD = My.Resources.DeletePositionPermitions
            queryI = My.Resources.InsertPositionPermition
        End If
        If tipo = 3 Then
            queryD = My.Resources.DeleteGroupPermitions
            ' For tipo 3 the insert slot gets a column-name literal instead of a resource
            ' template.
            queryI = "CLAVEGRUPO"
        End If

        Dim sb As New System.Text.StringBuilder(My.Resources.MenuPermitionsBlockHeader)
        sb.AppendLine()
        sb.AppendLine("DECLARE")
        sb.AppendLine("  P PLS_INTEGER;")
        Dim p As Integer = 0
        ' Each row adds a BEGIN line and one formatted insert; ID_MENU_ITEM must convert to Int32
        ' and PERMITION to Boolean, or Convert throws before anything is sent.
        For Each row As DataRow In Data.Rows
            sb.AppendLine("BEGIN")
            ' Reset per row so a 1 from the previous row does not carry into a row whose PERMITION
            ' is False.
            p = 0
            If Convert.ToBoolean(row.Item("PERMITION")) Then
                p = 1
            End If
            sb.AppendLine(String.Format(My.Resources.InsertUserPermitioBuilder, Convert.ToInt32(row.Item("ID_MENU_ITEM")), sqlEscape(Initials), p))
        Next
        sb.AppendLine()
        ' queryD fills placeholders {0} and {1} and queryI fills {2}; the next template uses the
        ' order queryD, initials, queryD, queryI.
        sb.AppendLine(String.Format(My.Resources.DeletePositionPermitionsBuilder, queryD, queryD, queryI))
        sb.AppendLine()
        sb.AppendLine(String.Format(My.Resources.PositionPermitionInsert, queryD, sqlEscape(Initials), queryD, queryI))
        sb.AppendLine(My.Resources.WhenOthersBlock)
        ' The whole composed block, with all rows, is sent in a single call.
        SqlHelper.ExecuteNonQuery(sb.ToString(), ConnectionString)
        Return True
    End Function
    Public Function ActivateMenuForUser(Initials As String) As Boolean
        Dim dtMenu = (New CLS_NIVMEN00() With {.ConnectionString = ConnectionString}).GetSimpleMenuTable()
        ' A missing or empty menu table returns False without writing; for example, three menu
        ' rows produce three statements joined by newlines, all granting 1, sent in one call.
        If dtMenu IsNot Nothing AndAlso dtMenu.Rows.Count > 0 Then
            Dim sb As New System.Text.StringBuilder()
            For Each row As DataRow In dtMenu.Rows
                sb.AppendLine(String.Format(My.Resources.SaveMenuPermitionByUser, sqlEscape(Initials), row("ID_MENU_ITEM"), 1))
            Next
            SqlHelper.ExecuteNonQuery(sb.ToString(), ConnectionString)
            Return True
        End If
        Return False
    End Function
    Public Function SavePositionMenuPermition(PositionCode As String, ItemId As Integer, Permition As Boolean) As Boolean
        Dim query = My.Resources.SavePositionMenuPermition
        ' Trim runs before formatting, so a Nothing PositionCode throws NullReferenceException
        ' before any SQL is built.
        SqlHelper.ExecuteNonQuery(String.Format(query, sqlEscape(PositionCode.Trim), ItemId, IIf(Permition, 1, 0)), ConnectionString)
        Return True
    End Function
    Public Function SaveGroupMenuPermition(GroupCode As String, ItemId As Integer, Permition As Boolean) As Boolean
        Dim query = My.Resources.SaveGroupPermition
        SqlHelper.ExecuteNonQuery(String.Format(query, sqlEscape(GroupCode.Trim), ItemId, IIf(Permition, 1, 0)), ConnectionString)
        Return True
    End Function
    Public Function GetMenuPermitionsByUser(Initials As String) As DataTable
        Dim query = My.Resources.GetMenuPermitionByUser
        Return SqlHelper.ExecuteDatatable(String.Format(query, sqlEscape(Initials.Trim)), ConnectionString)
    End Function
    Public Function GetMenuPermitionByPositionCode(PositionCode As String) As DataTable
        Dim query = My.Resources.MenuPermitionByPositionCode
        Return SqlHelper.ExecuteDatatable(String.Format(query, sqlEscape(PositionCode.Trim)), ConnectionString)
    End Function
    Public Function GetMenuPermitionByGroupCode(GroupCode As String) As DataTable
        Dim query = My.Resources.GetMenuPermitionByGroupCode
        Return SqlHelper.ExecuteDatatable(String.Format(query, sqlEscape(GroupCode.Trim)), ConnectionString)
    End Function
    Public Function GetAllUserPermitions(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        ' Unlike GetMenuPermitionsByUser, Initials and PositionCode are not trimmed here.
        Dim query = String.Format(My.Resources.GetAllUserPermitions, sqlEscape(Initials))
        Dim dtUserPermitions As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
        query = String.Format(My.Resources.GetAllPositionPermitions, sqlEscape(PositionCode))
        Dim dtPositionPermitions As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)

        ' With blank initials the given GroupCode is queried directly; otherwise GroupCode is
        ' ignored and the user's own groups are used.
        If String.IsNullOrWhiteSpace(Initials) Then
            query = String.Format(My.Resources.GetAllGroupPermitions, sqlEscape(GroupCode))
        Else
            Dim usr = CLS_USUARIO.GetUsuaurioByIniciales_(Initials)
            ' Groups "A" and "B" give "IN ('A','B')"; with no groups the list becomes "IN (NULL)",
            ' which keeps the SQL valid and matches no rows.
            Dim inClause As String = "IN ("
            For Each grp As CLS_GROUP In usr.GroupsInfo
                inClause += String.Format("'{0}',", grp.Clave)
            Next
            inClause = inClause.TrimEnd(","c)
            If inClause = "IN (" Then inClause += "NULL"
            inClause += ")"
            query = String.Format(My.Resources.GetAllGroupsPermitionsByUsr, inClause)
        End If
        Dim dtGroupPermitions As DataTable = SqlHelper.ExecuteDatatable(query, ConnectionString)
        Dim _rowCounter As Integer
        ' The one-based counter is offset by one for the zero-based index; ImportRow adds position
        ' rows and then group rows after the user rows, with no duplicate removal.
        For _rowCounter = 1 To dtPositionPermitions.Rows.Count
            dtUserPermitions.ImportRow(dtPositionPermitions.Rows(_rowCounter - 1))
        Next
        For _rowCounter = 1 To dtGroupPermitions.Rows.Count
            dtUserPermitions.ImportRow(dtGroupPermitions.Rows(_rowCounter - 1))
        Next
        Return dtUserPermitions
    End Function
    Public Function GetAllUserPermitionsv2(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        ' The same user, position and group choices as GetAllUserPermitions, but composed into one
        ' query and run once.
        Dim sb As New Text.StringBuilder(My.Resources.GetAllPermitions)
        sb.AppendLine()
        sb.AppendLine(String.Format(My.Resources.ADDUserCode, sqlEscape(Initials)))
        sb.AppendLine(String.Format(My.Resources.ADDPositionCode, sqlEscape(PositionCode)))
        If String.IsNullOrWhiteSpace(Initials) Then
            sb.AppendLine(String.Format(My.Resources.ADDGroupCode, sqlEscape(GroupCode)))
        Else
            ' Group lookup goes through GetGroupUser, which uses CONN_STRING_PASS rather than this
            ' instance's ConnectionString.
            Dim dtGroups = GetGroupUser(Initials)
            Dim inClause As String = "IN ("
            For Each row As DataRow In dtGroups.Rows
                inClause += String.Format("'{0}',", row("CLAVEGRUPO"))
            Next
            inClause = inClause.TrimEnd(","c)
            If inClause = "IN (" Then inClause += "NULL"
            inClause += ")"
            sb.AppendLine(String.Format(My.Resources.ADDAllGroupsCode, inClause))
        End If
        ' The closing template is appended last, after whichever group clause was chosen.
        sb.AppendLine(My.Resources.ADDLastLine)

        Return SqlHelper.ExecuteDatatable(sb.ToString(), ConnectionString)
    End Function
    Public Function GetAllUserPermitionsMenu(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        ' Differs from GetAllUserPermitionsv2 only in its head template, its group-clause template
        ' and its closing ORDER BY template.
        Dim sb As New Text.StringBuilder(My.Resources.GetAllPermitionsMenu)
        sb.AppendLine()
        sb.AppendLine(String.Format(My.Resources.ADDUserCode, sqlEscape(Initials)))
        sb.AppendLine(String.Format(My.Resources.ADDPositionCode, sqlEscape(PositionCode)))
        If String.IsNullOrWhiteSpace(Initials) Then
            sb.AppendLine(String.Format(My.Resources.ADDGroupCode, sqlEscape(GroupCode)))
        Else
            Dim dtGroups = GetGroupUser(Initials)
            Dim inClause As String = "IN ("
            For Each row As DataRow In dtGroups.Rows
                inClause += String.Format("'{0}',", row("CLAVEGRUPO"))
            Next
            inClause = inClause.TrimEnd(","c)
            If inClause = "IN (" Then inClause += "NULL"
            inClause += ")"
            sb.AppendLine(String.Format(My.Resources.ADDAllGroupsCodeMenu, inClause))
        End If
        sb.AppendLine(My.Resources.ADDOrderBY)
        Return SqlHelper.ExecuteDatatable(sb.ToString(), ConnectionString)
    End Function
    Public Function GetGroupUser(INICPW As String) As DataTable
        Dim sb As New Text.StringBuilder
        ' The returned rows are read by column CLAVEGRUPO in the callers above.
        sb.AppendLine(String.Format(My.Resources.GetUserGroupString, sqlEscape(INICPW)))
        Return SqlHelper.ExecuteDatatable(sb.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
    End Function
    Public Function GetMenuAll() As DataTable
        Dim sb As New Text.StringBuilder(My.Resources.GetAllMenu)
        sb.AppendLine()
        ' Runs against CONN_STRING_SIST and ignores the initials, position and group codes.
        Return SqlHelper.ExecuteDatatable(sb.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
    End Function
End Class
End Namespace
