' Draws a grid column as icons. A delegate given at construction maps each row number to an index
' in an ImageList, and Paint draws that image over the cell. Edit skips the text editor for a
' column mapped as "ico".
Namespace Controls

Public Class CLS_ICON_COLUMN
    Inherits DataGridTextBoxColumn


    Public Sub New(ByVal Icons As ImageList, ByVal getIconIndex As EVRERA.Components.delegateGetIconIndexForRow)
        MyBase.New()
        Me.IconImageList = Icons
        Me.getIconIndexForRow = getIconIndex
    End Sub

    Private WithEvents IconImageList As ImageList
    Private getIconIndexForRow As EVRERA.Components.delegateGetIconIndexForRow

    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
   ByVal bounds As System.Drawing.Rectangle, _
   ByVal source As System.Windows.Forms.CurrencyManager, _
   ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, _
   ByVal foreBrush As System.Drawing.Brush, _
   ByVal alignToRight As Boolean)

        Try
            ' Exceptions are swallowed, so a failing delegate leaves the cell unpainted, and a bad
            ' index leaves only the background.
            Dim ListIndex As Integer = getIconIndexForRow(rowNum)

            g.FillRectangle(backBrush, bounds)
            g.DrawImage(Me.IconImageList.Images.Item(ListIndex), bounds)

        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, _
     ByVal rowNum As Integer, _
     ByVal bounds As System.Drawing.Rectangle, _
     ByVal readOnly1 As Boolean, _
     ByVal instantText As String, _
     ByVal cellIsVisible As Boolean)

        ' The comparison is case-sensitive; any other mapping name edits as a normal text column.
        If (Not String.Equals(Me.MappingName, "ico")) Then
            MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
        End If

    End Sub
End Class

End Namespace
