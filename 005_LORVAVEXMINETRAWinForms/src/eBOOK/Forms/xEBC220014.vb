' xEBC220014: the free-function dialog of the report wizard xEBR120011 (its one caller).
' It lists the variables (the rows of the table that pass the filter), lets the user
' write a formula over them, naming a variable as [alias], and an alias for the result. On OK, MASKEDFORMULA is the
' text as written and FORMULA the same text with each [alias] replaced by table.field.
Namespace eBook.Forms
    Public Class xEBC220014
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents VariablesListBox As System.Windows.Forms.ListBox
        Friend WithEvents FormulaMemoEdit As DevExpress.XtraEditors.MemoEdit
        Friend WithEvents AliasTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton

        Private ReadOnly variables As New Dictionary(Of String, String)
        Public ReadOnly Property SELECCIONOK As Boolean
        Public ReadOnly Property FORMULA As String = String.Empty
        Public ReadOnly Property MASKEDFORMULA As String = String.Empty

        Public Sub New(ByVal Source As DataTable, ByVal Filter As String, ByVal FieldColumn As String, ByVal AliasColumn As String, ByVal TableColumn As String, ByVal BookAliasColumn As String)
            Me.Text = "Function"
            Me.ClientSize = New Size(480, 320)
            VariablesListBox = New System.Windows.Forms.ListBox() With {.Location = New Point(8, 8), .Size = New Size(200, 270)}
            FormulaMemoEdit = New DevExpress.XtraEditors.MemoEdit() With {.Location = New Point(216, 8), .Size = New Size(256, 200)}
            AliasTextEdit = New DevExpress.XtraEditors.TextEdit() With {.Location = New Point(216, 216), .Width = 256}
            OkButton = New DevExpress.XtraEditors.SimpleButton() With {.Text = "OK", .Location = New Point(316, 288)}
            CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton() With {.Text = "Cancel", .Location = New Point(396, 288)}
            Me.Controls.AddRange(New Control() {VariablesListBox, FormulaMemoEdit, AliasTextEdit, OkButton, CancelSimpleButton})
            For Each row As DataRow In Source.Select(Filter, String.Empty, DataViewRowState.CurrentRows)
                Dim name As String = String.Format("[{0}]", row(AliasColumn).ToString().Trim())
                If Not variables.ContainsKey(name) Then
                    variables.Add(name, String.Format("{0}.{1}", row(TableColumn).ToString().Trim(), row(FieldColumn).ToString().Trim()))
                    VariablesListBox.Items.Add(name)
                End If
            Next
        End Sub

        Private Sub VariablesListBox_DoubleClick(sender As Object, e As EventArgs) Handles VariablesListBox.DoubleClick
            If VariablesListBox.SelectedItem IsNot Nothing Then FormulaMemoEdit.Text &= VariablesListBox.SelectedItem.ToString()
        End Sub

        Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
            _MASKEDFORMULA = FormulaMemoEdit.Text.Trim()
            Dim formulaText As String = _MASKEDFORMULA
            For Each pair As KeyValuePair(Of String, String) In variables
                formulaText = formulaText.Replace(pair.Key, pair.Value)
            Next
            _FORMULA = formulaText
            _SELECCIONOK = True
            Me.Close()
        End Sub

        Private Sub CancelSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelSimpleButton.Click
            Me.Close()
        End Sub
    End Class
End Namespace
