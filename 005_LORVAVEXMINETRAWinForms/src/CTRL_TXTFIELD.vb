''' <summary>
''' Wraps a label and a text box, exposing the label's text as FieldPrompt and the text box's text
''' as FieldData.
''' </summary>
Public Class CTRL_TXTFIELD

    Public Property FieldPrompt() As String
        Get
            Return Me.lblFieldDescription.Text
        End Get
        Set(ByVal value As String)
            ' A Nothing value is ignored, so the old text stays.
            If (Not value Is Nothing) Then Me.lblFieldDescription.Text = value
        End Set
    End Property

    Public Property FieldData() As String
        Get
            Return Me.txtFieldData.Text
        End Get
        Set(ByVal value As String)
            If (Not value Is Nothing) Then Me.txtFieldData.Text = value
        End Set
    End Property

End Class
