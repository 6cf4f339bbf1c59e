' The capture screen's detail grid, used by xEBC110014 and CTRL_BookCapture.
' LoadColumns makes one column per visible detail template field and binds the detail table.
Namespace eBook
Public Class CLS_EBOOKCAPTURA_DATAGRIDVIEW
    Inherits DataGridView

    Public Property Fields As CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
    Public Property DocumentUI As CLS_Book_Document
    Public Property BookId As Integer

    ''' <summary>The documentation of the detail field whose cell is entered (as the header fields' My_Message).</summary>
    Public Event MyControlMessaging(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)

    Protected Overrides Sub OnCellEnter(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellEnter(e)
        If Fields Is Nothing OrElse e.ColumnIndex < 0 Then Return
        For Each f As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In Fields
            If f.FieldName = Columns(e.ColumnIndex).DataPropertyName Then RaiseEvent MyControlMessaging(Me, New LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs(f.Documentation))
        Next
    End Sub

    Public Sub LoadColumns(ByVal Detail As DataTable)
        AutoGenerateColumns = False
        Columns.Clear()
        If Fields IsNot Nothing Then
            For Each f As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In Fields
                If f.Hide OrElse (Detail IsNot Nothing AndAlso Not Detail.Columns.Contains(f.FieldName)) Then Continue For
                Dim col As New DataGridViewTextBoxColumn()
                col.Name = f.FieldName
                col.DataPropertyName = f.FieldName
                col.HeaderText = f.Description
                col.ReadOnly = f.Read_Only
                Columns.Add(col)
            Next
        End If
        DataSource = Detail
    End Sub
End Class
End Namespace
