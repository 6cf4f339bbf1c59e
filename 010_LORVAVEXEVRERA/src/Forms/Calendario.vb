' Shows the form as a modal calendar, then writes the selected date into a passed TextBox or
' DateTimePicker and returns it.
Option Explicit On
Option Strict Off
Imports System.Windows
Imports System.Windows.Forms

Namespace Forms
Public Class Calendario
 Private bSelecciono As Boolean = False

 Public Function Fecha_(Optional ByVal obj As Object = Nothing) As Date

  Dim txt As New TextBox
  Dim dTP As New DateTimePicker
  Me.ShowDialog()
  If obj IsNot Nothing Then
   ' Types are compared against throwaway controls; any other object is left untouched, but the
   ' date is still returned.
   If obj.GetType Is txt.GetType Then
    ' Formatted with the current culture's short date pattern.
    obj.Text = Me.cal_Calendar.SelectionStart.ToShortDateString.ToString
   ElseIf obj.GetType Is dTP.GetType Then
    obj.Value = Me.cal_Calendar.SelectionStart
   End If
  End If

  Fecha_ = Me.cal_Calendar.SelectionStart

  txt.Dispose()
  dTP.Dispose()

 End Function
 Private Sub Calendar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cal_Calendar.KeyPress
  If e.KeyChar = ChrW(Keys.Enter) Then
   Me.bSelecciono = True
   ' Pressing Enter closes the form, ending the ShowDialog call in Fecha_.
   Me.Dispose(True)
  End If
 End Sub
 Private Sub Calendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles cal_Calendar.DateChanged

 End Sub

End Class
End Namespace
