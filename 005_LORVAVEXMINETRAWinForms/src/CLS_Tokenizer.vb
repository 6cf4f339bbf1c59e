''' <summary>
''' Splits a string and hands the pieces out one per call. init stores the text and splits it on
''' commas. setSeparator splits it again and rewinds. nextToken returns the next piece, or an empty
''' string after the last one.
''' </summary>
Public Class CLS_Tokenizer
    Private s, separator As String
    Private current As Integer
    Private words As String()

    Public Sub New()
        MyBase.New()
        separator = ","
    End Sub

    Public Sub init(ByVal st As String)
        s = st
        setSeparator(",")
    End Sub

    Public Sub setSeparator(ByVal sp As String)
        separator = sp
        words = Split(s, sp)
        current = -1
    End Sub

    Public Function nextToken() As String
        If current < UBound(words) Then
            current = current + 1
            Return words(current)
        Else
            Return String.Empty
        End If
    End Function
End Class
