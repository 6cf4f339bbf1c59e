' Carries one user's calendar display preferences: the visible hour range and slot interval, how
' many days ahead to look, whether expired activities appear, view and grouping choices, and a
' color triple for each activity state. The nested FieldName class gives the short stored key for
' every property. Reading and saving a configuration therefore depends on these constants staying
' matched one to one with the properties.
Imports System.Drawing
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ScheduleUserConfigurationInfo
        ''' <summary>
        ''' The hour range is kept as text rather than as a time value and starts as Nothing. No
        ''' code here parses it, so parsing and handling bad input fall to the caller.
        ''' </summary>
        Public Property InitialHour As String
        Public Property FinalHour As String
        Public Property Interval As Integer
        Public Property AnticipationDays As Integer
        Public Property ViewExpiredActivities As Boolean
        ''' <summary>
        ''' Colors come in five groups of duration, text and background. An unset Color is
        ''' Color.Empty, which callers can test with IsEmpty to tell it apart from a chosen color.
        ''' </summary>
        Public Property DurationColor As Color
        Public Property TextColor As Color
        Public Property BackgroundColor As Color
        Public Property DurationInProcessColor As Color
        Public Property TextInProcessColor As Color
        Public Property BackgroundInProcessColor As Color
        Public Property DurationFinishedColor As Color
        Public Property TextFinishedColor As Color
        Public Property BackgroundFinishedColor As Color
        Public Property DurationCancelledColor As Color
        Public Property TextCancelledColor As Color
        Public Property BackgroundCancelledColor As Color
        Public Property DurationFinalizadoColor As Color
        Public Property TextFinalizadoColor As Color
        Public Property BackgroundFinalizadoColor As Color
        ''' <summary>
        ''' The explicit 0 is the same as the Integer default, so removing it changes nothing.
        ''' </summary>
        Public Property GroupType As Integer = 0
        Public Property ActiveViewType As Integer = 0
        Public Property WorkTimeOnly As Boolean
        Public Property SnapToCells As Integer
        Public Property CalendarLocation As Integer
        Public Property AllowShowMultiSchedule As Boolean
        Public Property AllowScheduleChange As Boolean

        Public Class FieldName
            Public Const InitialHour As String = "HINI"
            Public Const FinalHour As String = "HFIN"
            Public Const Interval As String = "INTER"
            Public Const AnticipationDays As String = "DANT"
            Public Const ViewExpiredActivities As String = "PVEN"
            ''' <summary>
            ''' Color keys share a stem per role (CDUR, CTEX, CFON) plus a suffix per group: none
            ''' for the base colors, then P, T, C and F in property order. For example,
            ''' TextCancelledColor maps to CTEX plus C, giving CTEXC.
            ''' </summary>
            Public Const DurationColor As String = "CDUR"
            Public Const TextColor As String = "CTEX"
            Public Const BackgroundColor As String = "CFON"
            Public Const DurationInProcessColor As String = "CDURP"
            Public Const TextInProcessColor As String = "CTEXP"
            Public Const BackgroundInProcessColor As String = "CFONP"
            Public Const DurationFinishedColor As String = "CDURT"
            Public Const TextFinishedColor As String = "CTEXT"
            Public Const BackgroundFinishedColor As String = "CFONT"
            Public Const DurationCancelledColor As String = "CDURC"
            Public Const TextCancelledColor As String = "CTEXC"
            Public Const BackgroundCancelledColor As String = "CFONC"
            Public Const DurationFinalizadoColor As String = "CDURF"
            Public Const TextFinalizadoColor As String = "CTEXF"
            Public Const BackgroundFinalizadoColor As String = "CFONF"
            ''' <summary>
            ''' From here on, each key simply repeats its property name.
            ''' </summary>
            Public Const GroupType As String = "GroupType"
            Public Const ActiveViewType As String = "ActiveViewType"
            Public Const SnapToCells As String = "SnapToCells"
            Public Const WorkTimeOnly As String = "WorkTimeOnly"
            Public Const CalendarLocation As String = "CalendarLocation"
            Public Const AllowShowMultiSchedule As String = "AllowShowMultiSchedule"
            Public Const AllowScheduleChange As String = "AllowScheduleChange"
        End Class
    End Class

End Namespace
