
Namespace Schedule.Controls
''' <summary>
''' One day of the month and week views (CTRL_CONTENEDOR_MES, CTRL_CONTENEDOR_SEMANA): the day's
''' label and the list of its activities, which the containers fill. A
''' double-click on an activity reports its Id (the start of the item's Tag, up to the first tab or
''' "{"); a double-click on the day asks the view to move to that date.
''' </summary>
Public Class CTRL_DIA

    Public Event ItemActualiza(ByVal sender As Object, ByVal Id As Integer)
    Public Event RefrescadoDeVista(ByVal newdate As Date)
    Public Event DateChangeRequest(ByVal sender As Object)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)

    Private _Fecha As Date

    Public Property ScheduleConfigInfo As CLS_ScheduleConfigInfo
    Public Property Xcoord As Integer
    Public Property Ycoord As Integer

    ''' <summary>True in the month view (the label shows the day number), False in the week view (weekday and day).</summary>
    Public Property DiaDeMes As Boolean
        Get
            Return _DiaDeMes
        End Get
        Set(value As Boolean)
            _DiaDeMes = value
            ShowDate()
        End Set
    End Property
    Private _DiaDeMes As Boolean

    Public Property Fecha As Date
        Get
            Return _Fecha
        End Get
        Set(value As Date)
            _Fecha = value
            ShowDate()
        End Set
    End Property

    ''' <summary>The day's label under the week view's name.</summary>
    Public ReadOnly Property LblDia As Label
        Get
            Return lbl_dia_
        End Get
    End Property

    ''' <summary>The day's activity list under the week view's name.</summary>
    Public ReadOnly Property lvi As ListView
        Get
            Return lstv_fecha_
        End Get
    End Property

    Private Sub ShowDate()
        If _DiaDeMes Then
            lbl_dia_.Text = _Fecha.Day.ToString()
        Else
            lbl_dia_.Text = _Fecha.ToString("dddd d")
        End If
    End Sub

    Private Sub lstv_fecha__DoubleClick(sender As Object, e As EventArgs) Handles lstv_fecha_.DoubleClick
        If lstv_fecha_.SelectedItems.Count = 0 Then Exit Sub
        Dim tag As String = CStr(lstv_fecha_.SelectedItems(0).Tag & String.Empty)
        Dim id As Integer
        If Integer.TryParse(tag.Split(ControlChars.Tab, "{"c)(0).Trim(), id) Then
            RaiseEvent ItemActualiza(Me, id)
            RaiseEvent RefrescadoDeVista(_Fecha)
        End If
    End Sub

    Private Sub lbl_dia__DoubleClick(sender As Object, e As EventArgs) Handles lbl_dia_.DoubleClick
        RaiseEvent DateChangeRequest(Me)
        RaiseEvent DateChanged(Me, _Fecha)
    End Sub

End Class
End Namespace
