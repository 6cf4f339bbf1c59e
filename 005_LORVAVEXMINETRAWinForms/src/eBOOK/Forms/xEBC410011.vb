' xEBC410011: the filter dialog that xEBC140015 and xEBC440013 open over a template's fields (in no part).
' Written from its callers: they hand it Fields, AllowVariableFilters and UseBrackets, and read FilterString
' after OK. The person picks a field, an operator and a value; each Add joins one condition to the filter.
Namespace eBook.Forms
    Public Class xEBC410011
        Inherits System.Windows.Forms.Form

        Friend WithEvents FieldComboBox As New System.Windows.Forms.ComboBox
        Friend WithEvents OperatorComboBox As New System.Windows.Forms.ComboBox
        Friend WithEvents ValueTextBox As New System.Windows.Forms.TextBox
        Friend WithEvents UnionComboBox As New System.Windows.Forms.ComboBox
        Friend WithEvents AddButton As New System.Windows.Forms.Button
        Friend WithEvents FilterTextBox As New System.Windows.Forms.TextBox
        Friend WithEvents OkButton As New System.Windows.Forms.Button
        Friend WithEvents CancelButton_ As New System.Windows.Forms.Button

        Private _Fields As CLS_Template_Field_Collection

        Public Property AllowVariableFilters() As Boolean
        Public Property UseBrackets() As Boolean

        Public Sub New()
            Text = "Filter"
            ClientSize = New Size(520, 240)
            FieldComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            FieldComboBox.SetBounds(8, 8, 200, 21)
            OperatorComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            OperatorComboBox.Items.AddRange(New Object() {"=", "<>", ">", ">=", "<", "<=", "LIKE"})
            OperatorComboBox.SelectedIndex = 0
            OperatorComboBox.SetBounds(214, 8, 60, 21)
            ValueTextBox.SetBounds(280, 8, 150, 21)
            UnionComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            UnionComboBox.Items.AddRange(New Object() {"AND", "OR"})
            UnionComboBox.SelectedIndex = 0
            UnionComboBox.SetBounds(436, 8, 76, 21)
            AddButton.Text = "Add"
            AddButton.SetBounds(8, 36, 80, 24)
            FilterTextBox.Multiline = True
            FilterTextBox.SetBounds(8, 66, 504, 130)
            OkButton.Text = "OK"
            OkButton.DialogResult = DialogResult.OK
            OkButton.SetBounds(352, 204, 76, 26)
            CancelButton_.Text = "Cancel"
            CancelButton_.DialogResult = DialogResult.Cancel
            CancelButton_.SetBounds(436, 204, 76, 26)
            Controls.AddRange(New Control() {FieldComboBox, OperatorComboBox, ValueTextBox, UnionComboBox, AddButton, FilterTextBox, OkButton, CancelButton_})
            AcceptButton = OkButton
            CancelButton = CancelButton_
        End Sub

        ''' <summary>The fields offered for the conditions, by field name.</summary>
        Public Property Fields() As CLS_Template_Field_Collection
            Get
                Return _Fields
            End Get
            Set(value As CLS_Template_Field_Collection)
                _Fields = value
                FieldComboBox.Items.Clear()
                If value IsNot Nothing Then
                    For i As Integer = 0 To value.Count - 1
                        FieldComboBox.Items.Add(value(i).FieldName)
                    Next
                End If
                If FieldComboBox.Items.Count > 0 Then FieldComboBox.SelectedIndex = 0
            End Set
        End Property

        ''' <summary>The conditions joined so far.</summary>
        Public Property FilterString() As String
            Get
                Return FilterTextBox.Text
            End Get
            Set(value As String)
                FilterTextBox.Text = value
            End Set
        End Property

        ''' <summary>Joins one condition (field, operator, quoted value) to the filter.</summary>
        Public Sub AddCondition(ByVal fieldName As String, ByVal compareOperator As String, ByVal value As String, ByVal union As String)
            Dim field As String = If(UseBrackets, "[" & fieldName & "]", fieldName)
            Dim condition As String = field & " " & compareOperator & " '" & value.Replace("'", "''") & "'"
            FilterString = If(FilterString.Trim = String.Empty, condition, FilterString.Trim & " " & union & " " & condition)
        End Sub

        Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
            If FieldComboBox.SelectedItem Is Nothing Then Exit Sub
            AddCondition(CStr(FieldComboBox.SelectedItem), CStr(OperatorComboBox.SelectedItem), ValueTextBox.Text, CStr(UnionComboBox.SelectedItem))
        End Sub
    End Class
End Namespace
