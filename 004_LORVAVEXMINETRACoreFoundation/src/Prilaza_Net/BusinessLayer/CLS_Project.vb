' Turns a project's stored settings into connection objects for its ebook, passwords and welravia
' databases, and wraps the data-layer calls that create those databases from scripts, create or
' patch their tables, and check their schemas. Most public methods catch any exception, write a
' message to the console and throw a new plain Exception that carries only the original message
' text; a few show a MessageBox and return a default instead. Project rows travel two ways: to and
' from the PRO_PROYECTOKEY table over the corporate Minetra connection, and to and from the local
' Projects.sys file as DataSet XML encrypted field by field and then as a whole. A backup first
' needs BackupCanBeDone to pass, then writes three .bak files into the folder named by the
' welravia client configuration, and then writes one log entry.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Components
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace Prilaza_Net.BusinessLayer
    ''' <summary>
    ''' This is the business-level entry point for a project's three databases. It builds connection
    ''' settings, creates and checks databases, saves the license locally, writes project rows to
    ''' the central Minetra database, keeps the encrypted Projects.sys file, and handles backup and
    ''' restore.
    ''' </summary>
    Public Class CLS_Project
        ''' <summary>
        ''' Data-layer instance shared by the create and verify wrappers. GetEntityObject,
        ''' GetProjects and UpdateVersion build a fresh DataLayer.CLS_Project for each call instead
        ''' of using this field.
        ''' </summary>
        Dim co As New DataLayer.CLS_Project

        ''' <summary>
        ''' Name of the encrypted local project list. SerializeProjects and DeserializeProjects open
        ''' a file with this same name as a relative path, so it resolves against the current
        ''' directory at the time of the call.
        ''' </summary>
        Public Const SerializeFile As String = "Projects.sys"

