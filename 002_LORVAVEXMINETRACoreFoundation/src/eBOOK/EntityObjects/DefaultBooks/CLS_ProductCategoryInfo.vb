' Holds one category record. The constructor sets the text fields to empty strings, sets ParentId
' to -1 and sets IsActive to True. Id keeps Integer's default of 0. FieldName pairs each property
' with its column name.
Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_ProductCategoryInfo
        Public Sub New()
            _Code = String.Empty
            _Name = String.Empty
            _Description = String.Empty
            ' ParentId starts at -1 rather than 0, so a new object's parent value differs from
            ' Id's starting value of 0.
            _ParentId = -1
            _IsActive = True
        End Sub

        ''' <summary>
        ''' Id uses NUM_DOC, the same column name CLS_SaldoInfo gives its Id.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code01"
            Public Const Name As String = "Name01"
            Public Const Description As String = "Description01"
            Public Const Parent As String = "Parent01"
            Public Const IsActive As String = "IsActive01"
        End Class

        Public Property Id() As Integer


        Public Property Code() As String

        Public Property Name() As String

        Public Property Description() As String

        Public Property ParentId() As Integer

        Public Property IsActive() As Boolean

    End Class

End Namespace
