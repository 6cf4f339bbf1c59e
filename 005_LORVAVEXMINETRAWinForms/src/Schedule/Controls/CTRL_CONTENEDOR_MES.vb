' Lays out one month as a grid of day controls and fills each day with that day's activities from
' a data table. CargaMes_ builds one CTRL_DIA per day of Fecha's month and places it in the column
' panel for its weekday and the row for its week. It then walks TablaActividades and adds a list
' item to the matching day. Fecha, TablaActividades and ScheduleConfigInfo must be set before
' Load, because the load handler runs CargaMes_. Events from every day control are re-raised here,
' so callers subscribe once instead of once per day.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks


Namespace Schedule.Controls
Public Class CTRL_CONTENEDOR_MES

    ''' <summary>
    ''' Reference date. Its year and month choose the month shown, and its day is the one drawn in
    ''' red.
    ''' </summary>
    Private amb As DateTime
    ''' <summary>
    ''' Activity rows read by CargaMes_, which expects the SCHA0_ columns it indexes.
    ''' </summary>
    Private b As DataTable

    Public Event ItemActualiza(ByVal sender As Object, ByVal Id As Integer)
    Public Event RefrescadoDeVista(ByVal newdate As Date)
    Public Event DateChangeRequest(ByVal sender As Object)

    Sub New()
        InitializeComponent()
    End Sub

    Public Property Fecha() As DateTime
        Get
            Return Me.amb
        End Get
        Set(ByVal value As DateTime)
            amb = value
        End Set
    End Property

    Public Property TablaActividades() As DataTable
        Get
            Return b
        End Get
        Set(ByVal value As DataTable)
            b = value
        End Set
    End Property


    Public Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo

    Public Sub CargaMes_()
        Try
            Dim str_date As String = String.Empty
            Dim CHARSPERLINE As Integer = 15
            ' Six rows, since a month can touch up to six weeks. A 600-pixel column gives
            ' 100-pixel days.
            Dim dayheigth As Integer = Panel1.Height / 6
            Dim lineindex As Integer = 0

            ' Last day of the month, which sets the loop count and the array size. February 2024
            ' gives the 29th.
            Dim fechaFinal As New DateTime(amb.Year, amb.Month, Date.DaysInMonth(amb.Year, amb.Month))
            Dim diaf = fechaFinal.ToString
            Dim fechaIniciomes = New DateTime(amb.Year, amb.Month, 1)
            Dim fecha As DateTime = fechaIniciomes

            ' Holds each day's wrapper panel at index day minus one, so activities can find their
            ' day from the date alone.
            Dim sw_panels(fechaFinal.Day) As Panel

            Dim diai, diaf1 As Integer
            diaf1 = fechaFinal.Day

            For diai = 1 To diaf1
                Dim itemp As New Panel
                Dim c_dia As New CTRL_DIA
                c_dia.ScheduleConfigInfo = Me.ScheduleConfigInfo
                c_dia.Fecha = fecha
                c_dia.DiaDeMes = True
                c_dia.Dock = DockStyle.Fill

                ' Monday maps to Panel1 and so on through Sunday to Panel7, so Xcoord records the
                ' left edge of the day's column.
                Select Case fecha.DayOfWeek
                    Case DayOfWeek.Monday
                        c_dia.Xcoord = Panel1.Left
                    Case DayOfWeek.Tuesday
                        c_dia.Xcoord = Panel2.Left
                    Case DayOfWeek.Wednesday
                        c_dia.Xcoord = Panel3.Left
                    Case DayOfWeek.Thursday
                        c_dia.Xcoord = Panel4.Left
                    Case DayOfWeek.Friday
                        c_dia.Xcoord = Panel5.Left
                    Case DayOfWeek.Saturday
                        c_dia.Xcoord = Panel6.Left
                    Case DayOfWeek.Sunday
                        c_dia.Xcoord = Panel7.Left
                End Select

                c_dia.Ycoord = Panel1.Top + (lineindex * dayheigth)

                ' Each day's events go to the Master handlers below, which re-raise them from this
                ' control.
                AddHandler c_dia.ItemActualiza, AddressOf MasterChangeItemActualiza
                AddHandler c_dia.RefrescadoDeVista, AddressOf MasterRefreshView
                AddHandler c_dia.DateChangeRequest, AddressOf Me.MasterRequestDateChange


                ' Only the day number is compared, because every day built here is already in
                ' amb's month.
                If c_dia.Fecha.Day = amb.Day Then
                    c_dia.lbl_dia_.ForeColor = Color.Red
                End If

                itemp.Left = 0
                itemp.Top = Panel1.Top + (lineindex * dayheigth)
                itemp.Height = dayheigth
                itemp.Width = Panel1.Width
                itemp.BorderStyle = BorderStyle.FixedSingle
                itemp.Controls.Add(c_dia)

                Select Case fecha.DayOfWeek
                    Case DayOfWeek.Monday
                        Panel1.Controls.Add(itemp)
                    Case DayOfWeek.Tuesday
                        Panel2.Controls.Add(itemp)
                    Case DayOfWeek.Wednesday
                        Panel3.Controls.Add(itemp)
                    Case DayOfWeek.Thursday
                        Panel4.Controls.Add(itemp)
                    Case DayOfWeek.Friday
                        Panel5.Controls.Add(itemp)
                    Case DayOfWeek.Saturday
                        Panel6.Controls.Add(itemp)
                    Case DayOfWeek.Sunday
                        Panel7.Controls.Add(itemp)
                        ' Sunday ends a week, so the next day starts a new row. A month that
                        ' begins on a Sunday moves to row 1 after its first day.
                        lineindex += 1
                End Select

                sw_panels(diai - 1) = itemp
                fecha = fecha.AddDays(1)
            Next

            Dim dsv As DataRow
            Dim line_ As Integer
            Dim item As ListViewItem

            Dim fechaCreación As Date
            Dim CadenadeColor As String
            Dim xprioridad As Integer
            Dim fechastring As String

            For Each dsv In Me.b.Rows

                ' A row with a null date has no day or time, so it is not shown.
                If Not (IsDBNull(dsv("SCHA0_DateCreated_"))) Then
                    fechaCreación = dsv("SCHA0_DateCreated_")
                Else
                    Continue For
                End If

                ' Only the day part picks the panel. A row dated the 14th lands in sw_panels(13).
                line_ = fechaCreación.Day - 1

                ' Controls(0) is the CTRL_DIA that the first loop added to this wrapper panel.
                Dim sw_dia1 As CTRL_DIA = CType(sw_panels(line_).Controls(0), CTRL_DIA)

                ' A missing priority counts as 1 (green), and values outside 1 to 4 show purple.
                If (DBNull.Value Is dsv("SCHA0_Priority_")) Then
                    xprioridad = 1
                Else
                    xprioridad = dsv("SCHA0_Priority_")
                End If

                If xprioridad = 1 Then
                    CadenadeColor = "Green"
                ElseIf xprioridad = 2 Then
                    CadenadeColor = "Yellow"

                ElseIf xprioridad = 3 Then
                    CadenadeColor = "Orange"
                ElseIf xprioridad = 4 Then
                    CadenadeColor = "Red"
                Else
                    CadenadeColor = "Purple"
                End If

                fechastring = Format(fechaCreación, "HH:mm")

                item = New ListViewItem
                ' Tag holds tab-separated fields: id, time, the empty date text, action, colour
                ' name and raw priority.
                item.Tag = String.Format("{0}" + Chr(9) + "{1}" + Chr(9) + "{2}" + Chr(9) + "{3}" + Chr(9) + "{4}" + Chr(9) + "{5}", _
         dsv("SCHA0_Id_").ToString.Trim(), fechastring, str_date, dsv("SCHA0_Action_").ToString.Trim(), CadenadeColor, dsv("SCHA0_Priority_"))

                ' str_date stays empty, so two spaces separate the time from the action.
                item.Text = String.Format("{0} {1} {2}", fechastring, str_date, dsv("SCHA0_Action_").ToString.Trim, CadenadeColor)

                ' Keeps the first 12 characters and appends "..." for 15 in all. The time and
                ' two spaces fill 7, so "09:30  Call with client" becomes "09:30  Call ...".
                If item.Text.Length > CHARSPERLINE Then
                    item.Text = Microsoft.VisualBasic.Mid(item.Text, 1, CHARSPERLINE - 3) & "..."
                End If
                ' Visited rows are bold, while null or false visits are regular.
                If Not (IsDBNull(dsv("SCHA0_IsVisited_"))) AndAlso dsv("SCHA0_IsVisited_") = True Then
                    item.Font = New Font(item.Font, FontStyle.Bold)
                Else
                    item.Font = New Font(item.Font, FontStyle.Regular)
                End If

                sw_dia1.lstv_fecha_.Items.Add(item)
                ' Re-sorting after each add keeps items in text order. Text starts with a
                ' zero-padded 24-hour HH:mm time, so that order is chronological.
                sw_dia1.lstv_fecha_.Sorting = SortOrder.Ascending
                sw_dia1.lstv_fecha_.Sort()
            Next


        Catch ex As Exception
            ' Any failure while loading ends the build and shows the message as both the text and
            ' the caption.
            MessageBox.Show(ex.Message, ex.Message)
        End Try
    End Sub

    Private Sub MasterChangeItemActualiza(ByVal sender As Object, ByVal Id As Integer)
        RaiseEvent ItemActualiza(sender, Id)
    End Sub

    Private Sub MasterRefreshView(ByVal newdate As Date)
        RaiseEvent RefrescadoDeVista(newdate)
    End Sub

    Private Sub MasterRequestDateChange(ByVal sender As Object)
        RaiseEvent DateChangeRequest(sender)
    End Sub

    ''' <summary>
    ''' Builds the month once, on Load.
    ''' </summary>
    Private Sub ctrl_mostrar_dia_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CargaMes_()
    End Sub
End Class
End Namespace
