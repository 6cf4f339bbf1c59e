' Holds the plain data classes that the XmlSerializer maps to and from the SOAP messages of an XML
' web service, plus the event-arguments type that carries the outcome of an asynchronous
' DeleteProduct call. Each data class is a set of private backing fields exposed through public
' read-write properties with no logic, so values pass unchanged between the XML and the callers.
' CLS_SuperUserInfo nests an array of CLS_RelGroupUserInfo records, so serializing a user also
' serializes its group links. Results come back through DeleteProductCompletedEventArgs, which
' keeps the raw results array and hands out its first element only after the base class has
' checked for an error or a cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DbMinetraWS

    ''' <summary>
    ''' The XmlType namespace must match the one the service uses for this type, or the serializer
    ''' will not bind incoming elements to this class. DebuggerStepThrough makes the debugger step
    ''' over the accessors below rather than into them. No constructor is declared, so the implicit
    ''' public parameterless one serves the XmlSerializer, which needs one to create instances while
    ''' reading a response.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class CLS_LicenseInfo

        ''' <summary>
        ''' Every backing field keeps its type's default until a setter or the deserializer fills
        ''' it: 0 for numbers, False for flags, Nothing for strings and Date.MinValue for dates. A
        ''' response that lacks an element therefore leaves that default in place.
        ''' </summary>
        Private idField As Integer

        Private serialKeyField As String

        Private clientIdField As Integer

        ''' <summary>
        ''' Dates are plain Date values with no separate time-zone field. Because Date is a value
        ''' type and the class has no matching Specified members, an unset date is still written, as
        ''' Date.MinValue, rather than left out.
        ''' </summary>
        Private creationDateField As Date

        Private expirationDateField As Date

        Private maximumProjectsField As Integer

        Private maximumUsersField As Integer

        Private statusField As eStatus

        Private verificationDateField As Date

        Private licenseTypeField As eType

        Private licenseKeyField As String

        ''' <summary>
        ''' Value-type fields such as this flag are always written, even when never set, so a
        ''' receiver cannot tell an unset False from a deliberate one.
        ''' </summary>
        Private initialField As Boolean

        ''' <summary>
        ''' String fields left as Nothing produce no element in the XML, so on the receiving side
        ''' they come back as Nothing too.
        ''' </summary>
        Private securityCodeField As String

        Private emailField As String

        Private secretQuestionField As String

        Private secretAnswerField As String

        Private isLibraryField As Boolean

        Private libraryNameField As String

        Private commentField As String

        Private isMasterField As Boolean

        Private consecutivoField As Integer

        ''' <summary>
        ''' Properties do no validation or conversion. A setter stores exactly what it receives and
        ''' the getter returns it, so any checks, such as ExpirationDate falling after CreationDate,
        ''' are left to whoever fills the object.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                Me.serialKeyField = value
            End Set
        End Property

        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property

        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property

        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property

        ''' <summary>
        ''' MaximumProjects and MaximumUsers are plain Integers with no bound enforced here, so 0 or
        ''' a negative number is stored unchanged.
        ''' </summary>
        Public Property MaximumProjects() As Integer
            Get
                Return Me.maximumProjectsField
            End Get
            Set
                Me.maximumProjectsField = value
            End Set
        End Property

        Public Property MaximumUsers() As Integer
            Get
                Return Me.maximumUsersField
            End Get
            Set
                Me.maximumUsersField = value
            End Set
        End Property

        ''' <summary>
        ''' Status uses an enum type, which the serializer writes by member name. A numeric value
        ''' that the enum cannot express through its members cannot be written, and serialization of
        ''' the whole object then fails.
        ''' </summary>
        Public Property Status() As eStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property

        Public Property VerificationDate() As Date
            Get
                Return Me.verificationDateField
            End Get
            Set
                Me.verificationDateField = value
            End Set
        End Property

        ''' <summary>
        ''' The same enum rule as Status applies to LicenseType.
        ''' </summary>
        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property

        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property

        Public Property Initial() As Boolean
            Get
                Return Me.initialField
            End Get
            Set
                Me.initialField = value
            End Set
        End Property

        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property SecretQuestion() As String
            Get
                Return Me.secretQuestionField
            End Get
            Set
                Me.secretQuestionField = value
            End Set
        End Property

        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set
                Me.secretAnswerField = value
            End Set
        End Property

        ''' <summary>
        ''' IsLibrary and LibraryName are independent fields, and nothing here clears LibraryName
        ''' when IsLibrary is False. Readers should check the flag before relying on the name.
        ''' </summary>
        Public Property IsLibrary() As Boolean
            Get
                Return Me.isLibraryField
            End Get
            Set
                Me.isLibraryField = value
            End Set
        End Property

        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property

        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        Public Property IsMaster() As Boolean
            Get
                Return Me.isMasterField
            End Get
            Set
                Me.isMasterField = value
            End Set
        End Property

        ''' <summary>
        ''' Consecutivo is stored apart from Id, and no code here keeps the two in step; whatever
        ''' value arrives is kept as is.
        ''' </summary>
        Public Property Consecutivo() As Integer
            Get
                Return Me.consecutivoField
            End Get
            Set
                Me.consecutivoField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Attribute order differs from the class above but has no effect; the same serializable,
    ''' namespace and step-through marks apply.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class CLS_ProductoSatelliteInfo

        Private idField As Integer

        Private nameField As String

        Private versionField As String

        Private descriptionField As String

        ''' <summary>
        ''' URL, ExeFile and Icon are carried as plain strings, and nothing in this class checks
        ''' that they are well formed.
        ''' </summary>
        Private uRLField As String

        Private exeFileField As String

        Private iconField As String

        ''' <summary>
        ''' ExpirationDate and InstallationDate are value types, so both are always present in the
        ''' serialized form, and an unset one appears as Date.MinValue.
        ''' </summary>
        Private expirationDateField As Date

        ''' <summary>
        ''' License is a single string here, not a CLS_LicenseInfo, so no license fields are nested
        ''' when this object is serialized.
        ''' </summary>
        Private licenseField As String

        Private installationDateField As Date

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property

        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property

        Public Property ExeFile() As String
            Get
                Return Me.exeFileField
            End Get
            Set
                Me.exeFileField = value
            End Set
        End Property

        Public Property Icon() As String
            Get
                Return Me.iconField
            End Get
            Set
                Me.iconField = value
            End Set
        End Property

        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property

        Public Property License() As String
            Get
                Return Me.licenseField
            End Get
            Set
                Me.licenseField = value
            End Set
        End Property

        Public Property InstallationDate() As Date
            Get
                Return Me.installationDateField
            End Get
            Set
                Me.installationDateField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Groups connection settings for three stores by prefix: Ebook, Welravia and Password. Each
    ''' group has the same server, user, password and database parts that CLS_SQLConnectionInfo
    ''' holds on its own. Nothing converts between the two types, so code that needs a
    ''' CLS_SQLConnectionInfo must copy the four values across itself.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class CLS_ProjectInfo

        Private idField As Integer

        Private creationDateField As Date

        Private projectNameField As String

        Private projectKeyField As String

        ''' <summary>
        ''' First of the three four-field connection groups; each group is filled and read
        ''' independently.
        ''' </summary>
        Private ebookServerField As String

        Private ebookUserField As String

        Private ebookPasswordField As String

        Private ebookDataBaseField As String

        Private welraviaServerField As String

        Private welraviaUserField As String

        Private welraviaPasswordField As String

        Private welraviaDataBaseField As String

        Private passwordServerField As String

        Private passwordUserField As String

        Private passwordPasswordField As String

        Private passwordDataBaseField As String

        ''' <summary>
        ''' LicenseObjectId and LicenseSerial are kept as strings, and nothing in this class ties
        ''' them to a CLS_LicenseInfo instance.
        ''' </summary>
        Private licenseObjectIdField As String

        Private licenseSerialField As String

        ''' <summary>
        ''' The version is held as a string, so comparing versions needs parsing by the caller. An
        ''' ordinal string comparison would put "10.0" before "9.0", because "1" sorts before "9".
        ''' </summary>
        Private exe_VersionField As String

        ''' <summary>
        ''' As in CLS_LicenseInfo, Consecutivo is a separate integer that nothing here derives from
        ''' Id.
        ''' </summary>
        Private consecutivoField As Integer

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property

        Public Property ProjectName() As String
            Get
                Return Me.projectNameField
            End Get
            Set
                Me.projectNameField = value
            End Set
        End Property

        Public Property ProjectKey() As String
            Get
                Return Me.projectKeyField
            End Get
            Set
                Me.projectKeyField = value
            End Set
        End Property

        Public Property EbookServer() As String
            Get
                Return Me.ebookServerField
            End Get
            Set
                Me.ebookServerField = value
            End Set
        End Property

        Public Property EbookUser() As String
            Get
                Return Me.ebookUserField
            End Get
            Set
                Me.ebookUserField = value
            End Set
        End Property

        Public Property EbookPassword() As String
            Get
                Return Me.ebookPasswordField
            End Get
            Set
                Me.ebookPasswordField = value
            End Set
        End Property

        Public Property EbookDataBase() As String
            Get
                Return Me.ebookDataBaseField
            End Get
            Set
                Me.ebookDataBaseField = value
            End Set
        End Property

        Public Property WelraviaServer() As String
            Get
                Return Me.welraviaServerField
            End Get
            Set
                Me.welraviaServerField = value
            End Set
        End Property

        Public Property WelraviaUser() As String
            Get
                Return Me.welraviaUserField
            End Get
            Set
                Me.welraviaUserField = value
            End Set
        End Property

        Public Property WelraviaPassword() As String
            Get
                Return Me.welraviaPasswordField
            End Get
            Set
                Me.welraviaPasswordField = value
            End Set
        End Property

        Public Property WelraviaDataBase() As String
            Get
                Return Me.welraviaDataBaseField
            End Get
            Set
                Me.welraviaDataBaseField = value
            End Set
        End Property

        Public Property PasswordServer() As String
            Get
                Return Me.passwordServerField
            End Get
            Set
                Me.passwordServerField = value
            End Set
        End Property

        Public Property PasswordUser() As String
            Get
                Return Me.passwordUserField
            End Get
            Set
                Me.passwordUserField = value
            End Set
        End Property

        Public Property PasswordPassword() As String
            Get
                Return Me.passwordPasswordField
            End Get
            Set
                Me.passwordPasswordField = value
            End Set
        End Property

        Public Property PasswordDataBase() As String
            Get
                Return Me.passwordDataBaseField
            End Get
            Set
                Me.passwordDataBaseField = value
            End Set
        End Property

        Public Property LicenseObjectId() As String
            Get
                Return Me.licenseObjectIdField
            End Get
            Set
                Me.licenseObjectIdField = value
            End Set
        End Property

        Public Property LicenseSerial() As String
            Get
                Return Me.licenseSerialField
            End Get
            Set
                Me.licenseSerialField = value
            End Set
        End Property

        Public Property Exe_Version() As String
            Get
                Return Me.exe_VersionField
            End Get
            Set
                Me.exe_VersionField = value
            End Set
        End Property

        Public Property Consecutivo() As Integer
            Get
                Return Me.consecutivoField
            End Get
            Set
                Me.consecutivoField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' One record linking a user to a group. CLS_SuperUserInfo.MemberOf holds an array of these, so
    ''' each one is serialized inside the owning user's XML.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class CLS_RelGroupUserInfo

        ''' <summary>
        ''' Id is a Long while GroupId, UserId and CreateUser are Integers. A receiver that keeps Id
        ''' in a 32-bit variable would overflow for values above 2,147,483,647.
        ''' </summary>
        Private idField As Long

        Private groupIdField As Integer

        Private userIdField As Integer

        ''' <summary>
        ''' Estado follows the same enum rule as CLS_LicenseInfo.Status. A value that its enum
        ''' cannot express by member names makes serialization fail.
        ''' </summary>
        Private estadoField As Estados

        ''' <summary>
        ''' Being a Date, CreateDate is always written, and it goes out as Date.MinValue if never
        ''' set.
        ''' </summary>
        Private createDateField As Date

        Private createUserField As Integer

        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property

        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property

        Public Property Estado() As Estados
            Get
                Return Me.estadoField
            End Get
            Set
                Me.estadoField = value
            End Set
        End Property

        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property

        Public Property CreateUser() As Integer
            Get
                Return Me.createUserField
            End Get
            Set
                Me.createUserField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Carries only the four parts of a connection. Building a connection string from them is left
    ''' to the caller, and no value is escaped or checked here.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class CLS_SQLConnectionInfo

        Private serverField As String

        Private userNameField As String

        Private passwordField As String

        Private databaseField As String

        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property

        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property Database() As String
            Get
                Return Me.databaseField
            End Get
            Set
                Me.databaseField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Describes a user together with their group links. The XmlSerializer walks into MemberOf and
    ''' writes each nested CLS_RelGroupUserInfo with that class's own rules.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class CLS_SuperUserInfo

        Private idField As Integer

        Private initialsField As String

        Private nameField As String

        Private loginField As String

        Private passwordField As String

        Private positionIdField As Integer

        Private levelField As Integer

        ''' <summary>
        ''' InitialDay and FinalDay are Shorts, limited to -32,768 through 32,767. Assigning a
        ''' larger Integer in checked VB code throws OverflowException before the setter runs.
        ''' </summary>
        Private initialDayField As Short

        Private finalDayField As Short

        ''' <summary>
        ''' InitialHour and FinalHour are full Date values, so the serializer writes both their date
        ''' and their time parts.
        ''' </summary>
        Private initialHourField As Date

        Private finalHourField As Date

        Private daysField As String

        Private emailField As String

        Private codeField As String

        ''' <summary>
        ''' ChiefId is a plain Integer, and no lookup or check against Id is made here.
        ''' </summary>
        Private chiefIdField As Integer

        Private useMailField As Boolean

        ''' <summary>
        ''' The default is Nothing, not an empty array, so code that loops over MemberOf must test
        ''' for Nothing first. When set, the serializer writes a wrapper element with one child per
        ''' entry.
        ''' </summary>
        Private memberOfField() As CLS_RelGroupUserInfo

        Private telefonoField As String

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Initials() As String
            Get
                Return Me.initialsField
            End Get
            Set
                Me.initialsField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property PositionId() As Integer
            Get
                Return Me.positionIdField
            End Get
            Set
                Me.positionIdField = value
            End Set
        End Property

        Public Property Level() As Integer
            Get
                Return Me.levelField
            End Get
            Set
                Me.levelField = value
            End Set
        End Property

        Public Property InitialDay() As Short
            Get
                Return Me.initialDayField
            End Get
            Set
                Me.initialDayField = value
            End Set
        End Property

        Public Property FinalDay() As Short
            Get
                Return Me.finalDayField
            End Get
            Set
                Me.finalDayField = value
            End Set
        End Property

        Public Property InitialHour() As Date
            Get
                Return Me.initialHourField
            End Get
            Set
                Me.initialHourField = value
            End Set
        End Property

        Public Property FinalHour() As Date
            Get
                Return Me.finalHourField
            End Get
            Set
                Me.finalHourField = value
            End Set
        End Property

        Public Property Days() As String
            Get
                Return Me.daysField
            End Get
            Set
                Me.daysField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property

        Public Property ChiefId() As Integer
            Get
                Return Me.chiefIdField
            End Get
            Set
                Me.chiefIdField = value
            End Set
        End Property

        Public Property UseMail() As Boolean
            Get
                Return Me.useMailField
            End Get
            Set
                Me.useMailField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array itself, not a copy, so changing an element through
        ''' it changes this object. Changing how many entries there are means assigning a new array
        ''' through the setter.
        ''' </summary>
        Public Property MemberOf() As CLS_RelGroupUserInfo()
            Get
                Return Me.memberOfField
            End Get
            Set
                Me.memberOfField = value
            End Set
        End Property

        Public Property Telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                Me.telefonoField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Built when an asynchronous DeleteProduct operation finishes and handed to its completion
    ''' handler. The outcome is read through Result, which first consults the error and cancel state
    ''' kept by AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class DeleteProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Hidden from debugger variable windows, so the only way to see the value while debugging
        ''' is through Result, which runs the error check first.
        ''' </summary>
        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create it. The base constructor
        ''' stores the exception, cancel flag and user state that RaiseExceptionIfNecessary later
        ''' inspects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as given, without copying, and only its first slot is ever read.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Throws instead of returning when the call failed or was cancelled. A handler should
        ''' check Error and Cancelled first, or catch the exception.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                ' If Error is set, this throws a TargetInvocationException wrapping it. If
                ' Cancelled is True, it throws InvalidOperationException. Otherwise it returns,
                ' and the result can be read.
                Me.RaiseExceptionIfNecessary()
                ' The first slot holds the operation's return value, so for results {7} this
                ' returns 7. CType also converts a boxed Long such as 7L, but a value outside
                ' Integer's range throws OverflowException.
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

End Namespace
