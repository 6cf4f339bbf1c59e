' Holds a forum topic name, mapped to the Topic column.
Namespace eBook.EntityObjects.InternalBooks


    Public Class CLS_ForumTopicInfo
        Public Class FieldName
            Public Const Topic = "Topic"
        End Class

        Public Property Topic As String
    End Class
End Namespace
