' Describes one uploaded file as a serializable record: its name, size, raw bytes, upload time and
' content type, plus the book id, section type, row id, user initials and field name it is filed
' under. Each public property reads or writes one protected field with no checks, and derived
' classes may reach the fields directly.
Namespace eBook.EntityObjects
    <Serializable()>
    Public Class CLS_FileFieldAttachInfo

        ''' <summary>
        ''' Because these fields are Protected, a derived class can change them without going
        ''' through the properties. Such a class needs its own Serializable attribute, since the
        ''' attribute is not inherited.
        ''' </summary>
        Protected m_Id As Integer
        Protected m_FileName As String = String.Empty
        ''' <summary>
        ''' This size is a Double, unlike the Integer size in CLS_FileAttachInfo, so copying a size
        ''' between the two classes needs a conversion.
        ''' </summary>
        Protected m_FileSize As Double
        Protected m_FileData As Byte()
        ''' <summary>
        ''' With no initializer, this field holds DateTime.MinValue until set, while FileData starts
        ''' as Nothing.
        ''' </summary>
        Protected m_UploadDate As DateTime
        Protected m_ContentType As String = String.Empty
        Protected m_BookId As Integer
        Protected m_SectionType As String = String.Empty
        Protected m_RowId As Integer
        Protected m_UserInitials As String = String.Empty
        Protected m_FieldName As String = String.Empty

        Public Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
            Set(ByVal Value As Integer)
                Me.m_Id = Value
            End Set
        End Property

        Public Property FileName() As String
            Get
                Return Me.m_FileName
            End Get
            Set(ByVal Value As String)
                Me.m_FileName = Value
            End Set
        End Property

        Public Property FileSize() As Double
            Get
                Return Me.m_FileSize
            End Get
            Set(ByVal Value As Double)
                Me.m_FileSize = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored array itself, not a copy, and the setter keeps the
        ''' caller's array, so edits to it on either side show in this object.
        ''' </summary>
        Public Property FileData() As Byte()
            Get
                Return Me.m_FileData
            End Get
            Set(ByVal Value As Byte())
                Me.m_FileData = Value
            End Set
        End Property

        Public Property UploadDate() As DateTime
            Get
                Return Me.m_UploadDate
            End Get
            Set(ByVal Value As DateTime)
                Me.m_UploadDate = Value
            End Set
        End Property

        Public Property ContentType() As String
            Get
                Return Me.m_ContentType
            End Get
            Set(ByVal Value As String)
                Me.m_ContentType = Value
            End Set
        End Property

        Public Property BookId() As Integer
            Get
                Return Me.m_BookId
            End Get
            Set(ByVal Value As Integer)
                Me.m_BookId = Value
            End Set
        End Property

        Public Property SectionType() As String
            Get
                Return Me.m_SectionType
            End Get
            Set(ByVal Value As String)
                Me.m_SectionType = Value
            End Set
        End Property

        Public Property RowId() As Integer
            Get
                Return Me.m_RowId
            End Get
            Set(ByVal Value As Integer)
                Me.m_RowId = Value
            End Set
        End Property

        Public Property UserInitials() As String
            Get
                Return Me.m_UserInitials
            End Get
            Set(ByVal Value As String)
                Me.m_UserInitials = Value
            End Set
        End Property

        Public Property FieldName() As String
            Get
                Return Me.m_FieldName
            End Get
            Set(ByVal Value As String)
                Me.m_FieldName = Value
            End Set
        End Property

    End Class
End Namespace
