' The schedule launcher of Schedule.Classes, used by the toolbar's new-agenda button (XtraMinetraToolBar.StartNewAgenda).
' With no configuration given it opens the
' system's default agenda (installed on first use), through the calendar window that eBook.CLS_Schedule opens.
Namespace Schedule.Classes
Public Class CLS_Schedule

    Public Sub OpenDefaultScheduleForm(ByVal ScheduleConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)
        If ScheduleConfig Is Nothing Then
            Dim configurations As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
            ScheduleConfig = configurations.GetScheduleConfig(configurations.GetOrInstallDefaultSchedule())
        End If
        Call New eBook.CLS_Schedule().ExecuteSchedule(ScheduleConfig)
    End Sub
    ''' <summary>
    ''' Used by the messages window (DORVOVIK xPWR100010): opens the activity list
    ''' (xSCC100011) of the schedule ScheduleConfig on the activity ActivityId, as of ReferenceDate (the moment the
    ''' message is opened). Returns False, opening nothing, when the schedule holds no such activity.
    ''' </summary>
    Public Shared Function OpenActivity(ByVal ActivityId As Integer, ByVal ReferenceDate As Date, ByVal ScheduleConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As Boolean
        Dim schedule As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment With {.ScheduleConfigInfo = ScheduleConfig}
        If schedule.GetEntityObject(ActivityId) Is Nothing Then Return False
        Using list As New Schedule.Forms.xSCC100011
            list.InitialScheduleConfiguration = ScheduleConfig
            list.DesiredFilter = String.Format("Id = {0}", ActivityId)
            list.GridTitle = String.Format("{0} {1}", ScheduleConfig.Name, ReferenceDate)
            list.ShowDialog()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Used by the calendar window (xSCC130011.ScheduleSetup.vb): fills Combo with the user UserId and, under
    ''' each user, the users whose chief he is (UserTreeInfo, one level deeper each), and returns them as a table.
    ''' </summary>
    Public Function LoadUserCombo(ByVal UserId As Integer, ByVal Combo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox, ByVal ScheduleConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As DataTable
        Dim Users As New DataTable
        Users.Columns.Add("Id", GetType(Integer))
        Users.Columns.Add("Login", GetType(String))
        Users.Columns.Add("Name", GetType(String))
        Users.Columns.Add("BossId", GetType(Integer))
        Users.Columns.Add("Level", GetType(Integer))
        Combo.Items.Clear()
        Dim UserData As New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User
        Dim User As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo = UserData.GetEntityObject(UserId)
        If User IsNot Nothing AndAlso User.Id > 0 Then AddUserTree(UserData, User, 0, Combo, Users)
        Return Users
    End Function

    Private Sub AddUserTree(ByVal UserData As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User, ByVal User As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo, ByVal Level As Integer, ByVal Combo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox, ByVal Users As DataTable)
        ' A user already listed is not followed again, so a chief cycle cannot loop.
        If Users.Select("Id = " & User.Id.ToString).Length > 0 Then Exit Sub
        Users.Rows.Add(User.Id, User.Login, User.Name, User.ChiefId, Level)
        Combo.Items.Add(New DORVOVIK.UserTreeInfo(User.Id, User.Login, User.Name, User.ChiefId, Level))
        Dim Criteria As New CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo With {.ChiefId = User.Id}
        Dim Subordinates As List(Of CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo) = UserData.FindBy(Criteria)
        If Subordinates Is Nothing Then Exit Sub
        For Each Subordinate As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo In Subordinates
            AddUserTree(UserData, Subordinate, Level + 1, Combo, Users)
        Next
    End Sub

End Class
End Namespace
