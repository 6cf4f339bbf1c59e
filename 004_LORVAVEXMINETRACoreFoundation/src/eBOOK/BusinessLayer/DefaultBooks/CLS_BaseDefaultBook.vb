Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Base class of the default books. CLS_Book.VerifyDefaultBookHelps creates every class that
    ''' derives directly from it and, for the one whose BookDefinition names the book, runs
    ''' RunEventPostCreation, which verifies the helps of the book's fields.
    ''' </summary>
    Public MustInherit Class CLS_BaseDefaultBook
        Public Const BookName As String = ""

        Public MustOverride ReadOnly Property Book_Name As String

        Public MustOverride Sub VerifyHelpinFields()

        Public ReadOnly Property BookDefinition As eBook.EntityObjects.CLS_BookInfo
            Get
                Return New eBook.EntityObjects.CLS_BookInfo With {.Name = Book_Name}
            End Get
        End Property

        Public Sub RunEventPostCreation()
            VerifyHelpinFields()
        End Sub
    End Class
End Namespace
