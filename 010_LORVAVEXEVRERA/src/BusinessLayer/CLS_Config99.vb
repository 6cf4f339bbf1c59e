' Holds the database and licence connection settings of the application and keeps them in an XML
' configuration file. The whole file text is AES256-encrypted, and each value inside it is
' encrypted again on its own. A constructor picks the file path and resets the private settings
' through Initialize. Read then loads the file into the shared XmlDocument and copies its values
' into the fields, or creates the file from the current fields when it is missing. Setting a main,
' password or Welravia credential rebuilds the three cached connection strings through
' UpdateConnectionStrings, and the licence setters rebuild the licence string. Save writes the
' fields back into the nodes of the loaded document, so Read or LoadXMLSchema must run before it.
Imports System.Xml
Imports LORVAVEX.EVRERA.DataAccess
Imports Microsoft.SqlServer.Management.Smo
Imports System.Text
Imports LORVAVEX.EVRERA.Utilities
Imports System.IO

Namespace BusinessLayer
    Public Class CLS_Config99

#Region " Propiedades Publicas "

        ''' <summary>
        ''' Field initializers like this one decrypt when the object is created, before any
        ''' constructor body or Initialize runs. CONN_STRING_SIST and CONN_STRING_BOOK are decrypted
        ''' from the same literal, so they start out equal.
        ''' </summary>
        Public CONN_STRING_SIST As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_SYSTEM_CONNECTION_STRING")
        Public CONN_STRING_PASS As String = String.Empty
        Public CONN_STRING_BOOK As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_SYSTEM_CONNECTION_STRING")
        Public CONN_STRING_LICENSE As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_LICENSE_CONNECTION_STRING")
        Public CONN_STRING_CFD As String = CLS_Encryption.AES256_Decrypt("ENCRYPTED_CFD_CONNECTION_STRING")
        ''' <summary>
        ''' This is captured once per instance, so later changes of the working directory do not
        ''' update it.
        ''' </summary>
        Public PATH_STRING As String = Environment.CurrentDirectory
        Public CLAVE_SISTEMA As String = String.Empty
        ''' <summary>Licence type (option type id) that the Welravia configuration stores; not kept in the file.</summary>
        Public Property LicenseType As Integer

#End Region

#Region " Propiedades Privadas "

        ''' <summary>
        ''' Read, LoadXMLSchema, XmlGetValue and XmlSetValue all work on this one document. Save
        ''' writes only into nodes that already exist in it.
        ''' </summary>
        Private doc As New XmlDocument

        ''' <summary>
        ''' The parameterless constructor uses this default. The other constructors replace it after
        ''' the initializers have run, and ConfigFileName can change it before Read or Save.
        ''' </summary>
        Private _FILE_NAME As String = Environment.CurrentDirectory & "\Config.xml"

        ''' <summary>
        ''' These are the main credentials. UpdateConnectionStrings copies them into the Pass and
        ''' Welravia triples below whenever the server field of that triple is blank.
        ''' </summary>
        Private m_Server As String
        Private m_Username As String
        Private m_Password As String
        Private m_ServerPass As String
        Private m_UsernamePass As String
        Private m_PasswordPass As String
        Private m_ServerWelravia As String
        Private m_UsernameWelravia As String
        Private m_PasswordWelravia As String
        Private m_DbSystem As String
        Private m_DbPass As String
        Private m_DbWelravia As String
        ''' <summary>
        ''' These cached strings are rebuilt by the credential and database setters, and
        ''' VerifyConnectionToDatabases reads them through their properties.
        ''' </summary>
        Private m_SystemConnectionString As String
        Private m_WelraviaConnectionString As String
        Private m_PassConnectionString As String
        Private m_LicenseServer As String
        Private m_LicenseUsername As String
        Private m_LicensePassword As String
        Private m_DbLicense As String
        ''' <summary>
        ''' The licence and project values are only stored and carried through the file; no
        ''' connection string is built from them.
        ''' </summary>
        Private m_LicenseCode As String
        Private m_ProjectCode As String
        Private m_ProjectName As String
        Private m_LicenseObjectId As String
        Private m_LicenseSerial As String
        ''' <summary>
        ''' Always built as a SQL login string. It stays empty until a licence setter or
        ''' XmlGetValues builds it.
        ''' </summary>
        Private _LicenseConnectionString As String

