Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' The groups the command buttons are filed under (CLS_ButtonInfo.GroupKey). No file names a
    ''' book of groups, so the groups are the distinct keys that the buttons of the iProcess book carry.
    ''' </summary>
    Public Class CLS_ButtonsGroup_BAL

        Public Function GetAllGroups() As List(Of EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            Dim result As New List(Of EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            Dim buttons = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.FindBy(New EntityObjects.InternalBooks.CLS_ButtonInfo())
            If buttons Is Nothing Then Return result
            For Each button In buttons
                Dim key As String = button.GroupKey
                If Not String.IsNullOrWhiteSpace(key) AndAlso Not result.Exists(Function(g) String.Equals(g.Clave, key, StringComparison.OrdinalIgnoreCase)) Then
                    result.Add(New EntityObjects.InternalBooks.CLS_ButtonsGroup_Info With {.Id = result.Count + 1, .Clave = key, .Nombre = key})
                End If
            Next
            Return result
        End Function

    End Class
End Namespace
