Namespace Schedule.Forms
''' <summary>
''' Calendar (router key SCC120010). The back office's menu router
''' (006 MenuCommandRouter) creates it with no arguments and shows it; no file of the suite
''' holds its layout, so it shows a month calendar of the current date.
''' </summary>
Public Class xSCC120010
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents MonthCalendar As MonthCalendar

    Public Sub New()
        MyBase.New()
        Me.Name = "xSCC120010"
        Me.Text = "Calendario"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MonthCalendar = New MonthCalendar With {.Name = "MonthCalendar", .Dock = DockStyle.Fill, .CalendarDimensions = New Size(3, 2)}
        Me.Controls.Add(Me.MonthCalendar)
        Me.ClientSize = New Size(Me.MonthCalendar.Width, Me.MonthCalendar.Height)
    End Sub

End Class
End Namespace
