''' <summary>
''' Splits the text on a delimiter (a tab unless changed) and returns its fields in order, one per
''' call, giving an empty string once all are read.
''' </summary>
Public NotInheritable Class TokenReader
	Private _text As String
	Private _index As Integer
	Private _delimiter As String = vbTab
	Private _tokens() As String

	Public Sub New()

	End Sub

	Public Sub SetText(ByVal value As String)
		_text = value
		' Re-splits the new text with whichever delimiter is currently set.
		SetDelimiter(_delimiter)
	End Sub

	Public Sub SetDelimiter(ByVal value As String)
		_delimiter = value
		_tokens = Split(_text, value)
		' Re-splitting restarts reading at the first field.
		_index = -1
	End Sub

	Public Function NextToken() As String
		Dim token As String

		If (_index < UBound(_tokens)) Then
			_index += 1
			token = _tokens(_index)
		Else
			token = String.Empty
		End If

		NextToken = token
	End Function
End Class
