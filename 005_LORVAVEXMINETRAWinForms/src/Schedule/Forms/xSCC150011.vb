' The new-activity window that the client forms open (eBOOK xEBC850010,
' CRM xCRC150011, xCRC150410, xCRC150510) for the signed-in user UserId and the client HelpId1 / Help1Answer.
' It takes the activity's type, start and comment and saves it as a new scheduled activity through the schedule's
' business class (CoreFoundation CLS_ScheduleAppointment.Save), in the schedule InitialScheduleConfiguration when
' one is given, else in the system agenda book.

Namespace Schedule.Forms

Public Class xSCC150011
    Inherits System.Windows.Forms.Form

    ''' <summary>The schedule the activity goes into; Nothing for the system agenda.</summary>
    Public Property InitialScheduleConfiguration As CLS_ScheduleConfigInfo
    ''' <summary>The user the activity is assigned to.</summary>
    Public Property UserId As Integer
    ''' <summary>The client's Id, kept as the activity's first help (HelpId1).</summary>
    Public Property HelpId1 As Integer
    ''' <summary>The client's text, kept as the activity's first help (Help1).</summary>
    Public Property Help1Answer As String = String.Empty
    ''' <summary>The activity as saved, once OK has saved it.</summary>
    Public Property Activity As CLS_ScheduleAppointmentInfo

    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "Aceptar"}
    Friend WithEvents ButtonCancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
    Friend WithEvents txtActivityType As New TextBox With {.Name = "txtActivityType", .Dock = DockStyle.Fill}
    Friend WithEvents dtStart As New DateTimePicker With {.Dock = DockStyle.Fill, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy HH:mm"}
    Friend WithEvents txtComment As New TextBox With {.Name = "txtComment", .Dock = DockStyle.Fill, .Multiline = True}
    Friend WithEvents txtHelp1 As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

    Public Sub New()
        Text = "Actividad"
        Size = New Drawing.Size(480, 280)
        StartPosition = FormStartPosition.CenterParent
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 5}
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 110))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        For Each height As Integer In {28, 28, 28}
            grid.RowStyles.Add(New RowStyle(SizeType.Absolute, height))
        Next
        grid.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
        grid.Controls.Add(New Label With {.Text = "Cliente"}, 0, 0) : grid.Controls.Add(txtHelp1, 1, 0)
        grid.Controls.Add(New Label With {.Text = "Tipo de actividad"}, 0, 1) : grid.Controls.Add(txtActivityType, 1, 1)
        grid.Controls.Add(New Label With {.Text = "Inicio"}, 0, 2) : grid.Controls.Add(dtStart, 1, 2)
        grid.Controls.Add(New Label With {.Text = "Comentario"}, 0, 3) : grid.Controls.Add(txtComment, 1, 3)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(ButtonCancel) : buttons.Controls.Add(ButtonOK)
        grid.Controls.Add(buttons, 1, 4)
        Controls.Add(grid)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    Private Sub xSCC150011_Load(sender As Object, e As EventArgs) Handles Me.Load
        If InitialScheduleConfiguration IsNot Nothing Then Text = InitialScheduleConfiguration.Name
        txtHelp1.Text = If(String.IsNullOrEmpty(Help1Answer), CStr(HelpId1), Help1Answer)
        dtStart.Value = Now
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Dim info As New CLS_ScheduleAppointmentInfo
            With info
                .CreationDate = Now
                .ActivityTypeName = txtActivityType.Text.Trim
                .Comment = txtComment.Text.Trim
                .StartDate = dtStart.Value.Date
                .StartHour = dtStart.Value.Hour
                .StartMinute = dtStart.Value.Minute
                .EstimatedDate = dtStart.Value.Date
                .StatusId = CLS_ScheduleAppointmentInfo.eStatus.PROGRAMADA
                .HelpId1 = HelpId1
                .Help1 = If(Help1Answer, String.Empty)
                If InitialScheduleConfiguration IsNot Nothing Then .ScheduleConfigCode = InitialScheduleConfiguration.Code
                If UserId > 0 Then
                    Dim user As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User().GetEntityObject(UserId)
                    If user IsNot Nothing AndAlso Not String.IsNullOrEmpty(user.Login) Then .AssignedUser = user.Login
                End If
            End With
            Dim schedule As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment With {.ScheduleConfigInfo = InitialScheduleConfiguration}
            schedule.Save(info)
            Activity = info
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

End Namespace
