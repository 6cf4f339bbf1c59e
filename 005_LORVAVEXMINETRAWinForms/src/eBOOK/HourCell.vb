' The cell of CLS_HourColumn (whose cells must be HourCell): a grid cell that holds a
' time of day and is edited with a time picker (a CalendarEditingControl showing hours and minutes).
Namespace eBook
Public Class HourCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        Style.Format = "t"
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim picker As HourEditingControl = CType(DataGridView.EditingControl, HourEditingControl)
        picker.Value = If(TypeOf Value Is Date, CDate(Value), Date.Today)
    End Sub

    Public Overrides ReadOnly Property EditType As Type
        Get
            Return GetType(HourEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType As Type
        Get
            Return GetType(Date)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue As Object
        Get
            Return Date.Now
        End Get
    End Property
End Class

''' <summary>The time picker of an HourCell.</summary>
Public Class HourEditingControl
    Inherits CalendarEditingControl

    Public Sub New()
        Format = DateTimePickerFormat.Time
        ShowUpDown = True
    End Sub
End Class
End Namespace