#Region "Obtener Cadenas de Conexión"
        ''' <summary>
        ''' Obtiene un objeto que contiene las cadenas de conexión a las bases de datos ebook, PAss y Welravia.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetConnectionStringsObject(ProjectInfo As EntityObjects.CLS_ProjectInfo) As CLS_Config99
            Try
                ' The config receives the logged-in user's login when a user exists and the login
                ' is not empty. Otherwise it receives the placeholder "empty", which is the value
                ' ReadAndGetConnectionStringsObject always passes.
                Dim Usuario As String
                Usuario = "empty"

                If gUsuario IsNot Nothing Then
                    If Not String.IsNullOrEmpty(gUsuario.Login) Then
                        Usuario = gUsuario.Login
                    End If
                End If

                Dim gCONFIG As New CLS_Config99(Usuario, Environment.CurrentDirectory)

                ' Each of the three databases has its own server, user and password. The ebook
                ' database maps to the unsuffixed Server, Username and Password fields plus
                ' DbSystem. The passwords database maps to the *Password fields and DbPass.
                ' Welravia maps to the *Welravia fields and DbWelravia.
                gCONFIG.DbWelravia = ProjectInfo.WelraviaDatabase
                gCONFIG.DbPass = ProjectInfo.PasswordDatabase
                gCONFIG.DbSystem = ProjectInfo.EbookDatabase
                gCONFIG.ProjectCode = ProjectInfo.ProjectKey
                gCONFIG.ProjectName = ProjectInfo.ConfigurationName
                gCONFIG.Server = ProjectInfo.EbookServer
                gCONFIG.Username = ProjectInfo.EbookUser
                gCONFIG.Password = ProjectInfo.EbookPassword
                gCONFIG.ServerPassword = ProjectInfo.PasswordServer
                gCONFIG.UsernamePassword = ProjectInfo.PasswordUser
                gCONFIG.PasswordPassword = ProjectInfo.PasswordPassword
                gCONFIG.ServerWelravia = ProjectInfo.WelraviaServer
                gCONFIG.UsernameWelravia = ProjectInfo.WelraviaUser
                gCONFIG.PasswordWelravia = ProjectInfo.WelraviaPassword

                ' The license fields are copied directly from the project. IdSerial becomes the
                ' config's license code, and ConfigurationIsValid rejects an IdSerial of zero.
                gCONFIG.LicenseCode = ProjectInfo.IdSerial
                gCONFIG.ProjectCode = ProjectInfo.Id
                gCONFIG.LicenseObjectId = ProjectInfo.LicenseObjectId
                gCONFIG.LicenseSerial = ProjectInfo.LicenseSerial

                ' The CONN_STRING fields are copied from the config's connection-string properties
                ' only after every server, user and database field is set. Note the pairing: BOOK
                ' takes SystemConnectionString, PASS takes PassConnectionString and SIST takes
                ' WelraviaConnectionString.
                gCONFIG.CONN_STRING_BOOK = gCONFIG.SystemConnectionString
                gCONFIG.CONN_STRING_PASS = gCONFIG.PassConnectionString
                gCONFIG.CONN_STRING_SIST = gCONFIG.WelraviaConnectionString

                Return gCONFIG
            Catch ex As Exception
                ' The new Exception keeps only the text of the original message. Callers therefore
                ' lose the original exception type and stack trace and can match only on the
                ' message.
                Dim Msg As String = String.Format("Ocurrió un error al reordar la función para INSTANCIAR EL OBJETO CONFIG DE PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Uses the same field mapping as GetConnectionStringsObject, with two differences. The
        ''' user is always "empty", and the config first loads its stored values through Read.
        ''' Properties assigned from the project afterwards replace whatever Read placed in them.
        ''' Properties that are not assigned here keep the values Read gave them.
        ''' </summary>
        Public Function ReadAndGetConnectionStringsObject(ProjectInfo As EntityObjects.CLS_ProjectInfo) As CLS_Config99
            Try

                Dim gCONFIG As New CLS_Config99("empty", Environment.CurrentDirectory)

                ' Read runs before the project assignments. For every property set below, the
                ' project's value wins over the stored one.
                gCONFIG.Read()

                gCONFIG.DbWelravia = ProjectInfo.WelraviaDatabase
                gCONFIG.DbPass = ProjectInfo.PasswordDatabase
                gCONFIG.DbSystem = ProjectInfo.EbookDatabase
                gCONFIG.ProjectCode = ProjectInfo.ProjectKey
                gCONFIG.ProjectName = ProjectInfo.ConfigurationName
                gCONFIG.Server = ProjectInfo.EbookServer
                gCONFIG.Username = ProjectInfo.EbookUser
                gCONFIG.Password = ProjectInfo.EbookPassword
                gCONFIG.ServerPassword = ProjectInfo.PasswordServer
                gCONFIG.UsernamePassword = ProjectInfo.PasswordUser
                gCONFIG.PasswordPassword = ProjectInfo.PasswordPassword
                gCONFIG.ServerWelravia = ProjectInfo.WelraviaServer
                gCONFIG.UsernameWelravia = ProjectInfo.WelraviaUser
                gCONFIG.PasswordWelravia = ProjectInfo.WelraviaPassword

                gCONFIG.LicenseCode = ProjectInfo.IdSerial
                gCONFIG.ProjectCode = ProjectInfo.Id
                gCONFIG.LicenseObjectId = ProjectInfo.LicenseObjectId
                gCONFIG.LicenseSerial = ProjectInfo.LicenseSerial

                gCONFIG.CONN_STRING_BOOK = gCONFIG.SystemConnectionString
                gCONFIG.CONN_STRING_PASS = gCONFIG.PassConnectionString
                gCONFIG.CONN_STRING_SIST = gCONFIG.WelraviaConnectionString

                Return gCONFIG
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al obtener la Clase de Configuración del Proyecto. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

#End Region

#Region "Verificar conexión a las bases de datos del proyecto"
        ''' <summary>
        ''' Verificar la conexión a las bases de datos del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyConnectionToProjectDatabases(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Try
                ' Builds a fresh config from the project and lets it test the connections. The
                ' boolean is returned exactly as CLS_Config99 reports it. A failure inside
                ' GetConnectionStringsObject arrives already wrapped and gets a second prefix
                ' here.
                Dim gConfig As CLS_Config99 = GetConnectionStringsObject(ProjectInfo)
                Return gConfig.VerifyConnectionToDatabases()
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para ver las conexiones a las bases de datos del proyecto. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "Creación de base de datos para Book del proyecto"
        ''' <summary>
        ''' Crea la base de datos ebook del proyecto.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateEbookDatabase(Server As String, Database As String, UserName As String, Password As String) As Boolean
            Try
                ' Runs the ebook creation script through the data layer using SQL authentication.
                ' Unlike CreatePassDatabase and CreateDbRalriRabase, an empty user name does not
                ' switch this overload to Windows authentication.
                co.CreateProjectDatabase(Server, Database, UserName, Password, eBookCreateDatabaseScript)

                Return True
            Catch ex As Exception
                ' On any failure, the target database is dropped with the same server and
                ' credentials before the error is rethrown, so a retry begins without that
                ' database. If the drop itself throws, its exception leaves the method in place of
                ' the wrapped creation message.
                SqlHelper.DropDatabase(Server, UserName, Password, Database)

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Crea la base de datos ebook del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateEbookDatabase(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    ' Same steps as the string overload, fed from the project's ebook server,
                    ' database, user and password.
                    co.CreateProjectDatabase(.EbookServer, .EbookDatabase, .EbookUser, .EbookPassword, eBookCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.EbookServer, .EbookUser, .EbookPassword, .EbookDatabase)
                End With

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "Creación de la base de datos para Pass del proyecto"
        ''' <summary>
        ''' Crea la base de datos pass del proyecto.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreatePassDatabase(Server As String, Database As String, UserName As String, Password As String) As Boolean
            Try
                ' An empty user name selects Windows authentication for the creation. In VB, a
                ' Nothing string compares equal to String.Empty, so a Nothing user name also takes
                ' the Windows branch.
                If UserName <> String.Empty Then
                    co.CreateProjectDatabase(Server, Database, UserName, Password, PassCreateDatabaseScript)
                Else
                    co.CreateProjectDatabaseWithWindowsAuth(Server, Database, PassCreateDatabaseScript)
                End If

                Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS PASSWORDS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Crea la base de datos pass del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreatePassDatabase(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    ' This overload always uses SQL authentication with the project's
                    ' passwords-database fields. Unlike the string overload, it has no
                    ' Windows-authentication branch.
                    co.CreateProjectDatabase(.PasswordServer, .PasswordDatabase, .PasswordUser, .PasswordPassword, PassCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.PasswordServer, .PasswordUser, .PasswordPassword, .PasswordDatabase)
                End With

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS PASSWORDS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "Creación de la base de datos Welravia del proyecto"
        ''' <summary>
        ''' Crea la base de datos welravia del proyecto.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateWelraviaDatabase(Server As String, Database As String, UserName As String, Password As String) As Boolean
            Try
                ' Same create-then-drop-on-failure pattern as the ebook overload, using the
                ' welravia creation script and SQL authentication only.
                co.CreateProjectDatabase(Server, Database, UserName, Password, WelraviaCreateDatabaseScript)

                Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS WELRAVIA DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Crea la base de datos welravia del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateWelraviaDatabase(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            ' The welravia server, credentials and database from the project are used both to
            ' create and to drop the database.
            Try
                With ProjectInfo
                    co.CreateProjectDatabase(.WelraviaServer, .WelraviaDatabase, .WelraviaUser, .WelraviaPassword, WelraviaCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.WelraviaServer, .WelraviaUser, .WelraviaPassword, .WelraviaDatabase)
                End With

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS WELRAVIA DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "Creación del Sql para verificar el esquema de las bases de datos del proyecto"
        ''' <summary>
        ''' Verifica que la base de datos ebook corresponda al esquema solicitado.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function EbookDatabaseVerification(Server As String, Database As String, UserName As String, Password As String) As Boolean
            ' Hands the schema check for an ebook database to the data layer. There is no
            ' exception wrapping here, so errors reach the caller as the data layer raised them.
            Return co.EbookVerificationScript(Server, Database, UserName, Password)
        End Function

        ''' <summary>
        ''' Verifica que la base de datos welravia corresponda al esquema solicitado.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function WelraviaDatabaseVerification(Server As String, Database As String, UserName As String, Password As String) As Boolean
            ' Same direct pass-through as the ebook check, but for a welravia database.
            Return co.WelraviaVerificationScript(Server, Database, UserName, Password)
        End Function

        ''' <summary>
        ''' Verifica que la base de datos pass corresponda al esquema solicitado.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function PassDatabaseVerification(Server As String, Database As String, UserName As String, Password As String) As Boolean
            ' Same direct pass-through as the ebook check, but for a passwords database.
            Return co.PassVerificationScript(Server, Database, UserName, Password)
        End Function

        ''' <summary>
        ''' Verifica que la base de datos exportación/Finalebook corresponda al esquema solicitado.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FinaleBookVerificationStruct(Server As String, Database As String, UserName As String, Password As String) As Boolean
            ' Checks the structure of the export database through the data layer. No other method
            ' in this class calls it.
            Return co.FinaleBookVerificationStruct(Server, Database, UserName, Password)
        End Function

        ''' <summary>
        ''' These connection-string overloads are what the Verify*DatabaseSchema methods call, after
        ''' the tables have been created or patched.
        ''' </summary>
        Public Function EbookDatabaseVerification(ConnectionString As String) As Boolean
            Return co.EbookVerificationScript(ConnectionString)
        End Function

        Public Function WelraviaDatabaseVerification(ConnectionString As String) As Boolean
            Return co.WelraviaVerificationScript(ConnectionString)
        End Function

        Public Function PassDatabaseVerification(ConnectionString As String) As Boolean
            Return co.PassVerificationScript(ConnectionString)
        End Function

        Public Function FinaleBookVerificationStruct(ConnectionString As String) As Boolean
            Return co.FinaleBookVerificationStruct(ConnectionString)
        End Function

#End Region

#Region "Verificar el esquema de las bases de datos del proyecto"
        ''' <summary>
        ''' Verifica el esquema de la base de datos ebook del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyEbookDatabaseSchema(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            ' The config is built before any schema work. If that step fails, the error carries
            ' the config-building message, and this method adds no message of its own.
            Return VerifyEbookDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function

        ''' <summary>
        ''' Verifica el esquema de la base de datos ebook del proyecto.
        ''' </summary>
        ''' <param name="gConfig"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyEbookDatabaseSchema(gConfig As CLS_Config99) As Boolean
            Try
                ' The expected ebook tables come from CLS_EBOOKSTRUCT as a DataSet whose tables
                ' describe the schema. VerifyDBStruct needs each of those tables to be a
                ' DatabaseSchemaDataTable.
                Dim myDataSet As DataSet = eBook.CLS_EBOOKSTRUCT.getTableStruct()

                'crear las tablas
                VerifyDBStruct(myDataSet, gConfig.SystemConnectionString)

                ' The verification script runs only after the tables exist. Its return value is
                ' not used, so the method reports True whenever nothing throws.
                EbookDatabaseVerification(gConfig.SystemConnectionString)

                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para VERIFICAR EL ESQUEMA DE LA BASE DE DATOS EBOOK DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Verifica el esquema de la base de datos pass del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyPasswordsDatabaseSchema(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Return VerifyPasswordsDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function

        ''' <summary>
        ''' Verifica el esquema de la base de datos pass del proyecto.
        ''' </summary>
        ''' <param name="gConfig"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyPasswordsDatabaseSchema(gConfig As CLS_Config99) As Boolean
            Try
                ' Same two-step check as the ebook schema: the expected tables come from
                ' CLS_ABCPSTRUCT, are applied to the passwords connection, and then the
                ' verification script runs.
                Dim myDataSet As DataSet = DORVOVIK.CLS_ABCPSTRUCT.getTableStruct()

                'crear las tablas
                VerifyDBStruct(myDataSet, gConfig.PassConnectionString)

                ' As with ebook, the verification result is not used; only an exception changes
                ' the outcome.
                PassDatabaseVerification(gConfig.PassConnectionString)

                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para VERIFICAR EL ESQUEMA DE LA BASE DE DATOS PASS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Verifica el esquema de la base de datos Welravia del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyWelraviaDatabaseSchema(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Return VerifyWelraviaDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function

        ''' <summary>
        ''' Verifica el esquema de la base de datos Welravia del proyecto.
        ''' </summary>
        ''' <param name="gConfig"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyWelraviaDatabaseSchema(gConfig As CLS_Config99) As Boolean
            Try
                ' Same two-step check for welravia: the tables come from CLS_TableStruct, are
                ' applied to the welravia connection, and then the verification script runs.
                Dim myDataSet As DataSet = Welravia.CLS_TableStruct.getTableStruct()

                'crear las tablas
                VerifyDBStruct(myDataSet, gConfig.WelraviaConnectionString)

                ' As with the other two databases, only an exception from this call affects the
                ' result.
                WelraviaDatabaseVerification(gConfig.WelraviaConnectionString)

                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para VERIFICAR EL ESQUEMA DE LA BASE DE DATOS USUARIOS DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Brings a database up to an expected schema one table at a time. A missing table is
        ''' created whole. An existing table is passed to VerifyTableDefinition against its
        ''' definition. A Nothing DataSet, or one with no tables, does nothing and still returns
        ''' True.
        ''' </summary>
        Private Function VerifyDBStruct(ByVal myDataSet As DataSet, ConnectionString As String) As Boolean
            Try

                If Not myDataSet Is Nothing AndAlso myDataSet.Tables.Count > 0 Then
                    ' The loop variable is typed as DatabaseSchemaDataTable, so a plain DataTable
                    ' in the set fails the cast at run time. That failure is wrapped by the catch
                    ' below.
                    For Each dt As DatabaseSchemaDataTable In myDataSet.Tables
                        If Not SqlHelper.TableExists(dt.TableName, ConnectionString) Then
                            SqlHelper.CreateTable(dt, ConnectionString)
                        Else
                            SqlHelper.VerifyTableDefinition(dt, ConnectionString)
                        End If
                    Next
                End If

                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para VERIFICAR EL ESQUEMA. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "Validadciones de la configuración"
        ''' <summary>
        ''' Valida que la configuración sea válida.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <param name="WindowsAuth"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ConfigurationIsValid(ProjectInfo As EntityObjects.CLS_ProjectInfo, WindowsAuth As Boolean) As Boolean
            ' The checks run in a fixed order and stop at the first gap by throwing, so the method
            ' returns True or throws and never returns False. The order is: client, project name,
            ' ebook database and server, welravia database and server, passwords database and
            ' server, then executable version, serial, license object, license serial and project
            ' key. For example, with WindowsAuth False and an empty EbookPassword, the ebook
            ' password message is thrown before any welravia field is read.
            With ProjectInfo
                If .ClientId = 0 Then
                    Throw New Exception("La Licencia Minetra no contiene un Cliente Asignado, por favor comuniquese con su administrador.")
                ElseIf String.IsNullOrEmpty(.ConfigurationName) Then
                    Throw New Exception("La Licencia Minetra no contiene un nombre de Proyecto asignado.")
                ElseIf String.IsNullOrEmpty(.EbookDatabase) Then
                    Throw New Exception("La Licencia Minetra no contiene un nombre de Base de Datos Ebook asignado.")
                ElseIf String.IsNullOrEmpty(.EbookServer) Then
                    Throw New Exception("La Licencia Minetra no contiene un nombre de Base de Datos Ebook asignado.")
                Else
                    ' With Windows authentication, the SQL password and user are skipped for each
                    ' of the three databases; only the database and server names are required.
                    If Not WindowsAuth Then
                        If String.IsNullOrEmpty(.EbookPassword) Then
                            Throw New Exception("La Licencia Minetra no contiene una contraseña Ebook asignada.")
                        ElseIf String.IsNullOrEmpty(.EbookUser) Then
                            Throw New Exception("La Licencia Minetra no contiene un Usuario Ebook asignado.")
                        End If
                    End If
                    If String.IsNullOrEmpty(.WelraviaDatabase) Then
                        Throw New Exception("La Licencia Minetra no contiene un nombre de Base de Datos de Usuarios asignado.")
                    ElseIf String.IsNullOrEmpty(.WelraviaServer) Then
                        Throw New Exception("La Licencia Minetra no contiene un nombre de Servidor de Base de Datos de Usuarios asignado.")
                    Else
                        If Not WindowsAuth Then
                            If String.IsNullOrEmpty(.WelraviaPassword) Then
                                Throw New Exception("La Licencia Minetra no contiene una contraseña de la Base de Datos de Usuarios asignada.")
                            ElseIf String.IsNullOrEmpty(.WelraviaUser) Then
                                Throw New Exception("La Licencia Minetra no contiene un Usuario de Base de Datos de Usuarios asignado.")
                            End If
                        End If
                        If String.IsNullOrEmpty(.PasswordDatabase) Then
                            Throw New Exception("La Licencia Minetra no contiene un nombre de Base de Datos de Passwords asignado.")
                        ElseIf String.IsNullOrEmpty(.PasswordServer) Then
                            Throw New Exception("La Licencia Minetra no contiene un nombre de Servidor de Base de Datos de Passwords asignado.")
                        Else
                            If Not WindowsAuth Then
                                If String.IsNullOrEmpty(.PasswordPassword) Then
                                    Throw New Exception("La Licencia Minetra no contiene una contraseña para la Base de Datos de Passwords asignada.")
                                ElseIf String.IsNullOrEmpty(.PasswordUser) Then
                                    Throw New Exception("La Licencia Minetra no contiene un Usuario para la Base de Datos de Passwords asignado.")
                                End If
                            End If
                            If String.IsNullOrEmpty(.Exe_Version) Then
                                Throw New Exception("El Proyecto actual no posee una versión de ejecutable asignada, por favor comuniquese con su administrador.")
                            ' An IdSerial of zero counts as "no license key". This is the same
                            ' value that GetConnectionStringsObject stores as the config's license
                            ' code.
                            ElseIf .IdSerial = 0 Then
                                Throw New Exception("La Licencia Minetra no contiene una llave de licencia generada, por favor comuniquese con su administrador.")
                            ElseIf String.IsNullOrEmpty(.LicenseObjectId) Then
                                Throw New Exception("La Licencia Minetra no contiene un objeto asignado, por favor comuniquese con su administrador.")
                            ElseIf String.IsNullOrEmpty(.LicenseSerial) Then
                                Throw New Exception("La Licencia Minetra no contiene un Serial propio, por favor comuniquese con su administrador.")
                            Else
                                ' The project key is checked last and only after every license
                                ' field is present. Its message is the same text used for a
                                ' missing project name.
                                If String.IsNullOrEmpty(.ProjectKey) Then
                                    Throw New Exception("La Licencia Minetra no contiene un nombre de Proyecto asignado.")
                                End If
                            End If
                        End If
                    End If
                End If
            End With

            Return True
        End Function
#End Region

#Region "Creación de la base de datos Minetra"
        ''' <summary>
        ''' Crea la base de datos minetra del proyecto.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateDbRalriRabase(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    ' Unlike the other project overloads, this one returns the data layer's own
                    ' result instead of a fixed True. The database name comes from RalriRabase,
                    ' and the server and credentials come from the Minetra fields.
                    Return co.CreateProjectDatabase(.MinetraServer, .RalriRabase, .MinetraUser, .MinetraPassword, MinetraCreateDatabaseScript)
                End With
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.MinetraServer, .MinetraUser, .MinetraPassword, .RalriRabase)
                End With

                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS MINETRA DEL PROYECTO. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Crea la base de datos minetra del proyecto.
        ''' </summary>
        ''' <param name="Server"></param>
        ''' <param name="Database"></param>
        ''' <param name="UserName"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateDbRalriRabase(Server As String, Database As String, UserName As String, Password As String) As Boolean
            Try
                ' Follows the same empty-user rule as CreatePassDatabase: an empty or Nothing user
                ' name switches the creation to Windows authentication.
                If UserName <> String.Empty Then
                    co.CreateProjectDatabase(Server, Database, UserName, Password, MinetraCreateDatabaseScript)
                Else
                    co.CreateProjectDatabaseWithWindowsAuth(Server, Database, MinetraCreateDatabaseScript)
                End If

                Return True
            Catch ex As Exception
                ' The cleanup drop runs before the rethrow, as in the other create methods. This
                ' overload does not write the message to the console.
                SqlHelper.DropDatabase(Server, UserName, Password, Database)

                Throw New Exception(String.Format("Ocurrió un error al realizar la función para CREAR LA BASE DE DATOS MINETRA DEL PROYECTO. | ERROR: {0}", ex.Message))
            End Try
        End Function
#End Region

#Region "Guardado de la Licencia en Sqllocaldb"
        ''' <summary>
        ''' Guarda la licencia asociada al proyecto en la base de datos local de SQLLocalDB.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <param name="LicenseInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveLicenseToLocalServer(ProjectInfo As EntityObjects.CLS_ProjectInfo, LicenseInfo As EntityObjects.CLS_LicenseInfo) As Boolean
            Try
                ' Both the project and the license are required. If either is Nothing, the method
                ' throws, and the catch below wraps that message as well, so the caller receives
                ' it inside the local-save error text.
                If LicenseInfo IsNot Nothing AndAlso ProjectInfo IsNot Nothing Then

                    Dim LocalLicense As New CLS_LocalLicense
                    ' An existing local license entity is loaded and updated in place, so
                    ' properties not assigned below keep the values loaded with it. When none
                    ' exists, a new empty entity is used.
                    Dim localLicenseInfo As EntityObjects.CLS_LocalLicenseInfo = LocalLicense.GetEntityObject
                    If localLicenseInfo Is Nothing Then
                        localLicenseInfo = New EntityObjects.CLS_LocalLicenseInfo
                    End If
                    With localLicenseInfo

                        ' The client id, project id, project name and product version come from
                        ' the project. Every other value comes from the license, with
                        ' VerificationDate stored as LastVerification.
                        .ClientId = ProjectInfo.ClientId
                        .ClientType = LicenseInfo.ClientType
                        .ExpirationDate = LicenseInfo.ExpirationDate
                        .IsLibrary = LicenseInfo.IsLibrary
                        .LastVerification = LicenseInfo.VerificationDate
                        .LicenseCode = LicenseInfo.LicenseKey
                        .LicenseId = LicenseInfo.Id
                        .LicenseStatus = LicenseInfo.Status
                        .LicenseType = LicenseInfo.LicenseType
                        .MaxProjects = LicenseInfo.MaximumProjects
                        .MaxUsers = LicenseInfo.MaximumUsers
                        .ProductVersion = ProjectInfo.Exe_Version
                        .ProjectId = ProjectInfo.Id
                        .ProjectName = ProjectInfo.ConfigurationName

                    End With
                    ' Saving is left entirely to CLS_LocalLicense. Any failure there is wrapped by
                    ' the catch below.
                    LocalLicense.Save(localLicenseInfo)

                    Return True
                Else
                    Throw New Exception("Algunos de los datos de la licencia y el proyecto no concuerdan o no se han especificado, por favor verifique que todos los datos estén escritos correctamente y que coincidan.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para GUARDAR LA LICENCIA EN EL ALMACEN LOCAL. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
#End Region

#Region "GUARDADO DE PROYECTOS EN SERVIDORES"
        ''' <summary>
        ''' Guarda los proyectos en el servidor de proyectos.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveProjectsWS(ProjectInfo As EntityObjects.CLS_ProjectInfo) As Integer
            Try
                Return 0
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al realizar la función para GUARDAR LA LICENCIA EN EL SERVIDOR DE LICENCIAS. | ERROR: {0}", ex.Message))
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Guarda los proyectos en el servidor de proyectos.
        ''' </summary>
        ''' <param name="ProjectInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveProjectsLocal(ProjectInfo As EntityObjects.CLS_ProjectInfo, License As String) As Integer
            ' Appends a project row to PRO_PROYECTOKEY in the corporate Minetra database. The new
            ' CONSECUTIVO is one more than the largest existing value. Errors are shown in a
            ' MessageBox instead of being thrown. In that case the method returns whatever ID
            ' held, which is 0 unless the insert had already returned.
            Dim SQL As New System.Text.StringBuilder
            Dim ID As Integer
            Try
                SQL.Clear()
                ' Takes the maximum of CONSECUTIVO cast to INT, and ISNULL turns an empty table
                ' into 0. For example, existing values 3, 7 and 12 give 12, so the new row gets
                ' 13. An empty table gives 0, so the first row gets 1.
                SQL.AppendFormat("SELECT ISNULL(MAX(CAST(CONSECUTIVO AS INT)),0)AS ID FROM PRO_PROYECTOKEY")

                ' The query runs against the central Minetra database, not against any of the
                ' project's own databases.
                Dim Resultado As Object = SqlHelper.ExecuteScalar(SQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)

                Dim Consecutivo As Object
                ' A DBNull scalar is also treated as 0. A Nothing result passes this check but
                ' converts to 0 when assigned to the Integer below.
                If IsDBNull(Resultado) Then
                    Consecutivo = 0
                Else
                    Consecutivo = Resultado
                End If
                ' Late-bound conversion to Integer. A non-numeric scalar would throw here and end
                ' in the MessageBox path.
                Dim ProjectConsecutivo As Integer = Consecutivo

                SQL.Clear()
                SQL.Append("INSERT INTO PRO_PROYECTOKEY")
                SQL.Append("("c)
                ' Values are matched to this column list purely by position. Adding, removing or
                ' reordering a column means editing the VALUES list below in the same way.
                SQL.Append("FE_FECHA,PRO_PROYECTO,PRO_PROYECTOCODE,")
                SQL.Append("PRO_PROYECTOKEY,DB_EBOOKSERver,DB_EBOOKdataBase,")
                SQL.Append("DB_EBOOKPassword,DB_EBOOKSQLUser,DB_WELRAVIAServer,")
                SQL.Append("DB_WELRAVIAdataBase,DB_WELRAVIAPassword,DB_WELRAVIASQLUser,")
                SQL.Append("DB_PASSServer,DB_PASSdataBase,DB_PASSPassword,")
                SQL.Append("DB_PASSSQLUser,DB_MINETRAServer,DB_RalriRaBase,")
                SQL.Append("DB_MINETRAPassword,DB_MINETRASQLUser,PRO_OBJECTID,")
                SQL.Append("PRO_SERIAL,CONSECUTIVO,EXE_VERSION) VALUES")
                SQL.AppendLine()

                SQL.Append("("c)
                ' The creation date is written as text in yyyyMMdd HH:mm:ss form. HH is a 24-hour
                ' clock, so 2:30:05 PM appears as 14:30:05 after the date digits.
                SQL.AppendFormat("'{0}',", Format(ProjectInfo.CreationDate, "yyyyMMdd HH:mm:ss"))
                SQL.AppendFormat("'{0}',", ProjectInfo.Id.ToString)
                ' Plain text values pass through SqlText, which doubles apostrophes. For example,
                ' a key AB'C is embedded as 'AB''C'.
                SQL.AppendFormat("'{0}',", SqlText(ProjectInfo.ProjectKey))
                SQL.AppendFormat("'{0}',", SqlText(ProjectInfo.ConfigurationName))
                ' Connection settings are embedded as the strings CLS_AES.Encrypt returns.
                ' GetEntityObjectDecrypt reverses this with CLS_AES.Decrypt when it reads rows
                ' back.
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.EbookDatabase))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.EbookPassword))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.EbookServer))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.EbookUser))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.WelraviaDatabase))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.WelraviaPassword))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.WelraviaServer))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.WelraviaUser))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.PasswordDatabase))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.PasswordPassword))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.PasswordServer))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.PasswordUser))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.RalriRabase))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.MinetraPassword))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.MinetraServer))
                SQL.AppendFormat("'{0}',", CLS_AES.Encrypt(ProjectInfo.MinetraUser))
                SQL.AppendFormat("'{0}',", SqlText(ProjectInfo.LicenseObjectId))
                SQL.AppendFormat("'{0}',", SqlText(ProjectInfo.LicenseSerial))

                ' The new CONSECUTIVO is the previous maximum plus one, written as a quoted
                ' literal like every other value.
                SQL.AppendFormat("'{0}',", ProjectConsecutivo + 1)
                SQL.AppendFormat("'{0}'", SqlText(ProjectInfo.Exe_Version))

                SQL.Append(")")

                ' The insert goes through ExecuteScalar on the corporate Minetra connection. The
                ' scalar it returns is converted to Integer and becomes the method's result, and a
                ' Nothing result converts to 0.
                Dim Result As Object = SqlHelper.ExecuteScalar(SQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)

                ID = Result

            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al realizar la función para GUARDAR LA LICENCIA EN EL SERVIDOR DE LICENCIAS. | ERROR: {0}", ex.Message))
            End Try
            Return ID
        End Function

        ''' <summary>
        ''' Prepares text for a single-quoted SQL literal by doubling each apostrophe. Nothing
        ''' becomes an empty string. For example, it's becomes it''s, and a lone ' becomes ''.
        ''' </summary>
        Private Shared Function SqlText(Value As String) As String
            Return If(Value, String.Empty).Replace("'", "''")
        End Function

        ''' <summary>
        ''' Obtiene la información de un proyecto a partir de una Fila de Dato recuperado de la base datos.
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetEntityObjectDecrypt(row As DataRow) As EntityObjects.CLS_ProjectInfo
            ' Maps a PRO_PROYECTOKEY row back to a project. Connection columns are decrypted with
            ' CLS_AES. The license serial, license object and executable version are copied as
            ' stored. CONSECUTIVO fills both Id and Consecutivo.
            Dim _Object As New PRILAZA_NET.EntityObjects.CLS_ProjectInfo

            Try
                ' Column names here differ in case from the insert statement. DataRow lookup by
                ' name falls back to a case-insensitive match, so they still resolve. Assignments
                ' depend on late-bound conversion, so a DBNull in a text column throws and lands
                ' in the catch below.
                _Object.Id = row("CONSECUTIVO")
                _Object.ConfigurationName = row("PRO_PROYECTO")
                _Object.ProjectKey = row("PRO_PROYECTOCODE")
                _Object.CreationDate = row("FE_FECHA")

                ' Each Decrypt call receives the raw cell value, so an encrypted column that holds
                ' DBNull fails here instead of yielding an empty string.
                _Object.EbookDatabase = CLS_AES.Decrypt(row("DB_EBOOKDataBase"))
                _Object.EbookPassword = CLS_AES.Decrypt(row("DB_EBOOKPassword"))
                _Object.EbookServer = CLS_AES.Decrypt(row("DB_EBOOKServer"))
                _Object.EbookUser = CLS_AES.Decrypt(row("DB_EBOOKSQLUser"))

                _Object.PasswordDatabase = CLS_AES.Decrypt(row("DB_PASSDataBase"))
                _Object.PasswordPassword = CLS_AES.Decrypt(row("DB_PASSPassword"))
                _Object.PasswordServer = CLS_AES.Decrypt(row("DB_PASSServer"))
                _Object.PasswordUser = CLS_AES.Decrypt(row("DB_PASSSQLUser"))

                _Object.WelraviaDatabase = CLS_AES.Decrypt(row("DB_WELRAVIADataBase"))
                _Object.WelraviaPassword = CLS_AES.Decrypt(row("DB_WELRAVIAPassword"))
                _Object.WelraviaServer = CLS_AES.Decrypt(row("DB_WELRAVIAServer"))
                _Object.WelraviaUser = CLS_AES.Decrypt(row("DB_WELRAVIASQLUser"))

                _Object.RalriRabase = CLS_AES.Decrypt(row("DB_RalriRaBase"))
                _Object.MinetraPassword = CLS_AES.Decrypt(row("DB_MINETRAPassword"))
                _Object.MinetraServer = CLS_AES.Decrypt(row("DB_MINETRAServer"))
                _Object.MinetraUser = CLS_AES.Decrypt(row("DB_MINETRASQLUser"))

                _Object.LicenseSerial = row("PRO_SERIAL")
                _Object.LicenseObjectId = row("PRO_OBJECTID")

                _Object.Exe_Version = row("EXE_VERSION")

                _Object.Consecutivo = row("CONSECUTIVO")

                Return _Object

            Catch ex As Exception
                ' This rethrow keeps no detail from the original exception, so the caller sees
                ' only the generic text.
                Throw New Exception("Ocurrió un error al realizar la función para OBTENER LA INFORMACIÓN DEL PROYECTO.")
            End Try
        End Function

        ''' <summary>
        ''' Hands the row to a new data-layer instance. On error it shows a MessageBox and returns
        ''' Nothing, so callers must check for Nothing.
        ''' </summary>
        Public Function GetEntityObject(row As DataRow) As EntityObjects.CLS_ProjectInfo
            Try
                Return New DataLayer.CLS_Project().GetEntityObject(row)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al realizar la función para GUARDAR LA LICENCIA EN EL SERVIDOR DE LICENCIAS. | ERROR: {0}", ex.Message))
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Obtiene los proyectos que estén relacionados a un serial específico.
        ''' </summary>
        ''' <param name="SerialKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetProjectsTable(SerialKey As String) As DataTable
            Try
                Dim SQL As New System.Text.StringBuilder

                ' TOP 1 WITH TIES together with ORDER BY CONSECUTIVO DESC returns every row that
                ' shares the highest CONSECUTIVO for the serial. For example, if the serial's rows
                ' hold 4, 9 and 9, both rows with 9 come back. The serial is escaped through
                ' SqlText before it is embedded.
                SQL.AppendFormat("SELECT TOP 1 WITH TIES * FROM PRO_PROYECTOKEY WHERE {0} = '{1}' ORDER BY CONSECUTIVO DESC", "PRO_SERIAL", SqlText(SerialKey))

                Dim resultTable As DataTable = SqlHelper.ExecuteDatatable(SQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)

                ' Returns Nothing both when no table is produced and when no row matches the
                ' serial. Callers cannot tell these two cases apart.
                If resultTable IsNot Nothing Then
                    If resultTable.Rows.Count > 0 Then
                        If resultTable.Columns.Contains("CONSECUTIVO") Then
                            ' CONSECUTIVO becomes the primary key so callers can use Rows.Find. If
                            ' two returned rows share a value, setting the key throws, and the
                            ' catch reports it.
                            resultTable.PrimaryKey = {resultTable.Columns("CONSECUTIVO")}
                        End If
                        Return resultTable
                    End If
                End If

                Return Nothing
            Catch ex As Exception
                Throw New Exception(String.Format("Ocurrió un error al realizar la función para OBTENER LA INFORMACIÓN de las licencias de PROYECTOS. | ERROR: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Obtiene los proyectos que estén relacionados a un serial específico.
        ''' </summary>
        ''' <param name="Seriakey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetProjects(Seriakey As String) As List(Of EntityObjects.CLS_ProjectInfo)
            Try
                ' Hands the serial to a new data-layer instance. On error it shows a MessageBox
                ' and returns Nothing instead of an empty list.
                Return New DataLayer.CLS_Project().GetProjects(Seriakey)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error al realizar la función para GUARDAR LA LICENCIA EN EL SERVIDOR DE LICENCIAS. | ERROR: {0}", ex.Message))
                Return Nothing
            End Try
        End Function
#End Region

#Region "Actualización de la versión de un proyecto"
        ''' <summary>
        ''' Passes straight to the data layer with no error handling. The integer result is whatever
        ''' DataLayer.CLS_Project.UpdateVersion returns.
        ''' </summary>
        Public Function UpdateVersion(ProjectId As Integer, Version As String) As Integer
            Return New DataLayer.CLS_Project().UpdateVersion(ProjectId, Version)
        End Function
#End Region

#Region "SERIALIZAR PROYECTOS"
        ''' <summary>
        ''' Writes the project list to Projects.sys in two layers. First each field is encrypted
        ''' with CLS_Encryption.Encrypt, then the whole DataSet XML is encrypted with
        ''' AES256_Encrypt. The file is replaced in full on each call. A Nothing or empty list
        ''' writes nothing and leaves any existing file as it was, yet still returns True.
        ''' </summary>
        Public Function SerializeProjects(Projects As List(Of EntityObjects.CLS_ProjectInfo)) As Boolean
            Try
                If Projects IsNot Nothing AndAlso Projects.Count > 0 Then
                    Using dt As New DataTable("PROYECTOS")

                        ' These column names must match the names DeserializeProjects reads. The
                        ' Minetra settings and the executable version have no column, so projects
                        ' read back from the file carry neither.
                        dt.Columns.Add("PRO_CODE", GetType(String))
                        dt.Columns.Add("PROJECTKEY", GetType(String))
                        dt.Columns.Add("PROJECTNAME", GetType(String))

                        dt.Columns.Add("DB_EBOOKDATABASE", GetType(String))
                        dt.Columns.Add("DB_EBOOKPASSWORD", GetType(String))
                        dt.Columns.Add("DB_EBOOKSERVER", GetType(String))
                        dt.Columns.Add("DB_EBOOKSQLUSER", GetType(String))

                        dt.Columns.Add("DB_WELRAVIADATABASE", GetType(String))
                        dt.Columns.Add("DB_WELRAVIAPASSWORD", GetType(String))
                        dt.Columns.Add("DB_WELRAVIASERVER", GetType(String))
                        dt.Columns.Add("DB_WELRAVIASQLUSER", GetType(String))

                        dt.Columns.Add("DB_PASSDATABASE", GetType(String))
                        dt.Columns.Add("DB_PASSPASSWORD", GetType(String))
                        dt.Columns.Add("DB_PASSSERVER", GetType(String))
                        dt.Columns.Add("DB_PASSSQLUSER", GetType(String))

                        dt.Columns.Add("PRO_OBJECTID", GetType(String))
                        dt.Columns.Add("PRO_SERIAL", GetType(String))


                        Dim row As DataRow
                        Dim _Object As EntityObjects.CLS_ProjectInfo
                        For Each _Object In Projects

                            row = dt.NewRow()

                            ' Every value, including the numeric Id, is stored as encrypted text.
                            ' DeserializeProjects decrypts the Id text and converts it back to an
                            ' Integer.
                            row("PRO_CODE") = CLS_Encryption.Encrypt(_Object.Id)
                            row("PROJECTKEY") = CLS_Encryption.Encrypt(_Object.ProjectKey)
                            row("PROJECTNAME") = CLS_Encryption.Encrypt(_Object.ConfigurationName)

                            row("DB_EBOOKDATABASE") = CLS_Encryption.Encrypt(_Object.EbookDatabase)
                            row("DB_EBOOKPASSWORD") = CLS_Encryption.Encrypt(_Object.EbookPassword)
                            row("DB_EBOOKSERVER") = CLS_Encryption.Encrypt(_Object.EbookServer)
                            row("DB_EBOOKSQLUSER") = CLS_Encryption.Encrypt(_Object.EbookUser)

                            row("DB_WELRAVIADATABASE") = CLS_Encryption.Encrypt(_Object.WelraviaDatabase)
                            row("DB_WELRAVIAPASSWORD") = CLS_Encryption.Encrypt(_Object.WelraviaPassword)
                            row("DB_WELRAVIASERVER") = CLS_Encryption.Encrypt(_Object.WelraviaServer)
                            row("DB_WELRAVIASQLUSER") = CLS_Encryption.Encrypt(_Object.WelraviaUser)

                            row("DB_PASSDATABASE") = CLS_Encryption.Encrypt(_Object.PasswordDatabase)
                            row("DB_PASSPASSWORD") = CLS_Encryption.Encrypt(_Object.PasswordPassword)
                            row("DB_PASSSERVER") = CLS_Encryption.Encrypt(_Object.PasswordServer)
                            row("DB_PASSSQLUSER") = CLS_Encryption.Encrypt(_Object.PasswordUser)

                            row("PRO_OBJECTID") = CLS_Encryption.Encrypt(_Object.LicenseObjectId)
                            row("PRO_SERIAL") = CLS_Encryption.Encrypt(_Object.LicenseSerial)

                            dt.Rows.Add(row)

                        Next

                        Using ds As New DataSet("PROJECTS")
                            Dim content As String

                            ds.Tables.Add(dt)

                            ' GetXml produces XML without a schema. When the file is read back,
                            ' every column is inferred as a string.
                            content = ds.GetXml()
                            content = CLS_Encryption.AES256_Encrypt(content)

                            ' The relative path resolves against the process's current directory
                            ' at the time of the call, so the file lands wherever the program is
                            ' running from.
                            File.WriteAllText("Projects.sys", content)

                        End Using

                    End Using

                End If

                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al reordar la función para SERIALIZAR LOS PROYECTOS. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Reads Projects.sys back into project objects. It returns Nothing when the file is absent
        ''' or its first table has no rows. Any failure, including a decrypt or parse error, is
        ''' wrapped and rethrown.
        ''' </summary>
        Public Function DeserializeProjects() As List(Of EntityObjects.CLS_ProjectInfo)
            Try

                Dim content As String

                Dim result As List(Of EntityObjects.CLS_ProjectInfo)

                If File.Exists("Projects.sys") Then

                    content = File.ReadAllText("Projects.sys")

                    ' A Base64 body is treated as the encrypted form and decrypted. Anything else
                    ' is treated as plain XML: the file is rewritten in encrypted form for later
                    ' runs, while this run parses the plain text it already has.
                    If Funciones.IsBase64String(content) Then
                        content = CLS_Encryption.AES256_Decrypt(content)
                    Else
                        Dim encryptedContent As String = CLS_Encryption.AES256_Encrypt(content)
                        File.WriteAllText("Projects.sys", encryptedContent)
                    End If

                    ' The schema is inferred from the XML. A field absent from every row leaves no
                    ' column, and reading it throws. A field absent from only some rows reads as
                    ' DBNull, which ToString turns into an empty string before Decrypt.
                    Dim tr As New StringReader(content)

                    Using ds As New DataSet("PROJECT")

                        ds.ReadXml(tr)

                        ' Only the first table in the DataSet is read.
                        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

                            result = New List(Of EntityObjects.CLS_ProjectInfo)

                            Dim row As DataRow
                            Dim newItem As EntityObjects.CLS_ProjectInfo
                            For Each row In ds.Tables(0).Rows

                                newItem = New EntityObjects.CLS_ProjectInfo

                                ' Only PRO_CODE gets a DBNull check, and when that check fails the
                                ' project keeps its default Id. The remaining fields are trimmed
                                ' text passed straight to Decrypt.
                                If Not IsDBNull(row("PRO_CODE")) Then
                                    newItem.Id = CLS_Encryption.Decrypt(row("PRO_CODE"))
                                End If

                                newItem.ProjectKey = CLS_Encryption.Decrypt(row("PROJECTKEY").ToString.Trim)
                                newItem.ConfigurationName = CLS_Encryption.Decrypt(row("PROJECTNAME").ToString.Trim)

                                newItem.EbookDatabase = CLS_Encryption.Decrypt(row("DB_EBOOKDATABASE").ToString.Trim)
                                newItem.EbookPassword = CLS_Encryption.Decrypt(row("DB_EBOOKPASSWORD").ToString.Trim)
                                newItem.EbookServer = CLS_Encryption.Decrypt(row("DB_EBOOKSERVER").ToString.Trim)
                                newItem.EbookUser = CLS_Encryption.Decrypt(row("DB_EBOOKSQLUSER").ToString.Trim)

                                newItem.WelraviaDatabase = CLS_Encryption.Decrypt(row("DB_WELRAVIADATABASE").ToString.Trim)
                                newItem.WelraviaPassword = CLS_Encryption.Decrypt(row("DB_WELRAVIAPASSWORD").ToString.Trim)
                                newItem.WelraviaServer = CLS_Encryption.Decrypt(row("DB_WELRAVIASERVER").ToString.Trim)
                                newItem.WelraviaUser = CLS_Encryption.Decrypt(row("DB_WELRAVIASQLUSER").ToString.Trim)

                                newItem.PasswordDatabase = CLS_Encryption.Decrypt(row("DB_PASSDATABASE").ToString.Trim)
                                newItem.PasswordPassword = CLS_Encryption.Decrypt(row("DB_PASSPASSWORD").ToString.Trim)
                                newItem.PasswordServer = CLS_Encryption.Decrypt(row("DB_PASSSERVER").ToString.Trim)
                                newItem.PasswordUser = CLS_Encryption.Decrypt(row("DB_PASSSQLUSER").ToString.Trim)

                                newItem.LicenseObjectId = CLS_Encryption.Decrypt(row("PRO_OBJECTID").ToString.Trim)
                                newItem.LicenseSerial = CLS_Encryption.Decrypt(row("PRO_SERIAL").ToString.Trim)

                                result.Add(newItem)
                            Next
                            Return result
                        End If
                    End Using
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al reordar la función para DESERIALIZAR LOS PROYECTOS. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try

            ' Reached when the file does not exist, or when it parses to no table or no rows.
            Return Nothing
        End Function

        ''' <summary>
        ''' Searches the deserialized list in order and returns the first project whose Id matches.
        ''' It returns Nothing when the file is missing, empty, or has no match. Errors from
        ''' DeserializeProjects are not caught here.
        ''' </summary>
        Public Function GetProjectFromSys(ProjectId As Integer) As EntityObjects.CLS_ProjectInfo
            Dim result As EntityObjects.CLS_ProjectInfo = Nothing

            Dim serializedProjects As List(Of EntityObjects.CLS_ProjectInfo) = DeserializeProjects()

            If serializedProjects IsNot Nothing Then

                If serializedProjects.Count > 0 Then
                    For Each _Object As EntityObjects.CLS_ProjectInfo In serializedProjects
                        If _Object.Id = ProjectId Then
                            result = _Object
                            Exit For
                        End If
                    Next
                End If
            End If

            Return result
        End Function
#End Region

#Region "Copias de seguridad"

        Public Function BackupCanBeDone(Server As String, User As String, Password As String, EbookDatabase As String, PasswordDatabase As String, WelraviaDatabase As String) As Boolean
            Try
                ' All three databases are checked on the same server with the same credentials, in
                ' the order ebook, passwords, welravia. The first one that cannot be reached
                ' throws, so this never returns False.
                If Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, EbookDatabase) Then
                    Throw New Exception("No se ha encontrado la base de datos ebook en el servidor, por favor verifique e intente nuevamente.")
                ElseIf Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, PasswordDatabase) Then
                    Throw New Exception("No se ha encontrado la base de datos passwords en el servidor, por favor verifique e intente nuevamente.")
                ElseIf Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, WelraviaDatabase) Then
                    Throw New Exception("No se ha encontrado la base de datos welravia en el servidor, por favor verifique e intente nuevamente.")
                Else
                    Return True
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para verificar la CREACION DE COPIAS DE SEGURIDAD. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        Public Function DatabaseServerIsThisComputer(Server As String, User As String, Password As String, Database As String) As Boolean
            ' Returns CLS_SQL.MachineIsDatabaseServer for the given server, credentials and
            ' database, unchanged.
            Return CLS_SQL.MachineIsDatabaseServer(Server, User, Password, Database)
        End Function

        ''' <summary>
        ''' Uses the config's ebook server, user and password for all three databases. The passwords
        ''' and welravia server and credential settings in the config play no part. Errors from the
        ''' inner overload arrive already wrapped and are wrapped again here, so the message carries
        ''' two prefixes.
        ''' </summary>
        Public Function BackupProject(CONFIG As CLS_Config99) As Boolean
            Try
                If CONFIG IsNot Nothing Then
                    With CONFIG
                        Return BackupProject(.Server, .Username, .Password, .DbSystem, .DbPass, .DbWelravia)
                    End With
                Else
                    Throw New Exception("No se ha encontrado configuración alguna.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para CREACIÓN DE COPIAS DE SEGURIDAD. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Realiza una copia de seguridad del proyecto.
        ''' </summary>
        ''' <param name="eBookDatabase"></param>
        ''' <param name="WelraviaDatabase"></param>
        ''' <param name="PassDatabase"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function BackupProject(Server As String, User As String, Password As String, eBookDatabase As String, PassDatabase As String, WelraviaDatabase As String) As Boolean
            Try
                ' All three databases must be reachable with the given server and credentials
                ' before any file work begins. A failure in that check is wrapped below.
                If BackupCanBeDone(Server, User, Password, eBookDatabase, PassDatabase, WelraviaDatabase) Then

                    ' The backup folder comes from the client configuration stored in the welravia
                    ' database, not from a setting in this class.
                    Dim dtaPath As String = (New Welravia.BusinessLayer.CLS_ClientConfiguration With {.ConnectionString = SqlHelper.BuildSQLConnectionString(Server, User, Password, WelraviaDatabase)}).GetConfig.BackupDirectory

                    ' An empty backup directory in the client configuration stops the backup with
                    ' an exception before any file is written.
                    If Not String.IsNullOrEmpty(dtaPath) Then

                        If Not Directory.Exists(dtaPath) Then
                            ' CreateDirectory also creates any missing parent folders of the
                            ' backup path.
                            Directory.CreateDirectory(dtaPath)
                        End If

                        Dim dta As String
                        Dim dtaPass As String
                        Dim dtaEstud As String

                        ' The suffix holds the date plus hours, minutes and seconds. For
                        ' example, a run at 10:05:09 ends in _100509. Now is read separately for
                        ' each name, so the three suffixes can differ when a second boundary
                        ' passes between them.
                        dta = String.Format("{0}_{1}.bak", eBookDatabase, Format(Now, "yyyyMMdd_HHmmss"))
                        dtaPass = String.Format("{0}_{1}.bak", PassDatabase, Format(Now, "yyyyMMdd_HHmmss"))
                        dtaEstud = String.Format("{0}_{1}.bak", WelraviaDatabase, Format(Now, "yyyyMMdd_HHmmss"))

                        ' Each full path is the result of Funciones.mod_path_ on the folder,
                        ' followed directly by the file name, with nothing inserted between them.
                        Dim Flname As String = String.Format("{0}{1}", Funciones.mod_path_(dtaPath), dta)
                        Dim FlnamePass As String = String.Format("{0}{1}", Funciones.mod_path_(dtaPath), dtaPass)
                        Dim FlnameEstud As String = String.Format("{0}{1}", Funciones.mod_path_(dtaPath), dtaEstud)

                        ' The backups run in sequence: ebook, passwords, then welravia. If a later
                        ' one fails, the earlier .bak files stay in the folder, and no log entry
                        ' is written.
                        SQLFunctions.BackupDatabase(Flname, Server, User, Password, eBookDatabase)

                        SQLFunctions.BackupDatabase(FlnamePass, Server, User, Password, PassDatabase)

                        'Backup BD WELRAVIA
                        SQLFunctions.BackupDatabase(FlnameEstud, Server, User, Password, WelraviaDatabase)

                        'REGISTRO EN BITACORA
                        If gUsuario Is Nothing Then
                            gUsuario = CLS_USUARIO.GetUsuaurioByIniciales_("SA")
                        End If
                        If gUsuario Is Nothing Then
                            gUsuario = CLS_USUARIO.GetFirstUser
                        End If

                        Dim Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
                        ' The log text names the three .bak file names without their folder.
                        Bitacora.PushBitacora(gUsuario, Welravia.EntityObjects.CLS_BitacoraInfo.eType.Backup, String.Format("BACKUP DE LA BASE DE DATOS '{0}', '{1}' Y '{2}'", dta, dtaPass, dtaEstud))

                        Return True
                    Else
                        Throw New Exception("No se ha encontrado la ruta de almacenamiento para respaldos.")
                    End If
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para la creación de COPIAS DE SEGURIDAD. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        Public Function RestoreCanBeDone(Server As String, User As String, Password As String, EbookDatabase As String, PasswordDatabase As String, WelraviaDatabase As String) As Boolean
            Try
                Return True
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para la verificación de la eliminación de COPIAS DE SEGURIDAD. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        Public Function RestoreBDD_SQL(nombreBase As String, archivoBAK As String, directRestauro As String) As Boolean
            Try
                ' Reads the backup's contents first. The restore runs only when that table has at
                ' least one row, and the table is passed along to the restore. With no rows, the
                ' function ends without a Return and so yields False.
                Dim infoTable As DataTable = InfoBackUpToRestore(archivoBAK)

                If Not infoTable Is Nothing Then
                    If infoTable.Rows.Count > 0 Then
                        SQLFunctions.RestoreDatabase(nombreBase, archivoBAK, directRestauro, infoTable)
                        Return True
                    End If
                End If

            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para la restauración de COPIAS DE SEGURIDAD. | ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        Public Function InfoBackUpToRestore(archivoBAK As String) As DataTable
            Try
                ' Hands the .bak path straight to SQLFunctions. Errors are wrapped with the
                ' restore-information message and rethrown.
                Return SQLFunctions.InfoBackUpToRestore(archivoBAK)
            Catch ex As Exception
                Dim Msg As String = String.Format("Ocurrió un error al realizar la función para obtener la información del respaldo a restaurar| ERROR: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

#End Region
    End Class
End Namespace
