' Holds the details of one database connection: program and section names, engine kind, server,
' database and login, each as a plain property with no logic. The nested FieldName class gives the
' text key for each property. A new instance has empty strings everywhere and DatabaseType set to
' SQL.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_DatabaseConnectionInfo

    ''' <summary>
    ''' SQL has the underlying value 0 and MySQL has 1, so a new instance, or one whose DatabaseType
    ''' was never assigned, reads as SQL.
    ''' </summary>
    Public Enum eDatabaseType
        SQL
        MySQL
    End Enum

#Region "Atributos"
    Private _Id As Integer
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property


    ''' <summary>
    ''' Every string field here starts as String.Empty, so reading an unset value gives an empty
    ''' string rather than Nothing.
    ''' </summary>
    Private _ProgramName As String = String.Empty
    Public Property ProgramName() As String
        Get
            Return Me._ProgramName
        End Get
        Set(ByVal value As String)
            Me._ProgramName = value
        End Set
    End Property

    Private _ProgramSectionName As String = String.Empty
    Public Property ProgramSectionName() As String
        Get
            Return Me._ProgramSectionName
        End Get
        Set(ByVal value As String)
            Me._ProgramSectionName = value
        End Set
    End Property

    Private _DatabaseType As eDatabaseType
    Public Property DatabaseType() As eDatabaseType
        Get
            Return Me._DatabaseType
        End Get
        Set(ByVal value As eDatabaseType)
            Me._DatabaseType = value
        End Set
    End Property

    Private _Server As String = String.Empty
    Public Property Server() As String
        Get
            Return Me._Server
        End Get
        Set(ByVal value As String)
            Me._Server = value
        End Set
    End Property

    Private _Database As String = String.Empty
    Public Property Database() As String
        Get
            Return Me._Database
        End Get
        Set(ByVal value As String)
            Me._Database = value
        End Set
    End Property

    Private _UserName As String = String.Empty
    Public Property UserName() As String
        Get
            Return Me._UserName
        End Get
        Set(ByVal value As String)
            Me._UserName = value
        End Set
    End Property

    Private _Password As String = String.Empty
    Public Property Password() As String
        Get
            Return Me._Password
        End Get
        Set(ByVal value As String)
            Me._Password = value
        End Set
    End Property


#End Region

#Region "Inner Class"
    ''' <summary>
    ''' Each value is the name of a property with an "e" in front of it, except Id, which uses
    ''' num_doc. CLS_EmailAttachmentInfo.FieldName uses the same num_doc text for its Id.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const ProgramName As String = "eProgramName"
        Public Const ProgramSectionName As String = "eProgramSectionName"
        Public Const DatabaseType As String = "eDatabaseType"
        Public Const Server As String = "eServer"
        Public Const Database As String = "eDatabase"
        Public Const UserName As String = "eUserName"
        Public Const Password As String = "ePassword"

    End Class
#End Region

End Class
End Namespace
