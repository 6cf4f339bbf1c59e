' Holds one entry of the procedures book: an id, code, name and description, the stored procedure
' to run, whether it runs in interactive mode, and a confirmation message. DataBaseFieldNames
' gives each property's column. The backing fields are Protected, so a derived class can read or
' set them directly without passing through the properties.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ProceduresDbInfo
        ''' <summary>The procedures book (its DAL reads its tables by this name).</summary>
        Public Const BookName As String = "ProceduresDb"

#Region "Definiciones"
        ''' <summary>
        ''' Id is stored in NUM_DOC; every other column shares its property's name.
        ''' </summary>
        Public Class DataBaseFieldNames

            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const StoredProcedure As String = "StoredProcedure"
            Public Const InteractiveMode As String = "InteractiveMode"
            Public Const ConfirmationMessage As String = "ConfirmationMessage"


        End Class
#End Region

#Region "Variables Locales"
        Protected mId As Integer
        ''' <summary>
        ''' The string fields have no initializer, so they read as Nothing rather than empty until
        ''' assigned; test with String.IsNullOrEmpty before using them.
        ''' </summary>
        Protected mCode As String
        Protected mName As String
        Protected mDescription As String
        Protected mStoredProcedure As String
        Protected mInteractiveMode As Boolean
        Protected mConfirmationMessage As String

#End Region

#Region "Propiedades"

        Public Property Id As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property

        Public Property Code As String
            Get
                Return mCode
            End Get
            Set(ByVal value As String)
                mCode = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
            End Set
        End Property

        Public Property StoredProcedure As String
            Get
                Return mStoredProcedure
            End Get
            Set(ByVal value As String)
                mStoredProcedure = value
            End Set
        End Property

        ''' <summary>
        ''' InteractiveMode defaults to False for a new instance.
        ''' </summary>
        Public Property InteractiveMode As Boolean
            Get
                Return mInteractiveMode
            End Get
            Set(ByVal value As Boolean)
                mInteractiveMode = value
            End Set
        End Property

        ''' <summary>
        ''' The property name ConfirmationMenssage differs from the field mConfirmationMessage and
        ''' the column constant ConfirmationMessage, so binding or reflection must use this exact
        ''' property name.
        ''' </summary>
        Public Property ConfirmationMenssage As String
            Get
                Return mConfirmationMessage
            End Get
            Set(ByVal value As String)
                mConfirmationMessage = value
            End Set
        End Property

#End Region

    End Class
End Namespace
