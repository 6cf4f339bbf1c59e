' The activity list that the client forms open (eBOOK xEBC850010, CRM
' xCRC150011, xCRC150410, xCRC150510) and that CLS_Schedule.OpenActivity opens on one activity. It lists the
' activities of the schedule InitialScheduleConfiguration (the system agenda book when none is given), each read
' through the schedule's data class (CLS_ScheduleAppointment.GetEntityObject), under the title GridTitle and limited
' by DesiredFilter, a filter over the activity's fields (e.g. "HelpId1 = 42").
Namespace Schedule.Forms

Public Class xSCC100011
    Inherits System.Windows.Forms.Form

    Public Property InitialScheduleConfiguration As CLS_ScheduleConfigInfo
    Public Property DesiredFilter As String = String.Empty
    Public Property GridTitle As String = String.Empty

    Friend WithEvents ActivitiesGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents TitleLabel As New Label With {.Dock = DockStyle.Top, .Height = 24}

    Public Sub New()
        Text = "Actividades"
        Size = New Drawing.Size(900, 500)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(ActivitiesGrid)
        Controls.Add(TitleLabel)
    End Sub

    ''' <summary>The activities listed, one row each, its columns named as CLS_ScheduleAppointmentInfo's fields.</summary>
    Public ReadOnly Property Activities As DataView
        Get
            Return TryCast(ActivitiesGrid.DataSource, DataView)
        End Get
    End Property

    Private Sub xSCC100011_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            TitleLabel.Text = GridTitle
            If Not String.IsNullOrEmpty(GridTitle) Then Text = GridTitle
            ActivitiesGrid.DataSource = LoadActivities()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function LoadActivities() As DataView
        Dim schedule As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment With {.ScheduleConfigInfo = InitialScheduleConfiguration}
        Dim books As New CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = schedule.ConnectionString}
        Dim tableName As String
        If InitialScheduleConfiguration Is Nothing Then
            tableName = books.GetHeaderTableName(CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment.m_BookName)
        Else
            tableName = books.GetHeaderTableName(InitialScheduleConfiguration.BookId)
        End If
        If String.IsNullOrWhiteSpace(tableName) Then Throw New Exception("No fue posible localizar el libro de agenda.")

        Dim fields = GetType(CLS_ScheduleAppointmentInfo).GetProperties()
        Dim table As New DataTable
        For Each field In fields
            table.Columns.Add(field.Name, field.PropertyType)
        Next
        Dim rows As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM [{0}]", tableName.Trim.Replace("]", "]]")), schedule.ConnectionString)
        For Each row As DataRow In rows.Rows
            Dim activity As CLS_ScheduleAppointmentInfo = schedule.m_ScheduleAppointmentDAL.GetEntityObject(row)
            ' A schedule's book may hold other schedules' activities: only this schedule's are listed.
            If InitialScheduleConfiguration IsNot Nothing AndAlso Not String.Equals(activity.ScheduleConfigCode, InitialScheduleConfiguration.Code, StringComparison.OrdinalIgnoreCase) Then Continue For
            table.Rows.Add(fields.Select(Function(f) If(f.GetValue(activity), DBNull.Value)).ToArray())
        Next
        Return New DataView(table) With {.RowFilter = DesiredFilter}
    End Function

End Class

End Namespace
