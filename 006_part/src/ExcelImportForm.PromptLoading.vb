Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ExcelImportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These handlers fill five settings slots on the form from a configuration table, start an
    ''' external process with a formatted argument, and set or clear a status label.
    ''' LoadConfigValues reads its lookup key from the input box's Tag, not its text, so that Tag
    ''' must hold a value CInt accepts. Each table row is routed to one pair of boxes by its slot
    ''' number from 1 to 5. ShowStatusMessage and ClearStatusLabel write the same label, so
    ''' whichever ran last decides what it shows.
    ''' </summary>
    Private Sub LoadConfigValues(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Blank or whitespace-only input returns early and leaves every slot box as it was.
        If GetInputTextBox().Text.Trim.Length = 0 Then Exit Sub

        Dim dt As DataTable = CLS_CONFIGIMPORTEXCEL.getConfigTable2(CInt(GetInputTextBox().Tag))
        Dim I As Integer

        ' The loop counts from 1, so each row is read at index I - 1. Rows whose slot value is not
        ' 1 to 5 are skipped. A later row with a slot number already seen overwrites the earlier
        ' one.
        For I = 1 To dt.Rows.Count
            If CDbl(dt.Rows(I - 1).Item(StringResources.a(-439581620)).ToString) = 1 Then
                GetTextBox23().Text = dt.Rows(I - 1).Item(StringResources.a(-439614610)).ToString.Trim
                GetTextBox25().Tag = dt.Rows(I - 1).Item(StringResources.a(-439581604)).ToString.Trim
                ' The id stays in the Tag, while the Text is replaced by the trimmed DESCRIP of
                ' the CLS_TAB_EST built from that id. For example, a row with slot 2 fills
                ' TextBox29 and TextBox27 instead.
                Dim eqp As New CLS_TAB_EST(CInt(GetTextBox25().Tag))
                GetTextBox25().Text = eqp.DESCRIP.Trim
            End If

            If CDbl(dt.Rows(I - 1).Item(StringResources.a(-439581620)).ToString) = 2 Then
                GetTextBox29().Text = dt.Rows(I - 1).Item(StringResources.a(-439614610)).ToString.Trim
                GetTextBox27().Tag = dt.Rows(I - 1).Item(StringResources.a(-439581604)).ToString.Trim
                Dim eqp As New CLS_TAB_EST(CInt(GetTextBox27().Tag))
                GetTextBox27().Text = eqp.DESCRIP.Trim
            End If

            If CDbl(dt.Rows(I - 1).Item(StringResources.a(-439581620)).ToString) = 3 Then
                GetTextBox34().Text = dt.Rows(I - 1).Item(StringResources.a(-439614610)).ToString.Trim
                GetTextBox32().Tag = dt.Rows(I - 1).Item(StringResources.a(-439581604)).ToString.Trim
                Dim eqp As New CLS_TAB_EST(CInt(GetTextBox32().Tag))
                GetTextBox32().Text = eqp.DESCRIP.Trim
            End If

            If CDbl(dt.Rows(I - 1).Item(StringResources.a(-439581620)).ToString) = 4 Then
                GetTextBox39().Text = dt.Rows(I - 1).Item(StringResources.a(-439614610)).ToString.Trim
                GetTextBox37().Tag = dt.Rows(I - 1).Item(StringResources.a(-439581604)).ToString.Trim
                Dim eqp As New CLS_TAB_EST(CInt(GetTextBox37().Tag))
                GetTextBox37().Text = eqp.DESCRIP.Trim
            End If

            If CDbl(dt.Rows(I - 1).Item(StringResources.a(-439581620)).ToString) = 5 Then
                GetTextBox44().Text = dt.Rows(I - 1).Item(StringResources.a(-439614610)).ToString.Trim
                GetTextBox42().Tag = dt.Rows(I - 1).Item(StringResources.a(-439581604)).ToString.Trim
                Dim eqp As New CLS_TAB_EST(CInt(GetTextBox42().Tag))
                GetTextBox42().Text = eqp.DESCRIP.Trim
            End If
        Next
    End Sub

    Private Sub OpenSupportMail(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The format string receives the product name and this form's Name, in that order.
        Dim str As String = String.Format(StringResources.a(-439581558), AppResources.GetProductName(), Name)
        System.Diagnostics.Process.Start(StringResources.a(-439581476), str)
    End Sub

    Private Sub ShowStatusMessage(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.GetLabel46().Text = StringResources.a(-439581521)
    End Sub

    Private Sub ClearStatusLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This undoes ShowStatusMessage by emptying the same label.
        Me.GetLabel46().Text = String.Empty
    End Sub
End Class
