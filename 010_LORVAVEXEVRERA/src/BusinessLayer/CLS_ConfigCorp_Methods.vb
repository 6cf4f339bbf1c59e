' Loads and saves the class's settings in an XML file that is encrypted twice: each Value
' attribute through CLS_Encryption.Encrypt, then the whole text through AES256_Encrypt.
' Construction only sets the file path and clears the properties, so Read must run before the
' properties hold file values. Read parses the file into doc, and UpdateFromFile then decrypts
' each attribute into a property and refreshes the CONN_STRING fields. Save pushes the properties
' back into the elements already in doc through UpdateOnFile and rewrites the encrypted file. The
' connection-string properties are recomputed on every access: they use a SQL login when a user
' name is set and integrated security otherwise.
Imports System.Text
Imports System.Xml

Imports LORVAVEX.EVRERA.DataAccess

Namespace BusinessLayer
Partial Public Class CLS_ConfigCorp
#Region "Campos Constructores"
    ''' <summary>
    ''' Targets Config.xml in the process's current working directory. The file is not touched until
    ''' Read or Save is called.
    ''' </summary>
    Sub New()
        MyBase.New()
        ConfigFileName = IO.Path.Combine(Environment.CurrentDirectory, "Config.xml")
        Initialize()
    End Sub


    ''' <summary>
    ''' Same as the parameterless constructor, except the file name is SystemName plus ".xml"; for
    ''' example, "Sales" gives Sales.xml in the current directory.
    ''' </summary>
    Sub New(ByVal SystemName As String)
        MyBase.New()
        ConfigFileName = IO.Path.Combine(Environment.CurrentDirectory, SystemName & ".xml")
        Initialize()
    End Sub

    ''' <summary>
    ''' Uses an explicit folder instead of the current directory. If Path is empty, Path.Combine
    ''' returns only SystemName &amp; ".xml", which is then resolved against the working directory.
    ''' </summary>
    Sub New(ByVal SystemName As String, Path As String)
        MyBase.New()
        ConfigFileName = IO.Path.Combine(Path, SystemName & ".xml")
        Initialize()
    End Sub
#End Region
#Region "Campos Privados"
    '### ELEMENTOS SOBRE EL XML 
    Private Sub Initialize()
        ' Starts every settings property at empty rather than Nothing, so the Trim calls in the
        ' connection-string properties and GetValue in LoadXMLSchema have a string to work on;
        ' ConfigFileName keeps the value the constructor set.
        Server = String.Empty
        Username = String.Empty
        Password = String.Empty
        DbSystem = String.Empty
        ServerPassword = String.Empty
        UsernamePassword = String.Empty
        PasswordPassword = String.Empty
        DbPass = String.Empty
        ServerWelravia = String.Empty
        UsernameWelravia = String.Empty
        PasswordWelravia = String.Empty
        DbWelravia = String.Empty
        DbMinetraServer = String.Empty
        DbMinetraUser = String.Empty
        DbMinetraPassword = String.Empty
        DbRalriRaBase = String.Empty
        LicenseServer = String.Empty
        LicenseUsername = String.Empty
        LicensePassword = String.Empty
        DbLicense = String.Empty
        LicenseCode = String.Empty
        ProjectCode = String.Empty
        ProjectName = String.Empty
        LicenseObjectId = String.Empty
        LicenseSerial = String.Empty
    End Sub

    ''' <summary>
    ''' Plain-XML counterpart of Read: an existing file is parsed directly with doc.Load, and a
    ''' missing one is built from LoadXMLSchema and saved without whole-file encryption.
    ''' </summary>
    Private Sub InitConfiguration()
        If IO.File.Exists(ConfigFileName) Then
            doc.Load(ConfigFileName)
            UpdateFromFile()
        Else
            LoadXMLSchema()
            doc.Save(ConfigFileName)
        End If
    End Sub

    ''' <summary>
    ''' Plain-XML counterpart of Save: copies the properties into doc, then writes the XML with
    ''' doc.Save and no whole-file encryption.
    ''' </summary>
    Private Sub SaveConfiguration()
        UpdateOnFile()
        doc.Save(ConfigFileName)
    End Sub

