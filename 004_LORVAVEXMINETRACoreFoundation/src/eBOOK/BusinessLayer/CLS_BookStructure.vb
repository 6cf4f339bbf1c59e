' Describes one book to register: identification code, book configuration, documentation text and
' template. The code and book setters throw on blank values, while documentation and template
' accept anything, including Nothing.
Namespace eBook.BusinessLayer

Public Class CLS_BookStructure

    Private _IdentificationCode As String = String.Empty
    Public Property IdentificationCode() As String
        Get
            Return _IdentificationCode
        End Get
        Set(ByVal value As String)
            ' Whitespace-only codes count as blank: "  " trims to empty and fails the check.
            If value IsNot Nothing AndAlso value.Trim <> String.Empty Then
                _IdentificationCode = value
            Else
                Throw New NullReferenceException(MessageLanguages.MsgError_ModuleCodeVoid)
            End If
        End Set
    End Property

    Private _Book As EntityObjects.CLS_BookInfo
    Public Property Book() As eBook.EntityObjects.CLS_BookInfo
        Get
            Return _Book
        End Get
        Set(ByVal value As eBook.EntityObjects.CLS_BookInfo)
            ' Only the name is checked, and only for null or empty, so a name of spaces passes,
            ' unlike the code check above.
            If value IsNot Nothing AndAlso Not String.IsNullOrEmpty(value.Name) Then
                _Book = value
            Else
                Throw New Exception(MessageLanguages.MsgError_ModuleBookNameVoid)
            End If
        End Set
    End Property

    Private _Template As CLS_Template
    Public Property Template() As CLS_Template
        Get
            Return _Template
        End Get
        Set(ByVal value As CLS_Template)
            _Template = value
        End Set
    End Property

    Private _BookDocumentation As String = String.Empty
    Public Property BookDocumentation() As String
        Get
            Return _BookDocumentation
        End Get
        Set(ByVal value As String)
            _BookDocumentation = value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal Identification_Code As String, ByVal BookCfg As EntityObjects.CLS_BookInfo, ByVal Documentation As String, ByVal TemplateCfg As CLS_Template)
        ' Assigning through the properties runs their validation, so a blank code or an unnamed
        ' book makes the constructor throw before the remaining fields are set.
        IdentificationCode = Identification_Code
        Book = BookCfg
        BookDocumentation = Documentation
        Template = TemplateCfg
    End Sub

End Class
End Namespace
