' Holds one menu record's fields and reads and writes menu rows in the database named by
' CONFIG.WelraviaConnectionString. Instance methods build SQL text from resource-string fragments
' plus the current field values, so the setters must be called before InsertMenu or UpdateMenu.
' Shared methods query menus by parent, key, name or root level and return a DataTable, a DataRow
' or a scalar. Every data call catches its own exception, shows the message in a MessageBox and
' returns the default or empty value instead of rethrowing.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Public Class MenuBase
    Protected Id As Integer
    Private vLabel As String
    Protected Description As String
    Protected Url As String
    Private bVisible As Boolean
    Private bEnabled As Boolean
    Private vSortOrder As Integer
    Private vParentId As Integer
    Protected MenuKey As Integer
    ''' <summary>
    ''' Created with each instance and used only by Delete, so deletion goes through CLS_MENU rather
    ''' than through SqlHelper like the other methods.
    ''' </summary>
    Dim objMenu As New CLS_MENU

    Public Sub New()

    End Sub

    Public Sub New(ByVal menuId As Integer)

    End Sub
    Public Function GetId() As Integer
        Return Id
    End Function

    Public Sub SetId(ByVal Value As Integer)
        Id = Value
    End Sub

    Public Function GetMenuKey() As Integer
        Return MenuKey
    End Function
    Public Sub SetMenuKey(ByVal Value As Integer)
        MenuKey = Value
    End Sub
    Public Function GetLabel() As String
        Return vLabel
    End Function
    Public Sub SetLabel(ByVal Value As String)
        vLabel = Value
    End Sub
    Public Function GetDescription() As String
        Return Description
    End Function
    Public Sub SetDescription(ByVal Value As String)
        Description = Value
    End Sub
    Public Function GetUrl() As String
        Return Url
    End Function
    Public Sub SetUrl(ByVal Value As String)
        Url = Value
    End Sub
    Public Function GetVisible() As Boolean
        Return bVisible
    End Function
    Public Sub SetVisible(ByVal Value As Boolean)
        bVisible = Value
    End Sub
    Public Function GetEnabled() As Boolean
        Return bEnabled
    End Function
    Public Sub SetEnabled(ByVal Value As Boolean)
        bEnabled = Value
    End Sub
    Public Function GetSortOrder() As Integer
        Return vSortOrder
    End Function
    Public Sub SetSortOrder(ByVal Value As Integer)
        vSortOrder = Value
    End Sub
    Public Function GetParentId() As Integer
        Return vParentId
    End Function
    Public Sub SetParentId(ByVal Value As Integer)
        vParentId = Value
    End Sub
    ''' <summary>
    ''' Builds the statement in a fixed order: MenuKey, label, description, url, visible, enabled,
    ''' sort order, then parent id. Single quotes in text values are doubled so they stay inside
    ''' their SQL literals. Each boolean picks one of two resource fragments. The result of
    ''' ExecuteScalar becomes the return value; if an exception occurs, a message is shown and the
    ''' function returns 0.
    ''' </summary>
    Public Function InsertMenu() As Integer
        Try
            InsertMenu = SqlHelper.ExecuteScalar(ResourceStrings.GetString(-389339546) & MenuKey.ToString _
                        & ResourceStrings.GetString(-389339402) & Replace(vLabel, "'", "''") _
                        & ResourceStrings.GetString(-389338096) & Replace(Description, "'", "''") _
                        & ResourceStrings.GetString(-389338096) & Replace(Url, "'", "''") _
                        & ResourceStrings.GetString(-389339273) _
                        & IIf(bVisible, ResourceStrings.GetString(-389337773), ResourceStrings.GetString(-389337753)) _
                        & ResourceStrings.GetString(-389339266) _
                        & IIf(bEnabled, ResourceStrings.GetString(-389337773), ResourceStrings.GetString(-389337753)) _
                        & ResourceStrings.GetString(-389339266) _
                        & vSortOrder.ToString _
                        & ResourceStrings.GetString(-389339266) _
                        & vParentId.ToString _
                        & ResourceStrings.GetString(-389339290) _
                        & ResourceStrings.GetString(-389339395) _
                        , CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389339513) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same field values and the same quote doubling as InsertMenu, but adds a separate
    ''' fragment before each column value. Id is appended near the end of the statement, so SetId
    ''' must match the stored row before this is called. The value returned by ExecuteNonQuery is
    ''' passed back, or 0 after a caught exception.
    ''' </summary>
    Public Function UpdateMenu() As Integer
        Try
            UpdateMenu = SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389339512) & MenuKey.ToString _
                        & ResourceStrings.GetString(-389340847) & Replace(vLabel, "'", "''") _
                        & ResourceStrings.GetString(-389340849) & Replace(Description, "'", "''") _
                        & ResourceStrings.GetString(-389340804) & Replace(Url, "'", "''") _
                        & ResourceStrings.GetString(-389340823) _
                        & IIf(bVisible, ResourceStrings.GetString(-389337773), ResourceStrings.GetString(-389337753)) _
                        & ResourceStrings.GetString(-389339266) _
                        & ResourceStrings.GetString(-389340921) _
                        & IIf(bEnabled, ResourceStrings.GetString(-389337773), ResourceStrings.GetString(-389337753)) _
                        & ResourceStrings.GetString(-389339266) _
                        & ResourceStrings.GetString(-389340873) _
                        & vSortOrder.ToString _
                        & ResourceStrings.GetString(-389339266) _
                        & ResourceStrings.GetString(-389340889) _
                        & vParentId.ToString _
                        & ResourceStrings.GetString(-389340713) _
                        & Id _
                        & ResourceStrings.GetString(-389340730), CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389340722) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Relies on the Id field, which stays 0 unless SetId was called.
    ''' </summary>
    Public Sub DeleteCurrent()
        Delete(Id)
    End Sub

    ''' <summary>
    ''' The menu id is passed on unchanged, and a failure is shown to the user rather than reported
    ''' to the caller.
    ''' </summary>
    Public Sub Delete(ByVal menuId As Integer)

        Try
            objMenu.Delete(menuId)

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389339513) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty table, when the query throws, so callers must check for
    ''' Nothing.
    ''' </summary>
    Public Shared Function LoadMenusByParent(ByVal parentId As Integer) As DataTable
        Dim tabla As DataTable = Nothing

        Try
            Dim dTabla As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389340673) & parentId.ToString & ResourceStrings.GetString(-389340785), CONFIG.WelraviaConnectionString)
            tabla = dTabla
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389340763) & ex.Message)
        End Try
        Return tabla
    End Function

    ''' <summary>
    ''' Only the first matching row is returned, and quotes in the key are doubled before it is
    ''' placed in the query. The result is Nothing when the query fails, returns no table or returns
    ''' zero rows.
    ''' </summary>
    Public Shared Function FindMenuRow(ByVal key As String) As DataRow

        Dim _tabla As DataTable
        Dim _fila As DataRow = Nothing

        Try
            _tabla = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389341100) & Replace(key.ToString, "'", "''") & ResourceStrings.GetString(-389341084), CONFIG.WelraviaConnectionString)

            If Not _tabla Is Nothing Then
                If _tabla.Rows.Count > 0 Then
                    Dim _f As DataRow = _tabla.Rows(0)
                    _fila = _f
                Else
                    _fila = Nothing
                End If
            Else
                _fila = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341077) & ex.Message)
        End Try

        Return _fila

    End Function

    ''' <summary>
    ''' Runs one fixed query with no parameters, and returns Nothing if it throws.
    ''' </summary>
    Public Shared Function LoadAllMenus() As DataTable
        Dim tabla As DataTable = Nothing

        Try
            Dim dTabla As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389341181), CONFIG.WelraviaConnectionString)
            tabla = dTabla
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341149) & ex.Message)
        End Try
        Return tabla
    End Function
    ''' <summary>
    ''' Reads a single column, named by a resource string, from the first row and trims surrounding
    ''' spaces. The result is String.Empty when no row is found or the query fails.
    ''' </summary>
    Public Shared Function GetMenuName(ByVal menuId As Integer) As String
        Dim Tabla As DataTable
        Dim Des As String = String.Empty
        Try
            Tabla = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389340965) & CStr(menuId) & ResourceStrings.GetString(-389340730), CONFIG.WelraviaConnectionString)
            If Not Tabla Is Nothing Then
                If Tabla.Rows.Count > 0 Then
                    Dim dTabla As String = Tabla.Rows(0).Item(ResourceStrings.GetString(-389340949)).ToString.Trim
                    Des = dTabla
                Else
                    Des = String.Empty
                End If
            Else
                Des = String.Empty
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341149) & ex.Message)
        End Try

        Return Des
    End Function


    ''' <summary>
    ''' When Enabled is True, an extra fragment is inserted between the base query and the parent
    ''' clause. For example, with padre = 5 and Enabled = True the text is the base, then the extra
    ''' fragment, then the parent clause with 5, then the closing fragment. With Enabled = False the
    ''' extra fragment is left out.
    ''' </summary>
    Public Shared Function LoadMenuChildren(ByVal padre As Integer, ByVal Enabled As Boolean) As DataTable
        Dim Sql As String
        Dim Tbl As DataTable = Nothing
        Try
            Sql = ResourceStrings.GetString(-389341026)
            If Enabled Then
                Sql += ResourceStrings.GetString(-389340223)
            End If
            Sql += ResourceStrings.GetString(-389340188) & padre.ToString & ResourceStrings.GetString(-389340667)
            Tbl = SqlHelper.ExecuteDatatable(Sql, CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341149) & ex.Message)
        End Try
        Return Tbl
    End Function
    ''' <summary>
    ''' The key is the last thing appended, with no closing fragment. The column value is converted
    ''' with CInt. A query with no rows yields 0, and a caught exception also ends the function with
    ''' its default value of 0.
    ''' </summary>
    Public Shared Function GetParentIdByKey(ByVal key As Integer) As Integer
        Dim Tabla As DataTable
        Try
            Tabla = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389340659) & key.ToString, CONFIG.WelraviaConnectionString)
            If Tabla.Rows.Count > 0 Then
                Dim dTabla As Integer = CInt(Tabla.Rows(0).Item(ResourceStrings.GetString(-389340452)))
                Return dTabla
            Else
                Dim dTabla As Integer = 0
                Return dTabla
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389340468) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Runs one fixed query for top-level menus, and returns Nothing on failure.
    ''' </summary>
    Public Shared Function LoadRootMenus() As DataTable
        Dim tabla As DataTable = Nothing

        Try
            Dim dTabla As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389340422), CONFIG.WelraviaConnectionString)
            tabla = dTabla
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389340536) & ex.Message)
        End Try
        Return tabla
    End Function

    ''' <summary>
    ''' Works like FindMenuRow but matches on the name, doubling its quotes. The result is Nothing
    ''' on no match or on error.
    ''' </summary>
    Public Shared Function FindMenuRowByName(ByVal name As String) As DataRow

        Dim _tabla As DataTable
        Dim _fila As DataRow = Nothing

        Try
            _tabla = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389340497) & Replace(name, "'", "''") & ResourceStrings.GetString(-389340730), CONFIG.WelraviaConnectionString)

            If Not _tabla Is Nothing Then
                If _tabla.Rows.Count > 0 Then
                    Dim _f As DataRow = _tabla.Rows(0)
                    _fila = _f
                Else
                    _fila = Nothing
                End If
            Else
                _fila = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389333642) & ex.Message)
        End Try

        Return _fila

    End Function

End Class
