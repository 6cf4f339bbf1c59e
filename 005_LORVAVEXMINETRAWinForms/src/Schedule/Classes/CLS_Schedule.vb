' Written for the build from its caller (the toolbar's new-agenda button, XtraMinetraToolBar.StartNewAgenda): the
' schedule launcher of Schedule.Classes, with the member that caller uses. With no configuration given it opens the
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

End Class
End Namespace
