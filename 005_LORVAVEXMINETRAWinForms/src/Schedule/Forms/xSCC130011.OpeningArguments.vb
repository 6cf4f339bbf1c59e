' What eBOOK/CLS_Schedule hands the calendar window when it opens it (ExecuteSchedule): the
' calendars' configurations and the signed-in user; the rest of the window (xSCC130011.ScheduleSetup.vb)
' reads both.
Namespace Schedule.Forms

    Partial Public Class xSCC130011

        ''' <summary>The calendars to show, one configuration each.</summary>
        Public Property ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo)

        ''' <summary>The user whose calendars open first.</summary>
        Public Property UserId As Integer

        ''' <summary>That user's login (006's agenda option hands it with UserId).</summary>
        Public Property UserLogin As String

    End Class

End Namespace