#End Region

#Region " Constructores "

        ''' <summary>
        ''' Uses Config.xml in the current working directory.
        ''' </summary>
        Public Sub New()
            Me.Initialize()
        End Sub

        Public Sub New(ByVal SystemName As String)
            ' Example: SystemName "Pos" gives StartupPath followed by "\ConfigPos.xml". The folder
            ' is the one holding the executable, not the current directory.
            _FILE_NAME = System.Windows.Forms.Application.StartupPath + "\Config" + SystemName + ".xml"
            Me.Initialize()
        End Sub

        Public Sub New(ByVal SystemName As String, ByVal Path As String)
            ' Unlike the previous overload, no "Config" prefix or separator is added here. The
            ' file name is exactly the path returned by mod_path_ followed by SystemName and
            ' ".xml".
            Path = Funciones.mod_path_(Path)
            _FILE_NAME = Path + SystemName + ".xml"
            Me.Initialize()
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Every credential setter rebuilds all three connection strings, so the order in which
        ''' Server, ServerPassword and ServerWelravia are set changes the result (see
        ''' UpdateConnectionStrings).
        ''' </summary>
        Public Property Server() As String
            Get
                Return m_Server
            End Get
            Set(Value As String)
                ' The field is assigned before the rebuild so UpdateConnectionStrings reads the
                ' new value. Example on a fresh instance: setting Server "SRV" copies SRV and the
                ' still-empty username into the blank password and Welravia triples. Setting
                ' Username "sa" afterwards changes only the system string, and the other two
                ' strings keep Integrated Security.
                m_Server = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property Username() As String
            Get
                Return m_Username
            End Get
            Set(Value As String)
                ' A non-empty value switches the system string from Integrated Security to a SQL
                ' login. It reaches the password and Welravia usernames only while their server
                ' fields are blank.
                m_Username = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(Value As String)
                m_Password = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property ServerPassword() As String
            Get
                Return m_ServerPass
            End Get
            Set(Value As String)
                ' A non-blank value stops the password database from following the main server. A
                ' blank value makes the rebuild overwrite the whole password triple with the main
                ' values.
                m_ServerPass = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property UsernamePassword() As String
            Get
                Return m_UsernamePass
            End Get
            Set(Value As String)
                ' While ServerPassword is blank, the rebuild replaces this value at once with the
                ' main username, because it copies the whole main triple.
                m_UsernamePass = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property PasswordPassword() As String
            Get
                Return m_PasswordPass
            End Get
            Set(Value As String)
                m_PasswordPass = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property ServerWelravia() As String
            Get
                Return m_ServerWelravia
            End Get
            Set(Value As String)
                ' Same rule as ServerPassword, applied to the Welravia triple.
                m_ServerWelravia = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property UsernameWelravia() As String
            Get
                Return m_UsernameWelravia
            End Get
            Set(Value As String)
                m_UsernameWelravia = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property PasswordWelravia() As String
            Get
                Return m_PasswordWelravia
            End Get
            Set(Value As String)
                m_PasswordWelravia = Value
                UpdateConnectionStrings()
            End Set
        End Property
        Public Property DbSystem() As String
            Get
                Return m_DbSystem
            End Get
            Set(Value As String)
                ' Builds only the system string and does not call UpdateConnectionStrings.
                ' Example: Server "SRV", no username and DbSystem "Ventas" give "Data
                ' Source=SRV;Integrated Security=True;Initial Catalog=Ventas". The placeholders
                ' are swapped because the database is argument 0.
                m_DbSystem = Value
                If (Not String.IsNullOrEmpty(m_Username)) Then
                    m_SystemConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_Server.Trim(), m_Username.Trim(), m_Password.Trim(), m_DbSystem.Trim())
                Else
                    m_SystemConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbSystem.Trim(), m_Server.Trim())
                End If
            End Set
        End Property
        Public Property DbPass() As String
            Get
                Return m_DbPass
            End Get
            Set(Value As String)
                m_DbPass = Value
                ' The choice between login and integrated form here looks at the main username
                ' m_Username, while the string is filled from the password triple.
                ' UpdateConnectionStrings looks at m_UsernamePass instead, so the next credential
                ' setter can produce a different form.
                If (Not String.IsNullOrEmpty(m_Username)) Then
                    m_PassConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_ServerPass.Trim(), m_UsernamePass.Trim(), m_PasswordPass.Trim(), m_DbPass.Trim())
                Else
                    m_PassConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbPass.Trim(), m_ServerPass.Trim())
                End If
            End Set
        End Property
        Public Property DbWelravia() As String
            Get
                Return m_DbWelravia
            End Get
            Set(Value As String)
                m_DbWelravia = Value
                ' Same rule as DbPass: m_Username decides the form and the Welravia triple fills
                ' it.
                If (Not String.IsNullOrEmpty(m_Username)) Then
                    m_WelraviaConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_ServerWelravia.Trim(), m_UsernameWelravia.Trim(), m_PasswordWelravia.Trim(), m_DbWelravia.Trim())
                Else
                    m_WelraviaConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbWelravia.Trim(), m_ServerWelravia.Trim())
                End If
            End Set
        End Property

        Public Property LicenseCode() As String
            Get
                Return m_LicenseCode
            End Get
            Set
                m_LicenseCode = Value
            End Set
        End Property
        Public Property ProjectCode() As String
            Get
                Return m_ProjectCode
            End Get
            Set
                m_ProjectCode = Value
            End Set
        End Property
        Public Property ProjectName() As String
            Get
                Return m_ProjectName
            End Get
            Set
                m_ProjectName = Value
            End Set
        End Property
        Public Property LicenseObjectId() As String
            Get
                Return m_LicenseObjectId
            End Get
            Set
                m_LicenseObjectId = Value
            End Set
        End Property
        Public Property LicenseSerial() As String
            Get
                Return m_LicenseSerial
            End Get
            Set
                m_LicenseSerial = Value
            End Set
        End Property
        Public Property SystemConnectionString() As String
            Get
                Return m_SystemConnectionString
            End Get
            Set
                ' A value set here lasts only until the next credential or DbSystem setter
                ' rebuilds the string; the same holds for the Pass and Welravia strings.
                m_SystemConnectionString = Value
            End Set
        End Property
        Public Property PassConnectionString() As String
            Get
                Return m_PassConnectionString
            End Get
            Set
                m_PassConnectionString = Value
            End Set
        End Property
        Public Property WelraviaConnectionString() As String
            Get
                Return m_WelraviaConnectionString
            End Get
            Set
                m_WelraviaConnectionString = Value
            End Set
        End Property
        Public Property LicenseServer() As String
            Get
                Return m_LicenseServer
            End Get
            Set(Value As String)
                m_LicenseServer = Value
                ' Each licence setter rebuilds the whole string from all four fields and always
                ' uses a SQL login. Example: server "LS", user "u", password "p" and db "Lic" give
                ' "Data Source=LS;User Id=u;Password=p;Initial Catalog=Lic".
                _LicenseConnectionString = "Data Source=" & Me.m_LicenseServer.Trim() & ";User Id=" & m_LicenseUsername.Trim() & ";Password=" & m_LicensePassword.Trim() & ";Initial Catalog=" & m_DbLicense.Trim()
            End Set
        End Property
        Public Property LicenseUsername() As String
            Get
                Return m_LicenseUsername
            End Get
            Set(Value As String)
                m_LicenseUsername = Value
                _LicenseConnectionString = "Data Source=" & Me.m_LicenseServer.Trim() & ";User Id=" & m_LicenseUsername.Trim() & ";Password=" & m_LicensePassword.Trim() & ";Initial Catalog=" & m_DbLicense.Trim()
            End Set
        End Property
        Public Property LicensePassword() As String
            Get
                Return m_LicensePassword
            End Get
            Set(Value As String)
                m_LicensePassword = Value
                _LicenseConnectionString = "Data Source=" & Me.m_LicenseServer.Trim() & ";User Id=" & m_LicenseUsername.Trim() & ";Password=" & m_LicensePassword.Trim() & ";Initial Catalog=" & m_DbLicense.Trim()
            End Set
        End Property
        Public Property DbLicense() As String
            Get
                Return m_DbLicense
            End Get
            Set(Value As String)
                m_DbLicense = Value
                _LicenseConnectionString = "Data Source=" & Me.m_LicenseServer.Trim() & ";User Id=" & m_LicenseUsername.Trim() & ";Password=" & m_LicensePassword.Trim() & ";Initial Catalog=" & m_DbLicense.Trim()
            End Set
        End Property
        ''' <summary>
        ''' Read-only. It changes only through the four licence setters, Initialize (which clears
        ''' it) and XmlGetValues.
        ''' </summary>
        Public ReadOnly Property LicenseConnectionString() As String
            Get
                Return _LicenseConnectionString
            End Get
        End Property
        Public Property ConfigFileName() As String
            Get
                Return _FILE_NAME
            End Get
            Set(Value As String)
                ' Takes effect on the next Read or Save; the document that is already loaded is
                ' not reloaded.
                _FILE_NAME = Value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Gives every private string a non-null starting value, so the Trim calls in the setters
        ''' and in UpdateConnectionStrings have a string to work on. The licence credentials start
        ''' from decrypted built-in values instead of empty ones.
        ''' </summary>
        Private Sub Initialize()

            m_Server = String.Empty
            m_Username = String.Empty
            m_Password = String.Empty
            m_ServerPass = String.Empty
            m_UsernamePass = String.Empty
            m_PasswordPass = String.Empty
            m_ServerWelravia = String.Empty
            m_UsernameWelravia = String.Empty
            m_PasswordWelravia = String.Empty
            m_DbSystem = String.Empty
            m_DbPass = String.Empty
            m_DbWelravia = String.Empty
            m_SystemConnectionString = String.Empty
            m_PassConnectionString = String.Empty
            m_WelraviaConnectionString = String.Empty
            m_LicenseServer = CLS_Encryption.AES256_Decrypt("ENCRYPTED_LICENSE_SERVER")
            m_LicenseUsername = CLS_Encryption.AES256_Decrypt("ENCRYPTED_LICENSE_USERNAME")
            m_LicensePassword = CLS_Encryption.AES256_Decrypt("ENCRYPTED_LICENSE_PASSWORD")
            m_DbLicense = CLS_Encryption.AES256_Decrypt("ENCRYPTED_LICENSE_DATABASE")
            ' Stays empty even though the four licence fields now hold values. It is built only
            ' when a licence setter runs or XmlGetValues loads a file.
            _LicenseConnectionString = String.Empty
            m_LicenseCode = String.Empty
            m_ProjectCode = String.Empty
            m_ProjectName = String.Empty
            m_LicenseObjectId = String.Empty
            m_LicenseSerial = String.Empty

        End Sub

        ''' <summary>
        ''' Rebuilds the strings in a fixed order: system first, then password, then Welravia. Each
        ''' secondary triple is filled from the main one when its server is blank.
        ''' </summary>
        Private Sub UpdateConnectionStrings()
            If (Not String.IsNullOrEmpty(m_Username)) Then
                m_SystemConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_Server.Trim(), m_Username.Trim(), m_Password.Trim(), m_DbSystem.Trim())
            Else
                m_SystemConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbSystem.Trim(), m_Server.Trim())
            End If

            ' IsNullOrWhiteSpace decides whether to inherit, so a server made only of spaces
            ' counts as blank. Example: Server " SRV ", Username "sa" and an empty ServerPass give
            ' ServerPass "SRV" and UsernamePass "sa", and so a SQL-login password string.
            If (String.IsNullOrWhiteSpace(m_ServerPass)) Then
                m_ServerPass = If(String.IsNullOrWhiteSpace(m_Server), String.Empty, m_Server.Trim())
                m_UsernamePass = If(String.IsNullOrWhiteSpace(m_Username), String.Empty, m_Username.Trim())
                m_PasswordPass = If(String.IsNullOrWhiteSpace(m_Password), String.Empty, m_Password.Trim())
            End If

            ' Here the form depends on the secondary username, not on m_Username as in the Db
            ' setters.
            If (Not String.IsNullOrEmpty(m_UsernamePass)) Then
                m_PassConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_ServerPass.Trim(), m_UsernamePass.Trim(), m_PasswordPass.Trim(), m_DbPass.Trim())
            Else
                m_PassConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbPass.Trim(), m_ServerPass.Trim())
            End If

            ' Same inheritance as above, for the Welravia triple.
            If (String.IsNullOrWhiteSpace(m_ServerWelravia)) Then
                m_ServerWelravia = If(String.IsNullOrWhiteSpace(m_Server), String.Empty, m_Server.Trim())
                m_UsernameWelravia = If(String.IsNullOrWhiteSpace(m_Username), String.Empty, m_Username.Trim())
                m_PasswordWelravia = If(String.IsNullOrWhiteSpace(m_Password), String.Empty, m_Password.Trim())
            End If

            If (Not String.IsNullOrEmpty(m_UsernameWelravia)) Then
                m_WelraviaConnectionString = String.Format("Data Source={0};User Id={1};Password={2};Initial Catalog={3}", m_ServerWelravia.Trim(), m_UsernameWelravia.Trim(), m_PasswordWelravia.Trim(), m_DbWelravia.Trim())
            Else
                m_WelraviaConnectionString = String.Format("Data Source={1};Integrated Security=True;Initial Catalog={0}", m_DbWelravia.Trim(), m_ServerWelravia.Trim())
            End If
        End Sub

        ''' <summary>
        ''' Plain-text counterpart of Read. It loads or creates the file without the whole-file
        ''' AES256 layer, although each value is still encrypted by XmlEncrypt.
        ''' </summary>
        Private Sub Write()

            If File.Exists(_FILE_NAME) Then
                doc.Load(_FILE_NAME)
                Me.XmlGetValues()
            Else
                Me.LoadXMLSchema()
                doc.Save(_FILE_NAME)
            End If

        End Sub

        ''' <summary>
        ''' Plain-text counterpart of Save. It writes the values into the existing nodes and saves
        ''' the document as unencrypted XML.
        ''' </summary>
        Private Sub Flush()

            Me.XmlSetValues()
            doc.Save(_FILE_NAME)

        End Sub

        Public Sub Read()

            If File.Exists(_FILE_NAME) Then
                Dim rawData = File.ReadAllText(_FILE_NAME)
                ' Accepts both forms of the file: text that passes IsBase64String is first
                ' decrypted as a whole, and any other text is parsed as XML directly.
                If Funciones.IsBase64String(rawData) Then
                    rawData = CLS_Encryption.AES256_Decrypt(rawData)
                End If
                ' LoadXml throws on text that is not well-formed XML, including a decrypted result
                ' that is not XML, and nothing here catches it.
                doc.LoadXml(rawData)
                Me.XmlGetValues()
            Else
                ' A missing file is created from the current field values and encrypted, and the
                ' fields are left unchanged.
                Me.LoadXMLSchema()
                Dim encrypt = doc.InnerXml
                encrypt = CLS_Encryption.AES256_Encrypt(encrypt)
                File.WriteAllText(_FILE_NAME, encrypt)
            End If

        End Sub

        Public Sub Save()

            ' Only nodes already present in doc receive values. With an empty document, each
            ' XmlSetValue finds no node and the saved text holds none of the values. The file is
            ' always overwritten in its AES256-encrypted form.
            Me.XmlSetValues()
            Dim encrypt = doc.InnerXml
            encrypt = CLS_Encryption.AES256_Encrypt(encrypt)
            File.WriteAllText(_FILE_NAME, encrypt)

        End Sub

        Public Sub LoadXMLSchema()

            ' The node names here must match the keys used by XmlSetValues and XmlGetValues,
            ' because both find only nodes that already exist. The settings, routes and paths
            ' sections are created empty, and this class neither reads nor writes them.
            Dim xmlSchema As StringBuilder = New StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?>")
            xmlSchema.Append("<config>")
            xmlSchema.Append("<settings></settings>")
            xmlSchema.Append("<routes></routes>")
            xmlSchema.Append("<paths></paths>")
            xmlSchema.Append("<authentication>")
            ' The format string has no placeholder, so the empty argument is never inserted. Each
            ' value goes into the attribute already encrypted by XmlEncrypt.
            xmlSchema.AppendFormat("<server value=""" & Me.XmlEncrypt(m_Server) & """ />", "")
            xmlSchema.AppendFormat("<user value=""" & Me.XmlEncrypt(m_Username) & """ />", "")
            xmlSchema.AppendFormat("<passwd value=""" & Me.XmlEncrypt(m_Password) & """ />", "")
            xmlSchema.AppendFormat("<serverpass value=""" & Me.XmlEncrypt(m_ServerPass) & """ />", "")
            xmlSchema.AppendFormat("<userpass value=""" & Me.XmlEncrypt(m_UsernamePass) & """ />", "")
            xmlSchema.AppendFormat("<passpass value=""" & Me.XmlEncrypt(m_PasswordPass) & """ />", "")
            xmlSchema.AppendFormat("<serverwelravia value=""" & Me.XmlEncrypt(m_ServerWelravia) & """ />", "")
            xmlSchema.AppendFormat("<userwelravia value=""" & Me.XmlEncrypt(m_UsernameWelravia) & """ />", "")
            xmlSchema.AppendFormat("<passwelravia value=""" & Me.XmlEncrypt(m_PasswordWelravia) & """ />", "")
            xmlSchema.AppendFormat("<dbsystem value=""" & Me.XmlEncrypt(m_DbSystem) & """ />", "")
            xmlSchema.AppendFormat("<dbpass value=""" & Me.XmlEncrypt(m_DbPass) & """ />", "")
            xmlSchema.AppendFormat("<dbwelravia value=""" & Me.XmlEncrypt(m_DbWelravia) & """ />", "")
            xmlSchema.AppendFormat("<licensecode value=""" & Me.XmlEncrypt(m_LicenseCode) & """ />", "")
            xmlSchema.AppendFormat("<projectcode value=""" & Me.XmlEncrypt(m_ProjectCode) & """ />", "")
            xmlSchema.AppendFormat("<projectname value=""" & Me.XmlEncrypt(m_ProjectName) & """ />", "")
            xmlSchema.AppendFormat("<licenseobjectid value=""" & Me.XmlEncrypt(m_LicenseObjectId) & """ />", "")
            xmlSchema.AppendFormat("<licenseserial value=""" & Me.XmlEncrypt(m_LicenseSerial) & """ />", "")
            xmlSchema.Append("</authentication>")
            xmlSchema.Append("<license>")
            ' The licence section reuses the names server, user and passwd; XmlPath keeps them
            ' apart from the authentication ones by their section.
            xmlSchema.AppendFormat("<server value=""" & Me.XmlEncrypt(m_LicenseServer) & """ />", "")
            xmlSchema.AppendFormat("<user value=""" & Me.XmlEncrypt(m_LicenseUsername) & """ />", "")
            xmlSchema.AppendFormat("<passwd value=""" & Me.XmlEncrypt(m_LicensePassword) & """ />", "")
            xmlSchema.AppendFormat("<db value=""" & Me.XmlEncrypt(m_DbLicense) & """ />", "")
            xmlSchema.Append("</license>")
            xmlSchema.Append("</config>")

            ' Replaces whatever doc held before; the fields themselves are not changed.
            doc.LoadXml(xmlSchema.ToString())

        End Sub
        Private Function XmlGetValue(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String

            ' Only the first matching node counts.
            Dim nd As XmlNode = doc.SelectSingleNode(XmlPath(section, key))

            If Not nd Is Nothing Then
                ' A matching node must carry a value attribute, because it is read here without a
                ' null check.
                Return nd.Attributes("value").InnerText
            End If

            Return defaultValue
        End Function
        Private Sub XmlSetValue(ByVal section As String, ByVal key As String, ByVal value As String)

            Dim nd As XmlNode = doc.SelectSingleNode(XmlPath(section, key))

            ' A missing node is skipped without an error and never created, which is why the
            ' schema or file must be loaded first.
            If Not nd Is Nothing Then
                nd.Attributes("value").InnerText = value
            End If

        End Sub
        ''' <summary>
        ''' LoadXMLSchema writes the "config" keys under config/authentication and the "license"
        ''' keys under config/license.
        ''' </summary>
        Private Shared Function XmlPath(ByVal section As String, ByVal key As String) As String
            ' Example: ("config", "server") gives "config/authentication/server", and ("license",
            ' "db") gives "config/license/db". Any other section name is used unchanged as the
            ' element name.
            Return "config/" & If(section = "config", "authentication", section) & "/" & key
        End Function
        Public Function Copy() As CLS_Config99
            ' CType throws InvalidCastException if the returned object is not a CLS_Config99;
            ' CLS_Reflection decides which members are copied.
            Return CType(CLS_Reflection.CopyPropertyValues(Me), CLS_Config99)
        End Function

        Private Sub XmlSetValues()

            ' Each value is encrypted on its own before it is stored. The connection strings are
            ' not saved, only the pieces they are built from.
            Me.XmlSetValue("config", "server", Me.XmlEncrypt(m_Server))
            Me.XmlSetValue("config", "user", Me.XmlEncrypt(m_Username))
            Me.XmlSetValue("config", "passwd", Me.XmlEncrypt(m_Password))
            Me.XmlSetValue("config", "serverpass", Me.XmlEncrypt(m_ServerPass))
            Me.XmlSetValue("config", "userpass", Me.XmlEncrypt(m_UsernamePass))
            Me.XmlSetValue("config", "passpass", Me.XmlEncrypt(m_PasswordPass))
            Me.XmlSetValue("config", "serverwelravia", Me.XmlEncrypt(m_ServerWelravia))
            Me.XmlSetValue("config", "userwelravia", Me.XmlEncrypt(m_UsernameWelravia))
            Me.XmlSetValue("config", "passwelravia", Me.XmlEncrypt(m_PasswordWelravia))
            Me.XmlSetValue("config", "dbsystem", Me.XmlEncrypt(m_DbSystem))
            Me.XmlSetValue("config", "dbpass", Me.XmlEncrypt(m_DbPass))
            Me.XmlSetValue("config", "dbwelravia", Me.XmlEncrypt(m_DbWelravia))
            Me.XmlSetValue("config", "licensecode", Me.XmlEncrypt(m_LicenseCode))
            Me.XmlSetValue("config", "projectcode", Me.XmlEncrypt(m_ProjectCode))
            Me.XmlSetValue("config", "projectname", Me.XmlEncrypt(m_ProjectName))
            Me.XmlSetValue("config", "licenseobjectid", Me.XmlEncrypt(m_LicenseObjectId))
            Me.XmlSetValue("config", "licenseserial", Me.XmlEncrypt(m_LicenseSerial))
            ' The licence values are written too, so the built-in licence defaults from Initialize
            ' end up in the file.
            Me.XmlSetValue("license", "server", Me.XmlEncrypt(m_LicenseServer))
            Me.XmlSetValue("license", "user", Me.XmlEncrypt(m_LicenseUsername))
            Me.XmlSetValue("license", "passwd", Me.XmlEncrypt(m_LicensePassword))
            Me.XmlSetValue("license", "db", Me.XmlEncrypt(m_DbLicense))
        End Sub
        Private Sub XmlGetValues()

            ' Fields are assigned directly instead of through the properties, so no rebuild runs
            ' before every main and secondary value is in place. A missing key yields the empty
            ' default before decryption.
            Dim rw As String = Me.XmlGetValue("config", "server", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_Server = rw

            rw = Me.XmlGetValue("config", "user", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_Username = rw

            rw = Me.XmlGetValue("config", "passwd", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_Password = rw

            rw = Me.XmlGetValue("config", "serverpass", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_ServerPass = rw

            rw = Me.XmlGetValue("config", "userpass", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_UsernamePass = rw

            rw = Me.XmlGetValue("config", "passpass", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_PasswordPass = rw

            rw = Me.XmlGetValue("config", "serverwelravia", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_ServerWelravia = rw

            rw = Me.XmlGetValue("config", "userwelravia", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_UsernameWelravia = rw

            rw = Me.XmlGetValue("config", "passwelravia", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_PasswordWelravia = rw

            rw = Me.XmlGetValue("config", "dbsystem", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_DbSystem = rw

            rw = Me.XmlGetValue("config", "dbpass", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_DbPass = rw

            rw = Me.XmlGetValue("config", "dbwelravia", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_DbWelravia = rw

            rw = Me.XmlGetValue("config", "licensecode", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicenseCode = rw

            rw = Me.XmlGetValue("config", "projectcode", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_ProjectCode = rw

            rw = Me.XmlGetValue("config", "projectname", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_ProjectName = rw

            rw = Me.XmlGetValue("config", "licenseobjectid", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicenseObjectId = rw

            rw = Me.XmlGetValue("config", "licenseserial", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicenseSerial = rw


            ' This must run after all main and secondary fields are loaded, so a blank serverpass
            ' or serverwelravia in the file inherits the main values. It also runs before the
            ' licence fields because it does not touch them.
            Me.UpdateConnectionStrings()

            ' These replace the values that Initialize decrypted with whatever the file holds, so
            ' a file without licence nodes still overwrites them.
            rw = Me.XmlGetValue("license", "server", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicenseServer = rw

            rw = Me.XmlGetValue("license", "user", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicenseUsername = rw

            rw = Me.XmlGetValue("license", "passwd", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_LicensePassword = rw

            rw = Me.XmlGetValue("license", "db", String.Empty)
            rw = Me.XmlDecrypt(rw)
            m_DbLicense = rw

            ' Built once, after all four licence values are read, in the same format the licence
            ' setters use.
            _LicenseConnectionString = "Data Source=" & Me.m_LicenseServer.Trim() & ";User Id=" & m_LicenseUsername.Trim() & ";Password=" & m_LicensePassword.Trim() & ";Initial Catalog=" & m_DbLicense.Trim()

        End Sub

        ''' <summary>
        ''' A per-value cipher, separate from the AES256 layer that Read and Save apply to the whole
        ''' file text.
        ''' </summary>
        Private Function XmlEncrypt(ByVal value As String) As String
            Return CLS_Encryption.Encrypt(value)
        End Function

        Private Function XmlDecrypt(ByVal value As String) As String

            Dim ret As String

            Try

                ' Any exception from decryption yields an empty string, so one unreadable entry
                ' loads as blank instead of stopping Read.
                ret = CLS_Encryption.Decrypt(value)

            Catch ex As Exception

                ret = String.Empty

            End Try

            Return ret

        End Function

        ''' <summary>
        ''' This checks the system, password and welravia databases in that order and stops at the
        ''' first failure. It never returns False: it either returns True or throws with the inner
        ''' message appended. The licence database is not checked.
        ''' </summary>
        Public Function VerifyConnectionToDatabases() As Boolean
            ' The Catch also receives the exceptions thrown just below, so each specific message
            ' ends up wrapped. Example: a failing password database gives the generic retry text,
            ' a new line, "Error: " and then the password-database message.
            Try
                If Not SqlHelper.VerifyDatabaseConnection(SystemConnectionString) Then
                    Throw New Exception("La base de datos no es válida o no se localiza.")
                End If
                If Not SqlHelper.VerifyDatabaseConnection(PassConnectionString) Then
                    Throw New Exception("La base de datos de passewords no es válida o no se localiza.")
                End If
                If Not SqlHelper.VerifyDatabaseConnection(WelraviaConnectionString) Then
                    Throw New Exception("La base de datos de welravia no es válida o no se localiza.")
                End If
                Return True
            Catch ex As Exception
                Dim m = String.Format("Falló la verificación de la conexión a la base de datos, verifique los datos de conexión y vuelva a intentarlo." & vbNewLine & "Error: {0}", ex.Message)
                ' The message is printed to the console and then thrown again in a new exception
                ' that carries only the text.
                Console.WriteLine(m)
                Throw New Exception(m)
            End Try
        End Function

#End Region

        ''' <summary>The program and section names a book's mandatory database routine runs under (BookHeaderXtraUserControl).</summary>
        Public Property DbProgramNameToChangeData As String = String.Empty
        Public Property DbSectionNameToChangeData As String = String.Empty
    End Class

End Namespace
