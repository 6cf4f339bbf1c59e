Namespace Common.DataLayer
    ''' <summary>
    ''' One condition of a simple book query: how it joins the conditions before it, the column, the
    ''' comparison and the value (used by CLS_Book_Document.Binding, and read by
    ''' Functions.GetSimpleQueryTable, which sends the value as a parameter).
    ''' </summary>
    Public Class CLS_GENERAL_FILTER
        Public Enum JoinFilterOperator
            [And]
            [Or]
        End Enum

        Public Enum Comparators
            Equals
            Higher
            Lower
        End Enum

        Public Property JoinOperator As JoinFilterOperator
        Public Property FieldName As String
        Public Property Comparator As Comparators
        Public Property Value As Object

        Public Sub New(ByVal JoinOperator As JoinFilterOperator, ByVal FieldName As String, ByVal Comparator As Comparators, ByVal Value As Object)
            Me.JoinOperator = JoinOperator
            Me.FieldName = FieldName
            Me.Comparator = Comparator
            Me.Value = Value
        End Sub

        ''' <summary>The SQL operator of the comparison.</summary>
        Public Function SqlOperator() As String
            Select Case Comparator
                Case Comparators.Higher
                    Return ">"
                Case Comparators.Lower
                    Return "<"
                Case Else
                    Return "="
            End Select
        End Function
    End Class
End Namespace
