' Declares the data types that a SOAP web-service client sends and receives for licenses, credit
' movements and clients, plus a header that carries a user name and password with requests. Each
' class is a plain holder: every property reads or writes its private field with no checks,
' conversion or change notification. Validation and consistency between fields therefore lie with
' whoever fills or consumes the objects. XmlSerializer maps the public read-write properties to
' XML elements in one shared namespace, and Serializable also allows binary serialization.
' AuthSoapHd derives from SoapHeader so it can travel in the SOAP Header of a request.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraLicenseService
    
    ''' <summary>
    ''' License record. XmlSerializer writes each property as a child element named after the
    ''' property, in declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_LicenseInfo
        
        Private idField As Integer
        
        Private serialKeyField As String
        
        Private clientIdField As Integer
        
        ''' <summary>
        ''' Date fields are value types, so when the element is absent they stay at Date.MinValue
        ''' rather than Nothing. Callers can only detect a missing date by comparing against that
        ''' value.
        ''' </summary>
        Private creationDateField As Date
        
        Private expirationDateField As Date
        
        Private maximumProjectsField As Integer
        
        Private maximumUsersField As Integer
        
        ''' <summary>
        ''' XmlSerializer writes and reads enum fields by member name. A value or name not defined
        ''' in eStatus makes serialization or deserialization fail instead of passing through.
        ''' </summary>
        Private statusField As eStatus
        
        Private verificationDateField As Date
        
        Private licenseTypeField As eType
        
        Private licenseKeyField As String
        
        ''' <summary>
        ''' Boolean fields default to False when their element is absent, so a missing element
        ''' cannot be told apart from an explicit False.
        ''' </summary>
        Private hasNeverBeenUsedField As Boolean
        
        Private securityCodeField As String
        
        Private emailField As String
        
        Private secretQuestionField As String
        
        Private secretAnswerField As String
        
        Private isLibraryField As Boolean
        
        Private libraryNameField As String
        
        Private commentField As String
        
        Private isMasterField As Boolean
        
        Private clientTypeField As eClientType
        
        ''' <summary>
        ''' Setters store whatever they receive. Nothing relates one field to another, so an
        ''' ExpirationDate earlier than CreationDate, or a negative MaximumUsers, is accepted as is.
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
        
        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' SerialKey, LicenseKey and SecurityCode are independent strings, so setting one does not
        ''' derive or update the others.
        ''' </summary>
        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property
        
        Public Property HasNeverBeenUsed() As Boolean
            Get
                Return Me.hasNeverBeenUsedField
            End Get
            Set
                Me.hasNeverBeenUsedField = value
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
        
        ''' <summary>
        ''' SecretAnswer and SecretQuestion are kept as given, with no hashing or trimming here. A
        ''' comparison elsewhere sees exactly the text that was set.
        ''' </summary>
        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set
                Me.secretAnswerField = value
            End Set
        End Property
        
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
        ''' ClientType uses the same enum as CLS_ClientInfo.ClientType, so values copied between the
        ''' two records need no conversion.
        ''' </summary>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                Me.clientTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record pairing Cargo and Credito amounts with license and product ids, a reference, an
    ''' origin and a user string, plus descriptions of the license and product.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_FoliosControlInfo
        
        Private idField As Integer
        
        ''' <summary>
        ''' IdLicencia, IdProducto and OrderId are Single, which holds every integer exactly only up
        ''' to 16,777,216 (2^24). Beyond that, neighbouring ids collapse, for example 16,777,217
        ''' reads back as 16,777,216.
        ''' </summary>
        Private idLicenciaField As Single
        
        Private idProductoField As Single
        
        ''' <summary>
        ''' Cargo and Credito are also Single, with about seven significant digits in binary. A
        ''' decimal amount such as 0.1 is held only approximately, and larger amounts lose their
        ''' cents.
        ''' </summary>
        Private cargoField As Single
        
        Private creditoField As Single
        
        Private referenciaField As String
        
        Private origenField As String
        
        Private usrMovimientoField As String
        
        Private orderIdField As Single
        
        Private descLicenciaField As String
        
        Private descProductoField As String
        
        ''' <summary>
        ''' No element name is overridden, so this property serializes as "id" with a lowercase
        ''' first letter while the other members start in uppercase. The remote side must use the
        ''' same spelling.
        ''' </summary>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property IdLicencia() As Single
            Get
                Return Me.idLicenciaField
            End Get
            Set
                Me.idLicenciaField = value
            End Set
        End Property
        
        Public Property IdProducto() As Single
            Get
                Return Me.idProductoField
            End Get
            Set
                Me.idProductoField = value
            End Set
        End Property
        
        Public Property Cargo() As Single
            Get
                Return Me.cargoField
            End Get
            Set
                Me.cargoField = value
            End Set
        End Property
        
        Public Property Credito() As Single
            Get
                Return Me.creditoField
            End Get
            Set
                Me.creditoField = value
            End Set
        End Property
        
        Public Property Referencia() As String
            Get
                Return Me.referenciaField
            End Get
            Set
                Me.referenciaField = value
            End Set
        End Property
        
        Public Property Origen() As String
            Get
                Return Me.origenField
            End Get
            Set
                Me.origenField = value
            End Set
        End Property
        
        Public Property UsrMovimiento() As String
            Get
                Return Me.usrMovimientoField
            End Get
            Set
                Me.usrMovimientoField = value
            End Set
        End Property
        
        Public Property OrderId() As Single
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DescLicencia and DescProducto are plain strings carried alongside the ids. Nothing here
        ''' checks that they match IdLicencia or IdProducto.
        ''' </summary>
        Public Property DescLicencia() As String
            Get
                Return Me.descLicenciaField
            End Get
            Set
                Me.descLicenciaField = value
            End Set
        End Property
        
        Public Property DescProducto() As String
            Get
                Return Me.descProductoField
            End Get
            Set
                Me.descProductoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Client record. Id and ParentId are plain Integers with no link enforced here, and an absent
    ''' element leaves either at 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ClientInfo
        
        Private idField As Integer
        
        Private codeField As String
        
        Private nameField As String
        
        Private addressField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Password is stored and serialized as the text assigned, with no transformation in this
        ''' class.
        ''' </summary>
        Private passwordField As String
        
        Private commentsField As String
        
        ''' <summary>
        ''' CreationDate stays at Date.MinValue when the element is absent, as in CLS_LicenseInfo.
        ''' </summary>
        Private creationDateField As Date
        
        Private parentIdField As Integer
        
        Private clientTypeField As eClientType
        
        Private phoneNumberField As String
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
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
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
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
        
        Public Property ParentId() As Integer
            Get
                Return Me.parentIdField
            End Get
            Set
                Me.parentIdField = value
            End Set
        End Property
        
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                Me.clientTypeField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Credentials header. Deriving from SoapHeader lets a client attach it to requests, and
    ''' XmlRoot gives the header element its namespace. UserName and Password are written as child
    ''' elements exactly as set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        
        Private userNameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' Holds attributes on the header element that match no member, so unrecognized attributes
        ''' survive a read and are written back. It stays Nothing when there are none.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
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
        
        ''' <summary>
        ''' XmlAnyAttribute routes every unmatched attribute into this array in the order read.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
End Namespace
