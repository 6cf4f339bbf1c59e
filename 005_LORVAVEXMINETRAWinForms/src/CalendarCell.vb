Imports System.Windows.Forms

''' <summary>
''' A text box cell that holds Date values and is edited through CalendarEditingControl.
''' </summary>
Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal _
    initialFormattedValue As Object, ByVal dataGridViewCellStyle As _
    DataGridViewCellStyle)

        ' Set the value of the editing control to the current cell value.
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, _
            dataGridViewCellStyle)
        ' This cast relies on EditType returning CalendarEditingControl. A Nothing cell value
        ' converts to the default Date, and a DBNull value throws InvalidCastException.
        CType(DataGridView.EditingControl, CalendarEditingControl).Value = CType( _
            Me.Value, Date)
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Return the type of the editing contol that CalendarCell uses.
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Return the type of the value that CalendarCell contains.
            Return GetType(Date)
        End Get
    End Property

    ''' <summary>
    ''' Date.Now includes the time of day, not just the date.
    ''' </summary>
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' Use today's date as the default value for the cell in a new row.
            Return Date.Now
        End Get
    End Property
End Class
