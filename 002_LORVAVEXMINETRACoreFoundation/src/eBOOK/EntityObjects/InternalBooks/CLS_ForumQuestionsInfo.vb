' Carries a forum question. DataBaseFieldNames names the question's own columns, and
' DataBaseDetailFieldsNames names the Author and Comments columns separately.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ForumQuestionsInfo
        Public Class DataBaseFieldNames
            ''' <summary>
            ''' Unlike the signing entities, the key here maps to a column named Id, not NUM_DOC.
            ''' </summary>
            Public Const Id = "Id"
            Public Const Topic = "Topic"
            Public Const Description = "Description"
            Public Const Subject = "Subject"

        End Class

        Public Class DataBaseDetailFieldsNames
            Public Const Author = "Author"
            Public Const Comments = "Comments"
        End Class
        Public Property Id As Integer
        Public Property Topic As String
        Public Property Description As String
        Public Property Author As String
        Public Property Subject As String
        Public Property Comments As String

    End Class
End Namespace
