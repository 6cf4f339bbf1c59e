' Maps rows of the task_list_log table to and from objects of this class through SqlHelper and the
' Welravia connection string. The two-argument constructor fills an instance from the first
' matching row, and Insert writes the current property values as a new row. findBy works as query
' by example: it compares a probe instance with a freshly built default instance and turns each
' property that differs into a WHERE condition. Because of that, the property defaults set in this
' class decide which filters findBy applies.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Welravia.DataLayer
Public Class CLS_TASKLIST_LOG

#Region "Constructors"
    ''' <summary>
    ''' Leaves every property at its declared default. findBy builds one of these as the baseline
    ''' that each probe value is compared against.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Loads the row matching both keys. If nothing matches, or the query fails, the instance keeps
    ''' its defaults, so callers cannot tell a missing row from a default one.
    ''' </summary>
    Public Sub New(ByVal TaskList_Id As Integer, ByVal Event_Date As Date)
        loadData(TaskList_Id, Event_Date)
    End Sub
#End Region

#Region "Properties"
    Public Property TaskList_id() As Integer

    Public Property TaskList_Name() As String = String.Empty

    Public Property Item_Id() As Integer

    Public Property Item_Desc() As String = String.Empty

    Public Property Item_Order() As Integer

    Public Property Event_Type() As Integer

    ''' <summary>
    ''' Defaults to the current date. findBy therefore filters on event_Date only when the probe's
    ''' date is not today's date.
    ''' </summary>
    Public Property Event_Date() As Date = Today

    Public Property Event_Desc() As String = String.Empty

    Public Property Event_Result() As Integer

    ''' <summary>
    ''' Defaults to the current global user's initials. findBy filters on user only when the probe's
    ''' value differs from those initials, ignoring case and surrounding spaces.
    ''' </summary>
    Public Property Event_User() As String = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
#End Region

#Region "Public Instance Functions"
    ''' <summary>
    ''' Returns whatever ExecuteScalar yields for the insert statement, converted to Integer, or -1
    ''' if any exception is caught. Text fields go through sqlEscape, and the numeric fields are
    ''' written unquoted.
    ''' </summary>
    Public Function Insert() As Integer
        Try
            Insert = SqlHelper.ExecuteScalar("insert into task_list_log (taskList_id, taskList_Name, item_Id, item_desc, item_Order, " & _
                                    "event_Type, event_Date, event_Desc, event_Result, event_User) values (" &
                                    TaskList_Id.ToString & ", '" &
                                    LORVAVEX.EVRERA.Funciones.sqlEscape(TaskList_Name) & "', " &
                                    Item_Id.ToString & ", '" &
                                    LORVAVEX.EVRERA.Funciones.sqlEscape(Item_Desc) & "', " &
                                    Item_Order.ToString & ", " &
                                    Event_Type.ToString & ", " & _
                                    "'" & Event_Date &
                                    "', '" & _
                                    LORVAVEX.EVRERA.Funciones.sqlEscape(Event_Desc) & "', " &
                                    Event_Result.ToString & ", '" &
                                    LORVAVEX.EVRERA.Funciones.sqlEscape(Event_User) &
                                    "' )",
                                    LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            Console.WriteLine("CLS_TASKLIST_LOG:Insert:" & ex.TargetSite.Name & ":" & ex.Message)
            Insert = -1
        End Try
    End Function
#End Region

#Region "Public Static Methods"
    ''' <summary>
    ''' Returns Nothing when the probe is Nothing, when no rows match, or when an exception is
    ''' caught. Callers must check for Nothing before using the array, because no empty array is
    ''' returned.
    ''' </summary>
    Public Shared Function findBy(ByVal TaskListLog As CLS_TASKLIST_LOG) As CLS_TASKLIST_LOG()
        Dim dt As DataTable
        Dim row As DataRow
        Dim TaskList_log As CLS_TASKLIST_LOG
        Dim CLS_TASKLIST_LOG_Array() As CLS_TASKLIST_LOG = Nothing
        ' Holds the defaults: 0 for integers, empty strings, today's date and the current user's
        ' initials. Because of that, an integer filter of 0 or a string filter of empty can never
        ' be requested.
        Dim CLS_TASKLIST_LOG_Old As New CLS_TASKLIST_LOG
        ' Each condition is prefixed with " and " once Cadena is non-empty. The first condition
        ' found gets no prefix, which keeps the clause well formed whichever fields are set.
        Dim Cadena As String = String.Empty

        Try
            If Not TaskListLog Is Nothing Then

                If TaskListLog.Event_Date <> CLS_TASKLIST_LOG_Old.Event_Date Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " event_Date = '" & TaskListLog.Event_Date & "'"
                    Else
                        Cadena = Cadena & " and event_Date = '" & TaskListLog.Event_Date & "'"
                    End If
                End If

                ' Matches descriptions that end with the given text, because the wildcard is only
                ' at the front. For example, "done" becomes event_Desc like '%done', which matches
                ' "task done" but not "done today".
                If TaskListLog.Event_Desc.Trim.ToUpper <> CLS_TASKLIST_LOG_Old.Event_Desc.Trim.ToUpper Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " event_Desc like '%" & TaskListLog.Event_Desc.Replace("'", "''") & "'"
                    Else
                        Cadena = Cadena & " and event_Desc like '%" & TaskListLog.Event_Desc.Replace("'", "''") & "'"
                    End If
                End If

                If Not TaskListLog.Event_Result = CLS_TASKLIST_LOG_Old.Event_Result Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " event_Result = " & TaskListLog.Event_Result
                    Else
                        Cadena = Cadena & " and event_Result = " & TaskListLog.Event_Result
                    End If
                End If

                If Not TaskListLog.Event_Type = CLS_TASKLIST_LOG_Old.Event_Type Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " event_Type = " & TaskListLog.Event_Type
                    Else
                        Cadena = Cadena & " and event_Type = " & TaskListLog.Event_Type
                    End If
                End If

                If TaskListLog.Event_User.Trim.ToUpper <> CLS_TASKLIST_LOG_Old.Event_User.Trim.ToUpper Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " event_User = '" & TaskListLog.Event_User.Replace("'", "''") & "'"
                    Else
                        Cadena = Cadena & " and event_User = '" & TaskListLog.Event_User.Replace("'", "''") & "'"
                    End If
                End If

                ' String filters use exact equality, apart from Event_Desc, and double single
                ' quotes inline.
                If TaskListLog.Item_Desc.Trim.ToUpper <> CLS_TASKLIST_LOG_Old.Item_Desc.Trim.ToUpper Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " Item_Desc = '" & TaskListLog.Item_Desc.Replace("'", "''") & "'"
                    Else
                        Cadena = Cadena & " and Item_Desc = '" & TaskListLog.Item_Desc.Replace("'", "''") & "'"
                    End If
                End If

                If Not TaskListLog.Item_Id = CLS_TASKLIST_LOG_Old.Item_Id Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " Item_Id = " & TaskListLog.Item_Id
                    Else
                        Cadena = Cadena & " and Item_Id = " & TaskListLog.Item_Id
                    End If
                End If

                If Not TaskListLog.Item_Order = CLS_TASKLIST_LOG_Old.Item_Order Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " Item_order = " & TaskListLog.Item_Order
                    Else
                        Cadena = Cadena & " and Item_order = " & TaskListLog.Item_Order
                    End If
                End If
                ' Conditions are appended in a fixed order. For example, a probe with Event_Result
                ' 1 and TaskList_id 5, and everything else default, produces " WHERE event_Result
                ' = 1 and TaskList_id = 5".
                If Not TaskListLog.TaskList_id = CLS_TASKLIST_LOG_Old.TaskList_id Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " TaskList_id = " & TaskListLog.TaskList_id
                    Else
                        Cadena = Cadena & " and TaskList_id = " & TaskListLog.TaskList_id
                    End If
                End If
                If TaskListLog.TaskList_Name.Trim.ToUpper <> CLS_TASKLIST_LOG_Old.TaskList_Name.Trim.ToUpper Then
                    If Cadena.Trim = String.Empty Then
                        Cadena = Cadena & " TaskList_Name = '" & TaskListLog.TaskList_Name.Replace("'", "''") & "'"
                    Else
                        Cadena = Cadena & " and TaskList_Name = '" & TaskListLog.TaskList_Name.Replace("'", "''") & "'"
                    End If
                End If
                ' With no differing properties, no WHERE is added and every row in the table is
                ' returned.
                If Not Cadena.Trim = String.Empty Then
                    Cadena = " WHERE" & Cadena
                End If
                dt = SqlHelper.ExecuteDatatable("Select * from task_list_log" & Cadena & " order by TaskList_id", LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Starts with a zero-length array so that the first ReDim Preserve below
                        ' grows it to one element.
                        ReDim CLS_TASKLIST_LOG_Array(-1)
                        For Each row In dt.Rows
                            ' Grows the array by one element for each row, keeping the entries
                            ' already filled.
                            ReDim Preserve CLS_TASKLIST_LOG_Array(CLS_TASKLIST_LOG_Array.Length)
                            CLS_TASKLIST_LOG_Array(CLS_TASKLIST_LOG_Array.Length - 1) = New CLS_TASKLIST_LOG
                            ' Aliases the new last slot so the assignments below fill the object
                            ' stored in the array.
                            TaskList_log = CLS_TASKLIST_LOG_Array(CLS_TASKLIST_LOG_Array.Length - 1)
                            ' Numeric and date columns are copied only when not DBNull, otherwise
                            ' the defaults stay. String columns use ToString, so a DBNull there
                            ' becomes an empty string.
                            If Not IsDBNull(row.Item("TaskList_id")) Then TaskList_log.TaskList_id = row.Item("TaskList_id")
                            TaskList_log.TaskList_Name = row.Item("TaskList_Name").ToString.Trim
                            If Not IsDBNull(row.Item("Item_Id")) Then TaskList_log.Item_Id = row.Item("Item_Id")
                            TaskList_log.Item_Desc = row.Item("Item_Desc").ToString.Trim
                            If Not IsDBNull(row.Item("Item_Order")) Then TaskList_log.Item_Order = row.Item("Item_Order")
                            If Not IsDBNull(row.Item("event_Type")) Then TaskList_log.Event_Type = row.Item("event_Type")
                            If Not IsDBNull(row.Item("event_date")) Then TaskList_log.Event_Date = row.Item("event_date")
                            TaskList_log.Event_Desc = row.Item("event_Desc").ToString.Trim
                            If Not IsDBNull(row.Item("event_Result")) Then TaskList_log.Event_Result = row.Item("event_Result")
                            TaskList_log.Event_User = row.Item("event_user").ToString.Trim
                            ' Clears only the local alias. The array still holds the filled
                            ' object.
                            TaskList_log = Nothing
                        Next
                        findBy = CLS_TASKLIST_LOG_Array
                    End If

                End If
            Else
                Console.WriteLine("CLS_TASKLIST_LOG Is Nothing")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_TASKLIST_LOG:findBy:" & ex.TargetSite.Name & ":" & ex.Message)
        End Try
    End Function
#End Region

#Region "Private Instance Methods"
    ''' <summary>
    ''' Reads only the first returned row, even when several rows share the same list id and date.
    ''' The date is compared as text in the same culture-dependent format that Insert writes.
    ''' </summary>
    Private Sub loadData(ByVal TaskList_Id As Integer, ByVal Event_Date As Date)
        Dim dt As DataTable

        Try
            dt = SqlHelper.ExecuteDatatable("select * from task_list_log where taskList_id = " & TaskList_Id & " and event_Date = '" & Event_Date & "'", LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Each column is copied with the same DBNull rules as in findBy, so fields
                    ' missing from the row keep their constructor defaults.
                    If Not IsDBNull(dt.Rows(0).Item("TaskList_id")) Then Me.TaskList_id = dt.Rows(0).Item("TaskList_id")
                    Me.TaskList_Name = dt.Rows(0).Item("TaskList_Name").ToString.Trim
                    If Not IsDBNull(dt.Rows(0).Item("Item_Id")) Then Me.Item_Id = dt.Rows(0).Item("Item_Id")
                    Me.Item_Desc = dt.Rows(0).Item("Item_Desc").ToString.Trim
                    If Not IsDBNull(dt.Rows(0).Item("Item_Order")) Then Me.Item_Order = dt.Rows(0).Item("Item_Order")
                    If Not IsDBNull(dt.Rows(0).Item("event_Type")) Then Me.Event_Type = dt.Rows(0).Item("event_Type")
                    If Not IsDBNull(dt.Rows(0).Item("event_date")) Then Me.Event_Date = dt.Rows(0).Item("event_date")
                    Me.Event_Desc = dt.Rows(0).Item("event_Desc").ToString.Trim
                    If Not IsDBNull(dt.Rows(0).Item("event_Result")) Then Me.Event_Result = dt.Rows(0).Item("event_Result")
                    Me.Event_User = dt.Rows(0).Item("event_user").ToString.Trim
                End If
            End If
        Catch ex As Exception
            ' Errors are only written to the console, leaving the properties set before the
            ' failure in place.
            Console.WriteLine("CLS_TASKLIST_LOG:loadData:" & ex.TargetSite.Name & ":" & ex.Message)
        End Try
    End Sub
#End Region

End Class
End Namespace