#End Region
#Region "Campos Publicos"
    ''' <summary>
    ''' A file whose text passes Funciones.IsBase64String is treated as already encrypted and is
    ''' decrypted before parsing. When the file is missing, a document is built from the current
    ''' property values and written encrypted, and the properties and CONN_STRING fields are left as
    ''' they were.
    ''' </summary>
    Public Sub Read()
        If IO.File.Exists(ConfigFileName) Then
            Dim xmlStr = IO.File.ReadAllText(ConfigFileName)

            If Funciones.IsBase64String(xmlStr) Then
                xmlStr = CLS_Encryption.AES256_Decrypt(xmlStr)
            Else
                ' Plain text is encrypted and written back so the next Read takes the Base64
                ' branch; xmlStr itself stays plain so that LoadXml below can still parse it.
                Dim xmlKey = CLS_Encryption.AES256_Encrypt(xmlStr)
                IO.File.WriteAllText(ConfigFileName, xmlKey)
            End If

            ' LoadXml throws XmlException if the text is not well-formed XML, and nothing here
            ' catches it.
            doc.LoadXml(xmlStr)
            UpdateFromFile()
        Else
            ' LoadXMLSchema already encrypts each value through GetValue, so the file written
            ' below is encrypted per attribute and then again as a whole.
            LoadXMLSchema()

            Dim xmlStr = doc.InnerXml
            xmlStr = CLS_Encryption.AES256_Encrypt(xmlStr)
            IO.File.WriteAllText(ConfigFileName, xmlStr)

        End If
    End Sub

    ''' <summary>
    ''' SetOnDoc only updates elements already present, so Read or LoadXMLSchema must have filled
    ''' doc on this instance first; otherwise no property values reach the file. The document text
    ''' is then encrypted and overwrites ConfigFileName.
    ''' </summary>
    Public Sub Save()
        UpdateOnFile()
        Dim xmlStr = doc.InnerXml
        xmlStr = CLS_Encryption.AES256_Encrypt(xmlStr)
        IO.File.WriteAllText(ConfigFileName, xmlStr)
    End Sub

    ''' <summary>
    ''' Rebuilds doc from the current properties, each passed through GetValue so that the
    ''' attributes hold encrypted text. The first Config element carries both Sistema="System" and
    ''' Subsidiaria="Config1". The second carries only Subsidiaria="Config1" and stores the license
    ''' database under the generic names Server, Username, Password and Licencia.
    ''' </summary>
    Public Sub LoadXMLSchema()
        Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""ISO-8859-1""?>")
        sb.Append(vbCrLf)
        sb.Append("<configuration>")
        sb.Append(vbCrLf)
        sb.Append("  <Config Sistema=""System"" Subsidiaria=""Config1"">")
        sb.Append(vbCrLf)
        ' Element names must match the keys used in UpdateOnFile and UpdateFromFile. An element
        ' left out here is skipped by SetOnDoc on save and read back as empty by GetFromDoc.
        sb.AppendFormat("    <Server Value=""" & GetValue(Me.Server) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <Username Value=""" & GetValue(Me.Username) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <Password Value=""" & GetValue(Me.Password) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <ServerPassword Value=""" & GetValue(Me.ServerPassword) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <UsernamePassword Value=""" & GetValue(Me.UsernamePassword) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <PasswordPassword Value=""" & GetValue(Me.PasswordPassword) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <ServerWelravia Value=""" & GetValue(Me.ServerWelravia) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <UsernameWelravia Value=""" & GetValue(Me.UsernameWelravia) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <PasswordWelravia Value=""" & GetValue(Me.PasswordWelravia) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbSystem Value=""" & GetValue(Me.DbSystem) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbPass Value=""" & GetValue(Me.DbPass) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbWelravia Value=""" & GetValue(Me.DbWelravia) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <LicenseCode Value=""" & GetValue(Me.LicenseCode) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <ProjectCode Value=""" & GetValue(Me.ProjectCode) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <ProjectName Value=""" & GetValue(Me.ProjectName) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <LicenseObjectId Value=""" & GetValue(Me.LicenseObjectId) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <LicenseSerial Value=""" & GetValue(Me.LicenseSerial) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbMinetraServer Value=""" & GetValue(Me.DbMinetraServer) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbMinetraUser Value=""" & GetValue(Me.DbMinetraUser) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbMinetraPassword Value=""" & GetValue(Me.DbMinetraPassword) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <DbRalriRaBase Value=""" & GetValue(Me.DbRalriRaBase) & """ />{0}", vbCrLf)
        sb.Append("  </Config>" & vbCrLf)
        ' The missing Sistema attribute is the only thing that tells this element apart from the
        ' first, which is why the other methods select it with not(@Sistema).
        sb.Append("  <Config Subsidiaria=""Config1"">" & vbCrLf)
        sb.AppendFormat("    <Server Value=""" & GetValue(Me.LicenseServer) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <Username Value=""" & GetValue(Me.LicenseUsername) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <Password Value=""" & GetValue(Me.LicensePassword) & """ />{0}", vbCrLf)
        sb.AppendFormat("    <Licencia Value=""" & GetValue(Me.DbLicense) & """ />{0}", vbCrLf)
        sb.Append("  </Config>" & vbCrLf)
        sb.Append("</configuration>")
        doc.LoadXml(sb.ToString())
    End Sub

    Private Function GetFromDoc(ByVal path As String, ByVal key As String, ByVal defaultValue As String) As String
        ' Looks under path for the child element named key. For example,
        ' path P and key "Server" select P/Server. A missing node yields
        ' defaultValue, and a node that is found must carry a Value attribute.
        Dim xNode = doc.SelectSingleNode(path & "/" & key)
        If xNode IsNot Nothing Then
            Return xNode.Attributes("Value").InnerText
        End If
        Return defaultValue
    End Function

    ''' <summary>
    ''' Mirrors GetFromDoc: a missing element is ignored rather than created, and a found element
    ''' without a Value attribute makes the assignment throw a NullReferenceException.
    ''' </summary>
    Private Sub SetOnDoc(ByVal path As String, ByVal key As String, ByVal value As String)
        Dim xNode = doc.SelectSingleNode(path & "/" & key)
        If xNode IsNot Nothing Then
            xNode.Attributes("Value").InnerText = value
        End If
    End Sub


    ''' <summary>
    ''' Retorna una copia del archivo de configuración
    ''' </summary>
    ''' <returns></returns>
    Public Function Copy() As CLS_Config99
        ' The result is typed CLS_Config99, not CLS_ConfigCorp. Which values are carried over is
        ' decided by CLS_Reflection.CopyPropertyValues.
        Return CLS_Reflection.CopyPropertyValues(Me)
    End Function

#End Region
#Region "Funciones Privadas"

    ''' <summary>
    ''' Writes each property, encrypted through GetValue, into the Value attribute of its element in
    ''' doc. Only doc changes here; the caller writes the file.
    ''' </summary>
    Private Sub UpdateOnFile()
        SetOnDoc("/configuration/Config[@Sistema='System']", "Server", GetValue(Me.Server))
        SetOnDoc("/configuration/Config[@Sistema='System']", "Username", GetValue(Me.Username))
        SetOnDoc("/configuration/Config[@Sistema='System']", "Password", GetValue(Me.Password))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbSystem", GetValue(Me.DbSystem))

        SetOnDoc("/configuration/Config[@Sistema='System']", "ServerPassword", GetValue(Me.ServerPassword))
        SetOnDoc("/configuration/Config[@Sistema='System']", "UsernamePassword", GetValue(Me.UsernamePassword))
        SetOnDoc("/configuration/Config[@Sistema='System']", "PasswordPassword", GetValue(Me.PasswordPassword))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbPass", GetValue(Me.DbPass))

        SetOnDoc("/configuration/Config[@Sistema='System']", "ServerWelravia", GetValue(Me.ServerWelravia))
        SetOnDoc("/configuration/Config[@Sistema='System']", "UsernameWelravia", GetValue(Me.UsernameWelravia))
        SetOnDoc("/configuration/Config[@Sistema='System']", "PasswordWelravia", GetValue(Me.PasswordWelravia))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbWelravia", GetValue(Me.DbWelravia))

        SetOnDoc("/configuration/Config[@Sistema='System']", "DbMinetraServer", GetValue(Me.DbMinetraServer))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbMinetraUser", GetValue(Me.DbMinetraUser))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbMinetraPassword", GetValue(Me.DbMinetraPassword))
        SetOnDoc("/configuration/Config[@Sistema='System']", "DbRalriRaBase", GetValue(Me.DbRalriRaBase))

        SetOnDoc("/configuration/Config[@Sistema='System']", "LicenseCode", GetValue(Me.LicenseCode))
        SetOnDoc("/configuration/Config[@Sistema='System']", "ProjectCode", GetValue(Me.ProjectCode))
        SetOnDoc("/configuration/Config[@Sistema='System']", "ProjectName", GetValue(Me.ProjectName))
        SetOnDoc("/configuration/Config[@Sistema='System']", "LicenseObjectId", GetValue(Me.LicenseObjectId))
        SetOnDoc("/configuration/Config[@Sistema='System']", "LicenseSerial", GetValue(Me.LicenseSerial))

        ' License settings go to the Config1 element without Sistema; the System one is also Config1.
        SetOnDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Server", GetValue(Me.LicenseServer))
        SetOnDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Username", GetValue(Me.LicenseUsername))
        SetOnDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Password", GetValue(Me.LicensePassword))
        SetOnDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Licencia", GetValue(Me.DbLicense))
    End Sub

    ''' <summary>
    ''' Reverse of UpdateOnFile. Each Value is read, or empty if the element is missing, then passed
    ''' through DecryptValue, so an entry that cannot be decrypted blanks its own property instead
    ''' of failing the whole read. The CONN_STRING fields are refreshed only at the end, so they
    ''' reflect the file as read. Later property changes do not reach them until this runs again.
    ''' </summary>
    Private Sub UpdateFromFile()
        Dim str = GetFromDoc("/configuration/Config[@Sistema='System']", "Server", String.Empty)
        str = DecryptValue(str)
        Me.Server = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "Username", String.Empty)
        str = DecryptValue(str)
        Me.Username = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "Password", String.Empty)
        str = DecryptValue(str)
        Me.Password = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbSystem", String.Empty)
        str = DecryptValue(str)
        Me.DbSystem = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "ServerPassword", String.Empty)
        str = DecryptValue(str)
        Me.ServerPassword = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "UsernamePassword", String.Empty)
        str = DecryptValue(str)
        Me.UsernamePassword = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "PasswordPassword", String.Empty)
        str = DecryptValue(str)
        Me.PasswordPassword = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbPass", String.Empty)
        str = DecryptValue(str)
        Me.DbPass = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "ServerWelravia", String.Empty)
        str = DecryptValue(str)
        Me.ServerWelravia = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "UsernameWelravia", String.Empty)
        str = DecryptValue(str)
        Me.UsernameWelravia = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "PasswordWelravia", String.Empty)
        str = DecryptValue(str)
        Me.PasswordWelravia = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbWelravia", String.Empty)
        str = DecryptValue(str)
        Me.DbWelravia = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "LicenseCode", String.Empty)
        str = DecryptValue(str)
        Me.LicenseCode = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "ProjectCode", String.Empty)
        str = DecryptValue(str)
        Me.ProjectCode = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "ProjectName", String.Empty)
        str = DecryptValue(str)
        Me.ProjectName = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "LicenseObjectId", String.Empty)
        str = DecryptValue(str)
        Me.LicenseObjectId = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "LicenseSerial", String.Empty)
        str = DecryptValue(str)
        Me.LicenseSerial = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbMinetraServer", String.Empty)
        str = DecryptValue(str)
        Me.DbMinetraServer = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbMinetraUser", String.Empty)
        str = DecryptValue(str)
        Me.DbMinetraUser = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbMinetraPassword", String.Empty)
        str = DecryptValue(str)
        Me.DbMinetraPassword = str

        str = GetFromDoc("/configuration/Config[@Sistema='System']", "DbRalriRaBase", String.Empty)
        str = DecryptValue(str)
        Me.DbRalriRaBase = str

        ' From here on, values come from the second Config element, where the generic element
        ' names map to the License properties and DbLicense.
        str = GetFromDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Server", String.Empty)
        str = DecryptValue(str)
        Me.LicenseServer = str

        str = GetFromDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Username", String.Empty)
        str = DecryptValue(str)
        Me.LicenseUsername = str

        str = GetFromDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Password", String.Empty)
        str = DecryptValue(str)
        Me.LicensePassword = str

        str = GetFromDoc("/configuration/Config[@Subsidiaria='Config1'][not(@Sistema)]", "Licencia", String.Empty)
        str = DecryptValue(str)
        Me.DbLicense = str

        '--->  Actualizando los valores del Connection String
        Me.CONN_STRING_SIST = SystemConnectionString
        Me.CONN_STRING_PASS = PassConnectionString
        ' CONN_STRING_BOOK receives the Welravia connection string.
        Me.CONN_STRING_BOOK = WelraviaConnectionString
        Me.CONN_STRING_MINETRA = DbMinetraConnectionString
    End Sub

    ''' <summary>
    ''' Despite its name, this returns the encrypted form of the value, using CLS_Encryption.Encrypt
    ''' rather than AES256_Encrypt. Every attribute written to doc passes through here.
    ''' </summary>
    Private Function GetValue(ByVal value As String) As String
        Return CLS_Encryption.Encrypt(value)
    End Function

    ''' <summary>
    ''' Any exception from Decrypt yields an empty string instead of propagating, so a corrupt or
    ''' plain attribute only empties its own property.
    ''' </summary>
    Private Function DecryptValue(ByVal value As String) As String
        Try
            Dim decrypted = CLS_Encryption.Decrypt(value)
            Return decrypted
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' SQL-login form; for example, ("srv", "sa", "pw", "Sales") gives "Server=srv;User Id=sa;
    ''' Password=pw;Database=Sales". Values are inserted as given, without quoting.
    ''' </summary>
    Private Shared Function GetConnectionString(ByVal server As String, ByVal user As String, ByVal password As String, ByVal database As String)
        Return String.Format("Server={0};User Id={1}; Password={2};Database={3}", server, user, password, database)
    End Function


    ''' <summary>
    ''' Integrated-security form, with the catalog placed before the server; for example, ("srv",
    ''' "Sales") gives "Integrated Security=Yes;Initial Catalog=Sales;Server=srv".
    ''' </summary>
    Private Shared Function GetConnectionString(ByVal server As String, ByVal database As String)
        Return String.Format("Integrated Security=Yes;Initial Catalog={0};Server={1}", database, server)
    End Function

    ''' <summary>
    ''' Checks the system, password and Welravia databases in that order and stops at the first
    ''' failure. It never returns False: it either returns True or throws with the first error's
    ''' message wrapped. Minetra and license databases are not checked here.
    ''' </summary>
    Public Function VerifyConnectionToDatabases() As Boolean
        Try
            If Not SqlHelper.VerifyDatabaseConnection(SystemConnectionString) Then
                Throw New Exception("ERROR_CONECTION_TO_DATABASE")
            End If

            If Not SqlHelper.VerifyDatabaseConnection(PassConnectionString) Then
                Throw New Exception("ERROR_CONECTION_TO_DATABASE")
            End If

            If Not SqlHelper.VerifyDatabaseConnection(WelraviaConnectionString) Then
                Throw New Exception("ERROR_CONECTION_TO_DATABASE")
            End If

            Return True

        Catch ex As Exception
            ' A check that returns False produces "ERROR_VERIFY_CONNECTION_TO_DATABASE.
            ' ERROR_CONECTION_TO_DATABASE."; exceptions from SqlHelper are wrapped the same way,
            ' and the original exception is not kept as InnerException.
            Dim strError As String = String.Format("ERROR_VERIFY_CONNECTION_TO_DATABASE. {0}.", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Function

    ''' <summary>
    ''' Retorna si puede leer la base de datos de Minetra sin error, usa el timeout por default
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerifyExistDbMinetra() As Boolean
        ' Delegates to the overload below, passing 30 as the timeout.
        Return VerifyExistDbMinetra(30)
    End Function

    ''' <summary>
    ''' Retorna si puede leer la base de datos de Minetra sin error, acepta definir un TimeOut
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerifyExistDbMinetra(ByVal TimeOut As Integer) As Boolean
        ' Returns SqlHelper's result directly instead of turning False into an exception as
        ' VerifyConnectionToDatabases does.
        Return SqlHelper.VerifyDatabaseConnection(DbMinetraConnectionString, TimeOut)
    End Function
#End Region

    #Region "Campos Readonly"

    ''' <summary>
    ''' Uses a SQL login when Username is non-empty and integrated security otherwise, in which case
    ''' Password is ignored. For example, Server " srv ", an empty Username and DbSystem "Sales"
    ''' give "Integrated Security=Yes;Initial Catalog=Sales;Server=srv". A Username of " " counts as
    ''' set and yields "User Id=;". Trim throws if any property used here was set to Nothing.
    ''' </summary>
    Public ReadOnly Property SystemConnectionString() As String
        Get
            If Not String.IsNullOrEmpty(Username) Then
                Return GetConnectionString(Me.Server.Trim(), Me.Username.Trim(), Me.Password.Trim(), Me.DbSystem.Trim())
            Else
                Return GetConnectionString(Me.Server.Trim(), Me.DbSystem.Trim())
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same rule as SystemConnectionString, applied to ServerPassword, UsernamePassword,
    ''' PasswordPassword and DbPass; UsernamePassword decides which form is built.
    ''' </summary>
    Public ReadOnly Property PassConnectionString() As String
        Get
            If Not String.IsNullOrEmpty(UsernamePassword) Then
                Return GetConnectionString(Me.ServerPassword.Trim(), Me.UsernamePassword.Trim(), Me.PasswordPassword.Trim(), Me.DbPass.Trim())
            Else
                Return GetConnectionString(Me.ServerPassword.Trim(), Me.DbPass.Trim())
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same rule, applied to the Welravia settings, with UsernameWelravia deciding the form.
    ''' </summary>
    Public ReadOnly Property WelraviaConnectionString() As String
        Get
            If Not String.IsNullOrEmpty(UsernameWelravia) Then
                Return GetConnectionString(Me.ServerWelravia.Trim(), Me.UsernameWelravia.Trim(), Me.PasswordWelravia.Trim(), Me.DbWelravia.Trim())
            Else
                Return GetConnectionString(Me.ServerWelravia.Trim(), Me.DbWelravia.Trim())
            End If
        End Get
    End Property

    ''' <summary>
    ''' There are three cases. A non-empty DbMinetraUser gives a SQL login. With no user, a
    ''' non-blank DbRalriRaBase gives integrated security. With neither, the SQL-login form is built
    ''' with empty user, password and database, for example "Server=srv;User Id=;
    ''' Password=;Database=". The user test uses IsNullOrEmpty while the database test uses
    ''' IsNullOrWhiteSpace, so a blank database of "  " falls into the third case.
    ''' </summary>
    Public ReadOnly Property DbMinetraConnectionString() As String
        Get
            If Not String.IsNullOrEmpty(DbMinetraUser) Then
                Return GetConnectionString(Me.DbMinetraServer.Trim(), Me.DbMinetraUser.Trim(), Me.DbMinetraPassword.Trim(), Me.DbRalriRaBase.Trim())
            Else
                If Not String.IsNullOrWhiteSpace(Me.DbRalriRaBase) Then
                    Return GetConnectionString(Me.DbMinetraServer.Trim(), Me.DbRalriRaBase.Trim())
                Else
                    Return GetConnectionString(Me.DbMinetraServer.Trim(), Me.DbMinetraUser.Trim(), Me.DbMinetraPassword.Trim(), Me.DbRalriRaBase.Trim())
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Always builds the SQL-login form, even when LicenseUsername is empty, which produces "User
    ''' Id=;" rather than integrated security.
    ''' </summary>
    Public ReadOnly Property LicenseConnectionString() As String
        Get
            Return GetConnectionString(Me.LicenseServer.Trim(), Me.LicenseUsername.Trim(), Me.LicensePassword.Trim(), Me.DbLicense.Trim())
        End Get
    End Property

#End Region

End Class
End Namespace
