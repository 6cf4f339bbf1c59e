' Loads, checks and saves the permission items granted to user groups, stored as
' USER_GROUPS_X_ITEM rows keyed by group code, item type and item code. A CLS_ITEM_PERMITS
' instance holds a list of CLS_ITEM_INFO entries. The shared loaders fill that list either for one
' group or for one user within one menu option. HasPermission answers lookups against the list in
' memory, without a database call. SavePermissions writes the list back for a group by deleting
' all of that group's rows and then inserting the permitted ones in the same command text.
' Overloads without a connection string use [GLOBAL].CONFIG.PassConnectionString, and overloads
' without a login use gUsuario.Login.
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
Public Class CLS_ITEM_PERMITS
    ''' <summary>
    ''' May be Nothing; both HasPermission overloads then report no permission rather than failing.
    ''' </summary>
    Public Property Items As List(Of CLS_ITEM_INFO)

    Public Class CLS_ITEM_INFO
        Public Property Type As String
        Public Property Code As String
        Public Property Description As String
        ''' <summary>
        ''' SavePermissions inserts only items where this is True; HasPermission never reads it.
        ''' </summary>
        Public Property Permit As Boolean
        Public Property PageName As String
    End Class

    ''' <summary>
    ''' Declared without an As clause, so the Boolean result is returned typed as Object.
    ''' </summary>
    Public Function HasPermission(ItemCode As String)
        If Me.Items Is Nothing Then Return False
        If Me.Items.Count <= 0 Then Return False
        If String.IsNullOrWhiteSpace(ItemCode) Then Return False
        ' Matches on code alone, with both sides trimmed and compared ignoring case, so an item
        ' code " mnu01 " matches "MNU01". Items with a blank code are skipped, and any listed item
        ' counts whatever its Permit value.
        Dim Item = Me.Items.Find(Function(x) If(String.IsNullOrWhiteSpace(x.Code) = False AndAlso x.Code.Trim.Equals(ItemCode.Trim, StringComparison.OrdinalIgnoreCase) = True, True, False))
        Return If(Item Is Nothing, False, True)
    End Function

    Public Function HasPermission(ItemType As String, ItemCode As String)
        If Me.Items Is Nothing Then Return False
        If Me.Items.Count <= 0 Then Return False
        If String.IsNullOrWhiteSpace(ItemType) Then Return False
        If String.IsNullOrWhiteSpace(ItemCode) Then Return False

        ' Both type and code must match under the same trimmed, case-insensitive comparison, so
        ' items missing either value can never match.
        Dim Item = Me.Items.Find(Function(x) If(String.IsNullOrWhiteSpace(x.Type) = False AndAlso String.IsNullOrWhiteSpace(x.Code) = False AndAlso x.Type.Trim.Equals(ItemType.Trim, StringComparison.OrdinalIgnoreCase) = True AndAlso x.Code.Trim.Equals(ItemCode.Trim, StringComparison.OrdinalIgnoreCase) = True, True, False))
        Return If(Item Is Nothing, False, True)
    End Function
    Public Function SavePermissions(GroupCode As String) As Integer
        Return SavePermissions(GroupCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    Public Function SavePermissions(GroupCode As String, PassConnectionString As String) As Integer
        Dim Qry As StringBuilder, QryElim As StringBuilder
        Dim Result As Integer
        Try
            ' A blank group code runs no SQL at all, and the method returns 0.
            If String.IsNullOrWhiteSpace(GroupCode) = False Then
                ' The delete always runs first, so an empty or Nothing Items list clears every
                ' permission of the group. Apostrophes are doubled so they stay inside the quoted
                ' literal.
                QryElim = New StringBuilder : QryElim.AppendLine(String.Format("DELETE FROM USER_GROUPS_X_ITEM WHERE GRUP_CODE = '{0}'", GroupCode.Trim.Replace("'", "''")))
                If Me.Items IsNot Nothing Then
                    If Me.Items.Count > 0 Then
                        Qry = New StringBuilder
                        For Each itm In Me.Items
                            If itm.Permit = True AndAlso String.IsNullOrWhiteSpace(itm.Type) = False AndAlso String.IsNullOrWhiteSpace(itm.Code) = False Then
                                ' A non-empty buffer means a row is already written, so a comma
                                ' goes before each row except the first.
                                If String.IsNullOrWhiteSpace(Qry.ToString) = False Then Qry.AppendLine(",")
                                Qry.AppendFormat("('{0}', '{1}', '{2}')", GroupCode.Trim.Replace("'", "''"), itm.Type.Trim.Replace("'", "''"), itm.Code.Trim.Replace("'", "''"))
                            End If
                        Next
                        ' With no permitted, fully filled item, only the DELETE is sent and the
                        ' group ends with no rows.
                        If String.IsNullOrWhiteSpace(Qry.ToString) = False Then
                            QryElim.AppendLine("INSERT INTO USER_GROUPS_X_ITEM (GRUP_CODE, ITEM_TYPE, ITEM_CODE) VALUES ")
                            QryElim.AppendLine(Qry.ToString)
                        End If
                    End If
                End If
                ' Delete and insert go to the server as one command text, and Result is whatever
                ' SqlHelper.ExecuteNonQuery returns for that batch.
                Result = SqlHelper.ExecuteNonQuery(QryElim.ToString, PassConnectionString)
            End If
            Return Result
        Catch ex As Exception
            ' The new exception carries only the original message, not the original exception as
            ' inner exception.
            Throw New Exception(String.Format("Ocurrió un error al intentar guardar los permisos del grupo seleccionado. {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetMenuOptionGroupPermissions(GroupCode As String) As List(Of CLS_ITEM_INFO)
        Return GetMenuOptionGroupPermissions(GroupCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function
    Public Shared Function GetMenuOptionGroupPermissions(GroupCode As String, PassConnectionString As String) As List(Of CLS_ITEM_INFO)
        Try
            Dim Qry As StringBuilder, dt As DataTable
            Dim lst As New List(Of CLS_ITEM_INFO)
            Qry = New StringBuilder
            ' A Nothing group code becomes an empty string before quoting, so the query still
            ' runs.
            Qry.AppendLine(String.Format("SELECT * FROM USER_GROUPS_X_ITEM WHERE GRUP_CODE = '{0}'", If(GroupCode, "").Replace("'", "''")))
            dt = SqlHelper.ExecuteDatatable(Qry.ToString, PassConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each row As DataRow In dt.Rows
                        Dim itm = New CLS_ITEM_INFO
                        With itm
                            ' Every stored row is a granted item, so Permit is set True; a list
                            ' loaded here and passed straight to SavePermissions writes back the
                            ' same type and code pairs.
                            .Permit = True
                            ' A NULL column leaves the property Nothing, and SavePermissions then
                            ' skips that item.
                            If IsDBNull(row("ITEM_TYPE")) = False Then .Type = row("ITEM_TYPE").ToString
                            If IsDBNull(row("ITEM_CODE")) = False Then .Code = row("ITEM_CODE").ToString
                        End With
                        lst.Add(itm)
                    Next
                End If
            End If
            Return lst
        Catch ex As Exception
            Throw New Exception(String.Format("Ocurrió un error al intentar obtener los permisos para el grupo de usuarios. {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetMenuOptionPermissions(ItemType As String, OptionKey As String) As CLS_ITEM_PERMITS
        ' Takes the login of the current session user from gUsuario.
        Return GetMenuOptionPermissions(gUsuario.Login, ItemType, OptionKey)
    End Function

    Public Shared Function GetMenuOptionPermissions(UserLogin As String, ItemType As String, OptionKey As String) As CLS_ITEM_PERMITS
        Return GetMenuOptionPermissions(UserLogin, ItemType, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    Public Shared Function GetMenuOptionPermissions(UserLogin As String, ItemType As String, OptionKey As String, PassConnectionString As String) As CLS_ITEM_PERMITS
        Try
            Dim Result As New CLS_ITEM_PERMITS
            Result.Items = New List(Of CLS_ITEM_INFO)
            Dim dt As DataTable = GetMenuOptionPermissionsTable(UserLogin, ItemType, OptionKey, PassConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each rowAut As DataRow In dt.Rows
                        Dim item As New CLS_ITEM_INFO
                        With item
                            ' These columns get no DBNull check here; a NULL becomes an empty
                            ' string through ToString. Permit keeps its default of False, which
                            ' HasPermission ignores.
                            .Type = rowAut("ITEM_TYPE").ToString
                            .Code = rowAut("ITEM_CODE").ToString
                        End With
                        Result.Items.Add(item)
                    Next
                End If
            End If
            Return Result
        Catch ex As Exception
            Throw New Exception(String.Format("Ocurrió un error al intentar obtener los permisos para el usuario seleccionado en el menú seleccionado. {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetMenuOptionPermissionsTable(ItemType As String, OptionKey As String) As DataTable
        Return GetMenuOptionPermissionsTable(gUsuario.Login, ItemType, OptionKey)
    End Function
    Public Shared Function GetMenuOptionPermissionsTable(UserLogin As String, ItemType As String, OptionKey As String) As DataTable
        Return GetMenuOptionPermissionsTable(UserLogin, ItemType, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function
    Public Shared Function GetMenuOptionPermissionsTable(UserLogin As String, ItemType As String, OptionKey As String, PassConnectionString As String) As DataTable
        Try
            Dim qry As New StringBuilder
            ' Values are passed as T-SQL variables built from escaped literals; SQL Server
            ' silently cuts anything longer than 50 characters when it assigns a VARCHAR(50)
            ' variable.
            qry.AppendLine(String.Format("DECLARE @USUARIO VARCHAR(50) = '{0}' ", If(UserLogin, "").Replace("'", "''")))
            qry.AppendLine(String.Format("DECLARE @OPCN_CODE VARCHAR(50) = '{0}' ", If(OptionKey, "").Replace("'", "''")))
            qry.AppendLine(String.Format("DECLARE @ITEM_TYPE VARCHAR(50) = '{0}' ", If(ItemType, "").Replace("'", "''")))
            ' The joins go from the option's TRANSACCIONES_LOG rows to items whose code equals a
            ' transaction code, then to the user's groups. DISTINCT collapses repeats caused by
            ' several log rows with the same TRNS_CODE. The same item can still appear once per
            ' group that grants it.
            qry.AppendLine("SELECT DISTINCT t2.*")
            qry.AppendLine("FROM TRANSACCIONES_LOG t")
            qry.AppendLine("INNER JOIN USER_GROUPS_X_ITEM t2 ON t.TRNS_CODE = t2.ITEM_CODE")
            qry.AppendLine("INNER JOIN USUARIOS_GRUPOS ug ON ug.GRUP_CODE = t2.GRUP_CODE")
            qry.AppendLine("INNER JOIN USER_GROUPS g ON g.GRUP_CODE = ug.GRUP_CODE")
            qry.AppendLine("WHERE t.TRNS_OPCN_CODE = @OPCN_CODE")
            qry.AppendLine("AND ug.USUA_LOGIN = @USUARIO")
            qry.AppendLine("AND t2.ITEM_TYPE = @ITEM_TYPE")
            ' Sorts by the first two columns of USER_GROUPS_X_ITEM in its declared column order.
            qry.AppendLine("ORDER BY 1, 2")
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(qry.ToString, PassConnectionString)
            Return dt
        Catch ex As Exception
            Throw New Exception(String.Format("Ocurrió un error al intentar obtener los permisos para el usuario seleccionado en el menú seleccionado. {0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
