Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Base class of the internal book classes. Each book names itself through BookName and gives
    ''' its own shared GetTemplateFieldStruct; the classes that take part in the startup verification
    ''' also implement InternalBooks.IInternalBook.
    ''' </summary>
    Public Class CLS_InternalBook
        Public Overridable ReadOnly Property BookName As String
            Get
                Return String.Empty
            End Get
        End Property
    End Class
End Namespace
