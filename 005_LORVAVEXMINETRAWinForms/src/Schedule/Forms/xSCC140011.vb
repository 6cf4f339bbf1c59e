' The activity window of a configured schedule, opened by the client forms
' (eBOOK xEBC850010, CRM xCRC150011, xCRC150410, xCRC150510) with the schedule (InitialScheduleConfiguration), the
' signed-in user (UserId) and the client's Id as Help1Answer ("the current ClientId goes to Help1Answer here and to
' HelpId1 in the control calendar", xEBC850010). It is the new-activity window xSCC150011 with the client's Id
' taken as the activity's HelpId1.
Namespace Schedule.Forms

Public Class xSCC140011
    Inherits xSCC150011

    ''' <summary>The client's Id: the new activity's HelpId1.</summary>
    Public Shadows Property Help1Answer As Integer
        Get
            Return HelpId1
        End Get
        Set(value As Integer)
            HelpId1 = value
        End Set
    End Property

End Class

End Namespace
