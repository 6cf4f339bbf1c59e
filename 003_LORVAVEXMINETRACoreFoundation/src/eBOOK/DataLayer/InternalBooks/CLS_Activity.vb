Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' The activities book that schedule appointments join on (AGE_FK_Activity = ACT_PK_Here).
    ''' Its name is the table CLS_ScheduleAppointment's list query joins as [Actividades].
    ''' </summary>
    Public NotInheritable Class CLS_Activity
        Public Const BookName As String = "Actividades"
    End Class
End Namespace
