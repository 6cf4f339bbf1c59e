' Shows a DataTable in a ListView as a details grid, with one column per table column and one item
' per row. Assigning DataSource calls AddControl, which clears the list, builds columns from the
' column names and then fills the rows, widening each column to fit its widest cell text. Each
' step catches its own exceptions and shows them in an error message box instead of rethrowing.
Imports LORVAVEX.EVRERA.BaseClass
Imports LORVAVEX.EVRERA.BaseConnect.Utility

Namespace Controls
Public Class CTRL_LISTVIEW_DETAILS
    Private _DataSource As DataTable

    Public Property DataSource() As DataTable
        Get
            Return _DataSource
        End Get
        Set(ByVal value As DataTable)
            _DataSource = value
            ' Every assignment rebuilds the list at once, while assigning Nothing leaves the
            ' current contents in place.
            AddControl()
        End Set
    End Property

    Public ReadOnly Property FocusedItem() As ListViewItem
        Get
            Return ListView1.FocusedItem
        End Get

    End Property

    Public Sub AddControl()
        Try
            If (Not _DataSource Is Nothing) Then
                ' Clear removes both columns and items, so repeated rebuilds don't stack duplicate
                ' columns.
                ListView1.Clear()
                ' Columns must exist before FillData runs, because it widens them by index.
                CreateColumn()
                FillData()
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.message_error & ex.TargetSite.Name & My.Resources.message_error_backtrace & ex.Message, MESS_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub CreateColumn()
        Try
            For Each dc As DataColumn In _DataSource.Columns
                ListView1.Columns.Add(dc.ColumnName.Trim.ToUpper, GetSize(dc.ColumnName.Trim.ToUpper), HorizontalAlignment.Left)
            Next
        Catch ex As Exception
            MessageBox.Show(My.Resources.message_error & ex.TargetSite.Name & My.Resources.message_error_backtrace & ex.Message, MESS_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the correct column width
    ''' </summary>
    Private Function GetSize(ByVal str As String) As Integer
        Dim res As Integer = 0
        Try
            Using objGraphics As Graphics = Graphics.FromHwnd(ListView1.Handle)
            Using objStringformat As New StringFormat(StringFormat.GenericTypographic)
            Dim objSizeF As SizeF = objGraphics.MeasureString(str, ListView1.Font, 500, objStringformat)
            ' The width is the measured text plus 20 pixels of padding, with text wrapped at 500.
            ' A text measuring 80.4 gives 100 after conversion to Integer. If measuring throws,
            ' the function returns 0.
            res = objSizeF.Width + 20
            End Using
            End Using
            Return res
        Catch ex As Exception
            MessageBox.Show(My.Resources.message_error & ex.TargetSite.Name & My.Resources.message_error_backtrace & ex.Message, MESS_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub FillData()
        Dim tItem As ListViewItem = Nothing
        Dim j As Integer

        Try
            For Each drTmp As DataRow In _DataSource.Rows
                j = 0
                If _DataSource.Columns.Count > 0 Then
                    For Each dcTmp As DataColumn In _DataSource.Columns
                        ' The first column's value becomes the item text, and later values become
                        ' subitems in column order.
                        If j = 0 Then
                            tItem = New ListViewItem(drTmp(dcTmp.ColumnName).ToString.Trim)
                        Else
                            tItem.SubItems.Add(drTmp(dcTmp.ColumnName).ToString.Trim)
                        End If
                        Dim siz As Double = GetSize(drTmp(dcTmp.ColumnName).ToString.Trim)
                        ' A column only ever grows. A cell sized 130 widens a 100-wide header
                        ' column, while a narrower cell leaves it unchanged.
                        If j < ListView1.Columns.Count AndAlso ListView1.Columns(j).Width < siz Then
                            ListView1.Columns(j).Width = siz
                        End If
                        j += 1
                    Next
                End If
                ListView1.Items.Add(tItem)
            Next
        Catch ex As Exception
            MessageBox.Show(My.Resources.message_error & ex.TargetSite.Name & My.Resources.message_error_backtrace & ex.Message, MESS_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
