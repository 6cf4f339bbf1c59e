' Defines the data shapes that travel to and from a SOAP license service: a credentials header,
' AuthSoapHd, and four record classes (CLS_ClientInfo, CLS_FoliosControlInfo, CLS_LicenseInfo and
' CLS_ProjectInfo). Every class is a set of private fields behind public read/write properties,
' which XmlSerializer maps to XML elements of the same name in the namespace given by
' XmlTypeAttribute. No class validates its values or links to another; links such as ClientId,
' LicenseId and ParentId are plain integers that this code never checks. The messages follow
' property names, property types and declaration order, so renaming, retyping or reordering a
' member changes what the service receives.
Option Strict On
Option Explicit On


Namespace MinetraMxLicenseService
    
    ''' <summary>
    ''' Carries UserName and Password in the SOAP header instead of the message body. SoapHeader
    ''' supplies the MustUnderstand, Actor and DidUnderstand members. IsNullable false on XmlRoot
    ''' means a Nothing header is not written out with xsi:nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' A Nothing user name leaves its element out of the header, because XmlSerializer skips
        ''' null strings on elements that are not nillable. An empty string still writes an empty
        ''' element.
        ''' </summary>
        Private userNameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' On deserialization, any attribute on the header element that matches no property is
        ''' collected here, and it is written back on serialization, so extra attributes survive a
        ''' round trip. Nothing means there are none.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                ' The getter returns the stored array itself, so changes a caller makes to its
                ' items reach the next serialized header.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ClientInfo
        
        ''' <summary>
        ''' Members of value type (Id, CreationDate, ParentId) are always serialized, even if they
        ''' were never set. An unset Id therefore goes out as 0 and an unset CreationDate as
        ''' Date.MinValue, while string members left as Nothing are omitted.
        ''' </summary>
        Private idField As Integer
        
        Private codeField As String
        
        Private nameField As String
        
        Private addressField As String
        
        Private emailField As String
        
        Private passwordField As String
        
        Private commentsField As String
        
        ''' <summary>
        ''' XmlSerializer writes this Date as xs:dateTime according to its Kind: Utc adds a Z, Local
        ''' adds the local offset, and Unspecified sends no offset at all, which leaves the time
        ''' zone to the receiver.
        ''' </summary>
        Private creationDateField As Date
        
        ''' <summary>
        ''' A plain Integer that this class never checks against Id or anything else. When unset it
        ''' reads 0, the same as an unset Id.
        ''' </summary>
        Private parentIdField As Integer
        
        Private clientTypeField As eClientType
        
        ''' <summary>
        ''' Kept as free text, so spaces, dashes or a leading plus sign reach the service exactly as
        ''' they were set.
        ''' </summary>
        Private phoneNumberField As String
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentId() As Integer
            Get
                Return Me.parentIdField
            End Get
            Set
                Me.parentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                Me.clientTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_FoliosControlInfo
        
        ''' <summary>
        ''' The property id is lowercase, so its element is named id, unlike the Id elements of the
        ''' other classes. XML names are case-sensitive, so changing this spelling to match the
        ''' other classes changes the message.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' IdLicencia, IdProducto and OrderId are Single, which holds whole numbers exactly only up
        ''' to 16,777,216. For example, 16,777,217 is stored as 16,777,216, so only values inside
        ''' that range round-trip unchanged.
        ''' </summary>
        Private idLicenciaField As Single
        
        Private idProductoField As Single
        
        ''' <summary>
        ''' Cargo and Credito are also Single, with about seven significant digits. An amount set as
        ''' 123456.78 is held as the nearest Single, 123456.78125, and any arithmetic on the
        ''' property uses that stored value.
        ''' </summary>
        Private cargoField As Single
        
        Private creditoField As Single
        
        ''' <summary>
        ''' Referencia, Origen and UsrMovimiento are free strings. Nothing drops the element, while
        ''' an empty string sends an empty element.
        ''' </summary>
        Private referenciaField As String
        
        Private origenField As String
        
        Private usrMovimientoField As String
        
        Private orderIdField As Single
        
        ''' <summary>
        ''' DescLicencia and DescProducto are serialized like every other member, in both
        ''' directions. Nothing here ties their text to IdLicencia or IdProducto.
        ''' </summary>
        Private descLicenciaField As String
        
        Private descProductoField As String
        
        '''<remarks/>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdLicencia() As Single
            Get
                Return Me.idLicenciaField
            End Get
            Set
                Me.idLicenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdProducto() As Single
            Get
                Return Me.idProductoField
            End Get
            Set
                Me.idProductoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Cargo() As Single
            Get
                Return Me.cargoField
            End Get
            Set
                Me.cargoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Credito() As Single
            Get
                Return Me.creditoField
            End Get
            Set
                Me.creditoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Referencia() As String
            Get
                Return Me.referenciaField
            End Get
            Set
                Me.referenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Origen() As String
            Get
                Return Me.origenField
            End Get
            Set
                Me.origenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UsrMovimiento() As String
            Get
                Return Me.usrMovimientoField
            End Get
            Set
                Me.usrMovimientoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderId() As Single
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DescLicencia() As String
            Get
                Return Me.descLicenciaField
            End Get
            Set
                Me.descLicenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DescProducto() As String
            Get
                Return Me.descProductoField
            End Get
            Set
                Me.descProductoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_LicenseInfo
        
        ''' <summary>
        ''' The three Boolean flags, HasNeverBeenUsed, IsLibrary and IsMaster, are always written as
        ''' true or false. An unset flag reads False, so the receiver cannot tell a flag that was
        ''' never set from one set to False.
        ''' </summary>
        Private idField As Integer
        
        Private serialKeyField As String
        
        Private clientIdField As Integer
        
        Private creationDateField As Date
        
        ''' <summary>
        ''' ExpirationDate and VerificationDate are Date values with no Nothing state. An unset one
        ''' is Date.MinValue, and this class compares neither of them with CreationDate or with the
        ''' current time.
        ''' </summary>
        Private expirationDateField As Date
        
        ''' <summary>
        ''' MaximumProjects and MaximumUsers are Integers with no check here, so zero or negative
        ''' values pass through exactly as set.
        ''' </summary>
        Private maximumProjectsField As Integer
        
        Private maximumUsersField As Integer
        
        Private statusField As eStatus
        
        Private verificationDateField As Date
        
        Private licenseTypeField As eType
        
        Private licenseKeyField As String
        
        Private hasNeverBeenUsedField As Boolean
        
        ''' <summary>
        ''' SecurityCode, SecretQuestion and SecretAnswer are strings that are serialized as text
        ''' like every other member. Nothing in this class changes them before they are written.
        ''' </summary>
        Private securityCodeField As String
        
        Private emailField As String
        
        Private secretQuestionField As String
        
        Private secretAnswerField As String
        
        ''' <summary>
        ''' IsLibrary and LibraryName are separate members. Nothing here empties LibraryName when
        ''' IsLibrary is False, or requires a name when it is True.
        ''' </summary>
        Private isLibraryField As Boolean
        
        Private libraryNameField As String
        
        Private commentField As String
        
        Private isMasterField As Boolean
        
        ''' <summary>
        ''' CLS_ClientInfo also has a ClientType member. This code never keeps the two in step, so a
        ''' license record carries whatever value was set on it.
        ''' </summary>
        Private clientTypeField As eClientType
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                Me.serialKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaximumProjects() As Integer
            Get
                Return Me.maximumProjectsField
            End Get
            Set
                Me.maximumProjectsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaximumUsers() As Integer
            Get
                Return Me.maximumUsersField
            End Get
            Set
                Me.maximumUsersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As eStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VerificationDate() As Date
            Get
                Return Me.verificationDateField
            End Get
            Set
                Me.verificationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasNeverBeenUsed() As Boolean
            Get
                Return Me.hasNeverBeenUsedField
            End Get
            Set
                Me.hasNeverBeenUsedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretQuestion() As String
            Get
                Return Me.secretQuestionField
            End Get
            Set
                Me.secretQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set
                Me.secretAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsLibrary() As Boolean
            Get
                Return Me.isLibraryField
            End Get
            Set
                Me.isLibraryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsMaster() As Boolean
            Get
                Return Me.isMasterField
            End Get
            Set
                Me.isMasterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                Me.clientTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ProjectInfo
        
        ''' <summary>
        ''' Holds three parallel groups of Server, Database, User and Password members, prefixed
        ''' Password, Welravia and Ebook. Each group is four independent strings, and nothing checks
        ''' that a group is filled in completely.
        ''' </summary>
        Private idField As Integer
        
        Private clientIdField As Integer
        
        Private passwordServerField As String
        
        Private welraviaServerField As String
        
        Private ebookServerField As String
        
        Private passwordDatabaseField As String
        
        ''' <summary>
        ''' The element name follows the property spelling WelraviaDatabsase exactly. The service's
        ''' schema must use the same spelling, and any rename breaks the match.
        ''' </summary>
        Private welraviaDatabsaseField As String
        
        Private ebookDatabaseField As String
        
        Private passwordUserField As String
        
        Private welraviaUserField As String
        
        Private ebookUserField As String
        
        ''' <summary>
        ''' Follows the prefix-plus-suffix pattern of WelraviaPassword and EbookPassword, which
        ''' gives the element name PasswordPassword. Renaming it to read more naturally would change
        ''' that element name.
        ''' </summary>
        Private passwordPasswordField As String
        
        Private welraviaPasswordField As String
        
        Private ebookPasswordField As String
        
        Private configurationNameField As String
        
        Private creationDateField As Date
        
        Private licenseIdField As Integer
        
        Private commentField As String
        
        Private projectCodeField As String
        
        ''' <summary>
        ''' LibraryCategory is a plain Integer whose values are not checked here. When unset it
        ''' reads 0.
        ''' </summary>
        Private libraryCategoryField As Integer
        
        ''' <summary>
        ''' Decimal is written as an exact xs:decimal, so a price of 19.99 arrives as 19.99. It
        ''' avoids the binary rounding of the Single amounts in CLS_FoliosControlInfo.
        ''' </summary>
        Private libraryPriceField As Decimal
        
        Private libraryNameField As String
        
        ''' <summary>
        ''' Kept as free text and never parsed here, so 1.10 and 1.1 are simply different strings to
        ''' this class.
        ''' </summary>
        Private productVersionField As String
        
        ''' <summary>
        ''' LicenseObjectId is a String while LicenseId is an Integer. Both are serialized, and this
        ''' class does not relate one to the other.
        ''' </summary>
        Private licenseObjectIdField As String
        
        ''' <summary>
        ''' CLS_LicenseInfo also has a SerialKey member, and nothing here keeps the two values in
        ''' step.
        ''' </summary>
        Private serialKeyField As String
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordServer() As String
            Get
                Return Me.passwordServerField
            End Get
            Set
                Me.passwordServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WelraviaServer() As String
            Get
                Return Me.welraviaServerField
            End Get
            Set
                Me.welraviaServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookServer() As String
            Get
                Return Me.ebookServerField
            End Get
            Set
                Me.ebookServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordDatabase() As String
            Get
                Return Me.passwordDatabaseField
            End Get
            Set
                Me.passwordDatabaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WelraviaDatabsase() As String
            Get
                Return Me.welraviaDatabsaseField
            End Get
            Set
                Me.welraviaDatabsaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookDatabase() As String
            Get
                Return Me.ebookDatabaseField
            End Get
            Set
                Me.ebookDatabaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordUser() As String
            Get
                Return Me.passwordUserField
            End Get
            Set
                Me.passwordUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WelraviaUser() As String
            Get
                Return Me.welraviaUserField
            End Get
            Set
                Me.welraviaUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookUser() As String
            Get
                Return Me.ebookUserField
            End Get
            Set
                Me.ebookUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordPassword() As String
            Get
                Return Me.passwordPasswordField
            End Get
            Set
                Me.passwordPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WelraviaPassword() As String
            Get
                Return Me.welraviaPasswordField
            End Get
            Set
                Me.welraviaPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookPassword() As String
            Get
                Return Me.ebookPasswordField
            End Get
            Set
                Me.ebookPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConfigurationName() As String
            Get
                Return Me.configurationNameField
            End Get
            Set
                Me.configurationNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseId() As Integer
            Get
                Return Me.licenseIdField
            End Get
            Set
                Me.licenseIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCode() As String
            Get
                Return Me.projectCodeField
            End Get
            Set
                Me.projectCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryCategory() As Integer
            Get
                Return Me.libraryCategoryField
            End Get
            Set
                Me.libraryCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryPrice() As Decimal
            Get
                Return Me.libraryPriceField
            End Get
            Set
                Me.libraryPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseObjectId() As String
            Get
                Return Me.licenseObjectIdField
            End Get
            Set
                Me.licenseObjectIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                Me.serialKeyField = value
            End Set
        End Property
    End Class
    
End Namespace
