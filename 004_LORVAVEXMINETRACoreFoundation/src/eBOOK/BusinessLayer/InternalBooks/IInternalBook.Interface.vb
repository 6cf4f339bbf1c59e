Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' The common interface of the internal books. CLS_Book_Verification.ExecuteBookVerification finds
    ''' every public class of this assembly that implements it and verifies or creates its book from
    ''' these members.
    ''' </summary>
    Public Interface IInternalBook
        ReadOnly Property BookName As String
        ReadOnly Property BookDescription As String
        ReadOnly Property Version As String
        ReadOnly Property FixedHeaderTable As Boolean
        Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
    End Interface
End Namespace
