' Builds a Monday-to-Sunday week view. It finds the Monday of the week that contains Fecha and
' creates seven day controls in fixed panels. Each TablaActividades row then becomes a sorted list
' item in the day control for that row's weekday. Events raised by any day control are raised
' again by this container, so a parent only subscribes here. The build runs on Load, so
' ScheduleConfigInfo, Fecha and TablaActividades must be set before the control loads, and any
' exception during the build ends in a message box.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.CompilerServices
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Schedule.Controls
''' <summary>
''' This class define a Container Control to a week, 7 Control of daily activities..
''' </summary>
''' <MetadataID>ControlesDeEventosCalendario</MetadataID>
''' <Stereotype>Control</Stereotype>
Public Class CTRL_CONTENEDOR_SEMANA
    ''' <summary>
    ''' Gets or sets the schedule config information.
    ''' </summary>
    ''' <value>The schedule config information.</value>
    Public Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo

    ''' <summary>
    ''' Backing field for Fecha; any date in a week selects that whole week and marks its own day.
    ''' </summary>
    Private amc As DateTime

    ''' <summary>
    ''' Gets or sets the fecha.
    ''' </summary>
    ''' <value>The fecha.</value>
    Public Property Fecha() As DateTime
        Get
            Return amc
        End Get
        Set(value As DateTime)
            amc = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the tabla actividades.
    ''' </summary>
    ''' <value>The tabla actividades.</value>
    Public Property TablaActividades() As DataTable

    ''' <summary>
    ''' Raised again unchanged from whichever day control raised it, with that day control as
    ''' sender.
    ''' </summary>
    Public Event ItemActualiza(ByVal sender As Object, ByVal Id As Integer)

    Public Event RefrescadoDeVista(ByVal newdate As DateTime)

    Public Event DateChanged(ByVal sender As Object, ByVal newDate As DateTime)

    Public Sub CargaSemana_()
        Try
            Dim oDia As CTRL_DIA = Nothing
            Dim i As Integer
            ' Maximum item text length; longer text becomes 47 characters plus "...", 50 in all.
            Dim contador As Integer = 50
            Dim fin, inicio As DateTime
            Dim dr As DataRow
            Dim NumeroEvento As Integer

            ' DayOfWeek counts Sunday as 0 through Saturday as 6, and the week starts on Monday. A
            ' Sunday goes back 6 days, and a Wednesday (3) goes back 2 days.
            Dim semanainicio As Integer = CInt(amc.DayOfWeek)
            If semanainicio = 0 Then
                inicio = amc.AddDays(-6)
            Else
                inicio = amc.AddDays(-(semanainicio - 1))
            End If

            ' i runs from 1 for Monday to 7 for Sunday, so the date of day i is inicio plus i-1
            ' days.
            For i = 1 To 7
                oDia = New CTRL_DIA
                oDia.ScheduleConfigInfo = ScheduleConfigInfo
                oDia.Fecha = inicio.AddDays(i - 1)
                oDia.DiaDeMes = False
                oDia.Dock = DockStyle.Fill

                AddHandler oDia.ItemActualiza, AddressOf Actualizaitem
                AddHandler oDia.RefrescadoDeVista, AddressOf refrescar
                AddHandler oDia.DateChanged, AddressOf daychange

                ' Colours the label of the day that equals Fecha; Sunday (0) has to be matched to
                ' i = 7 separately.
                If semanainicio = i Then
                    oDia.LblDia.BackColor = Color.Red
                Else
                    If semanainicio = 0 And i = 7 Then
                        oDia.LblDia.BackColor = Color.Red
                    End If
                End If

                ' This weekday-to-panel mapping must match the lookup in the row loop below.
                Select Case i
                    Case 1
                        Panel2.Controls.Add(oDia)
                    Case 2
                        PnlSemana1.Controls.Add(oDia)
                    Case 3
                        Panel5.Controls.Add(oDia)
                    Case 4
                        Panel6.Controls.Add(oDia)
                    Case 5
                        Panel7.Controls.Add(oDia)
                    Case 6
                        Panel4.Controls.Add(oDia)
                    Case 7
                        Panel1.Controls.Add(oDia)
                End Select
            Next i

            ' A Nothing table throws here, and the catch block shows the error.
            For Each dr In TablaActividades.Rows
                ' A row with a null EventFecha has no day or time, so it is not shown.
                If IsDBNull(dr("EventFecha")) = False Then
                    fin = CDate(dr("EventFecha"))
                Else
                    Continue For
                End If
                ' Reused to hold the row's weekday. Rows are placed by weekday alone, with no
                ' check that the date falls inside the displayed week.
                semanainicio = CInt(fin.DayOfWeek)

                Select Case semanainicio
                    Case 1
                        ' Takes the first control in the panel as the day control added above.
                        oDia = Panel2.Controls(0)
                    Case 2
                        oDia = PnlSemana1.Controls(0)
                    Case 3
                        oDia = Panel5.Controls(0)
                    Case 4
                        oDia = Panel6.Controls(0)
                    Case 5
                        oDia = Panel7.Controls(0)
                    Case 6
                        oDia = Panel4.Controls(0)
                    Case 0
                        oDia = Panel1.Controls(0)
                End Select


                ' A null GroupId is treated as 1, labelled "Baja".
                If dr("GroupId") Is DBNull.Value = True Then
                    NumeroEvento = 1
                Else
                    NumeroEvento = CInt(dr("GroupId"))
                End If

                Dim txtprioridad As String
                ' Values 1 to 4 have their own label, and any other value gets "Planificada".
                Select Case NumeroEvento
                    Case 1
                        txtprioridad = "Baja"
                    Case 2
                        txtprioridad = "Media"
                    Case 3
                        txtprioridad = "Alta"
                    Case 4
                        txtprioridad = "Urgente"
                    Case Else
                        txtprioridad = "Planificada"
                End Select


                ' The end time is always the start plus 30 minutes, so a 09:45 start shows as
                ' "09:45-10:15".
                Dim s As String = Format(fin, "hh:mm tt")
                Dim s24 As String = Format(fin, "HH:mm")
                fin = fin.AddMinutes(30)
                Dim c As String = Format(fin, "hh:mm tt")
                Dim c24 As String = Format(fin, "HH:mm")
                Dim item As New ListViewItem
                ' The tag joins the fields with "{" in this order: EventId twice, then start and
                ' end in 12-hour form, subject, priority label and group number. Readers of the
                ' tag must split on that character.
                item.Tag = dr("EventId").ToString.Trim & Chr(123) & dr("EventId").ToString.Trim & Chr(123) & s & Chr(123) & c & Chr(123) & dr("EventAsunto").ToString.Trim & Chr(123) & txtprioridad & Chr(123) & CStr(NumeroEvento)
                item.Text = String.Format("{0}-{1} {2} {3}", s24, c24, dr("EventAsunto").ToString.Trim, txtprioridad)
                ' Column index 12 holding "X" makes the item bold.
                If CStr(dr(12).ToString.Trim & "") = "X" Then
                    item.Font = New Font(item.Font, FontStyle.Bold)
                Else
                    item.Font = New Font(item.Font, FontStyle.Regular)
                End If
                ' Mid is 1-based, so 47 characters are kept before the ellipsis.
                If item.Text.Length > contador Then item.Text = Mid(item.Text, 1, contador - 3) & "..."
                oDia.lvi.Items.Add(item)
                ' Items sort by their text, which starts with the 24-hour time string.
                oDia.lvi.Sorting = Windows.Forms.SortOrder.Ascending
                oDia.lvi.Sort()
            Next
        Catch ex As Exception
            ' The exception message is used as both the text and the caption.
            MessageBox.Show(ex.Message, ex.Message)
        End Try
    End Sub

    Private Sub Actualizaitem(ByVal sender As Object, ByVal Id As Integer)
        RaiseEvent ItemActualiza(sender, Id)
    End Sub

    Private Sub refrescar(ByVal newdate As DateTime)
        RaiseEvent RefrescadoDeVista(newdate)
    End Sub

    Private Sub daychange(ByVal sender As Object, ByVal newDate As DateTime)
        RaiseEvent DateChanged(sender, newDate)
    End Sub

    ''' <summary>
    ''' Handles the Load event of the CTRL_CONTENEDOR_SEMANA control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub CTRL_CONTENEDOR_SEMANA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each call adds seven new day controls and removes none, and activity lookups still take
        ' the first control in each panel.
        CargaSemana_()
    End Sub
End Class
End Namespace
