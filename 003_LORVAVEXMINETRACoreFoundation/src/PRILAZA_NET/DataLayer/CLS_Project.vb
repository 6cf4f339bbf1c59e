' Creates SQL Server databases for a project, runs setup scripts from the project resources
' against them, and reads and updates rows of the MinetraLic Proyecto table. Database creation
' connects at server level to issue CREATE DATABASE, polls until the new database accepts a
' connection, then optionally runs an initial script inside it. The eBook, Welravia and Password
' areas each have one overload that takes server, database and credentials. That overload builds a
' connection string with SqlHelper and passes it to the overload that takes the connection string.
' Project rows are mapped into CLS_ProjectInfo either as stored or with connection fields
' decrypted, and GetProjects uses the decrypting mapper.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports System.Data.SqlClient
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports System.Windows.Forms
Namespace PRILAZA_NET.DataLayer
''' <summary>
''' Data access for project databases and for the MinetraLic Proyecto table. Database creation
''' reports errors in a message box, while the other methods rethrow them as new exceptions.
''' </summary>
Public Class CLS_Project

#Region "    Functions"


    ''' <summary>
    ''' Creates a new Database for the project.
    ''' </summary>
    ''' <param name="Server">SQL Server Name</param>
    ''' <param name="Database">NEW Database Name</param>
    ''' <param name="UserName">UserName</param>
    ''' <param name="Password">Password</param>
    ''' <returns>True/False</returns>
    Public Function CreateProjectDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, _
                                          ByVal Password As String, ByVal InitialScript As String) As Boolean

        ' sqlCon has no Initial Catalog, so CREATE DATABASE runs from the login's default
        ' database. MinetraCon and CheckCon point at the new database, which exists only after
        ' that statement succeeds.
        Dim sqlCon As New SqlConnection
        Dim MinetraCon As New SqlConnection
        Dim CheckCon As New SqlConnection
        Dim cmd As SqlCommand
        ' In Visual Basic a Nothing UserName compares equal to String.Empty, so both null and
        ' empty select integrated Windows security and ignore Password. Any other value sends UID
        ' and pwd.
        If (UserName <> String.Empty) Then
            sqlCon.ConnectionString = String.Format("Data Source={0};UID={1};pwd={2}", Server, UserName, Password)
            MinetraCon.ConnectionString = String.Format("Data Source={0};UID={1};pwd={2};Initial Catalog={3}", Server, UserName, Password, Database)
        Else
            sqlCon.ConnectionString = String.Format("Data Source={0}; integrated Security=true", Server)
            MinetraCon.ConnectionString = String.Format("Initial Catalog={0};Data Source={1};integrated Security=true", Database, Server)
        End If

        Try
            Dim cmdObj As New SqlCommand


            cmd = cmdObj
            cmd.Connection = sqlCon
            cmd.Connection.Open()
            ' Doubling each closing bracket keeps the whole name inside the delimited identifier,
            ' e.g. a]b becomes [a]]b]. A Nothing Database is turned into an empty string first, so
            ' Replace is never called on Nothing.
            cmd.CommandText = String.Format("Create Database [{0}]", If(Database, String.Empty).Replace("]", "]]"))
            cmd.ExecuteNonQuery()
            ' The server-level connection is closed before polling, and the same command object is
            ' reused later with MinetraCon.
            cmd.Connection.Close()

            If Not UserName = String.Empty Then
                CheckCon.ConnectionString = String.Format("Data Source={0};UID={1};pwd={2};Initial Catalog={3}", Server, UserName, Password, Database)
            Else
                CheckCon.ConnectionString = String.Format("Initial Catalog={0};Data Source={1};integrated Security=true", Database, Server)
            End If

            ' Polls the new database so the initial script runs only after an open has succeeded.
            ' Each failed Open is caught and retried at once, with no attempt limit or pause, so
            ' the method stays here until an open succeeds.
            Do
                Try
                    CheckCon.Open()
                    CheckCon.Close()

                    Exit Do
                Catch ex As Exception
                    CheckCon.Close()

                Finally
                    ' Calling Close on an already closed SqlConnection does not throw, so the
                    ' Catch and Finally closes can both run on the same attempt.
                    If CheckCon.State = ConnectionState.Open Then
                        CheckCon.Close()
                    End If
                End Try
            Loop

            CheckCon.Close()
            ' The script is sent as one command to the new database, so it cannot contain
            ' client-side GO batch separators. With a Nothing or empty script the new database is
            ' left empty and True is still returned.
            If Not String.IsNullOrEmpty(InitialScript) Then
                cmd.Connection = MinetraCon
                cmd.Connection.Open()
                cmd.CommandText = InitialScript
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End If
            ' On any exception the Catch shows the message and the function ends without a Return,
            ' which yields the Boolean default False.
            Return True
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Database Creation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Both connections are checked because an exception can leave either one open: sqlCon
            ' if CREATE DATABASE fails, MinetraCon if the initial script fails.
            If sqlCon.State = ConnectionState.Open Then
                sqlCon.Close()
            End If

            If MinetraCon.State = ConnectionState.Open Then
                MinetraCon.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Creates a new Database for the project using Windows Authentication
    ''' </summary>
    ''' <param name="Server">SQL Server Name</param>
    ''' <param name="Database">NEW Database Name</param>
    ''' <param name="InitialScript">Initial Default Database Script</param>
    ''' <returns>True/False</returns>
    Public Function CreateProjectDatabaseWithWindowsAuth(ByVal Server As String, ByVal Database As String, ByVal InitialScript As String) As Boolean

        ' Follows the same steps as CreateProjectDatabase with an empty UserName. Every connection
        ' uses integrated security, so the process's Windows identity needs the rights to create
        ' the database.
        Dim sqlCon As New SqlConnection
        Dim MinetraCon As New SqlConnection
        Dim CheckCon As New SqlConnection
        Dim cmd As SqlCommand

        sqlCon.ConnectionString = String.Format("Data Source={0}; integrated Security=true", Server)
        MinetraCon.ConnectionString = String.Format("Initial Catalog={0};Data Source={1};integrated Security=true", Database, Server)

        Try

            cmd = New SqlCommand()
            cmd.Connection = sqlCon
            cmd.Connection.Open()
            cmd.CommandText = String.Format("Create Database [{0}]", If(Database, String.Empty).Replace("]", "]]"))
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()

            CheckCon.ConnectionString = String.Format("Initial Catalog={0};Data Source={1};integrated Security=true", Database, Server)

            ' This poll works like the one in CreateProjectDatabase and leaves only through Exit
            ' Do after a successful Open.
            Do
                Try
                    CheckCon.Open()
                    CheckCon.Close()

                    Exit Do
                Catch ex As Exception
                    CheckCon.Close()

                Finally
                    If CheckCon.State = ConnectionState.Open Then
                        CheckCon.Close()
                    End If
                End Try
            Loop

            CheckCon.Close()
            If Not String.IsNullOrEmpty(InitialScript) Then
                cmd.Connection = MinetraCon
                cmd.Connection.Open()
                cmd.CommandText = InitialScript
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End If
            ' After a failure the message box is shown and the function falls through to return
            ' False.
            Return True
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Database Creation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If sqlCon.State = ConnectionState.Open Then
                sqlCon.Close()
            End If

            If MinetraCon.State = ConnectionState.Open Then
                MinetraCon.Close()
            End If
        End Try

    End Function


#Region "eBook"


    ''' <summary>
    ''' Creates eBook minimum required tables for basic operation.
    ''' </summary>
    ''' <param name="Server">SQL Server Name</param>
    ''' <param name="Database">Database Name</param>
    ''' <param name="UserName">UserName</param>
    ''' <param name="Password">Password</param>
    Public Function EbookVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Try

            ' The returned Boolean is ignored, so only an exception signals failure. The inner
            ' overload already wraps its message, so a failing script produces the prefix twice:
            ' Table Verification failed. Please check: Table Verification failed. Please check:
            ' followed by the error.
            EbookVerificationScript(SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))

            Return True
        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region


    Public Function EbookVerificationScript(ByVal ConnectionString As String) As Boolean
        Try

            ' The six resource scripts run in this fixed order, each in its own call. The first
            ' one that throws skips every script after it and goes to the Catch.
            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateSharedTables, ConnectionString, 999)

            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateDefaultData, ConnectionString, 999)
            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateDefaultData_CreateProject, ConnectionString, 999)

            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.CHKNET_ALM_UpdateSpShift, ConnectionString, 999)

            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateDefaultDB_UpdateCatLib309, ConnectionString, 999)

            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateDefaultData_UpdateException, ConnectionString, 999)
            Return True
        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Builds the connection string and delegates. There is no Try here, unlike the other wrappers,
    ''' so exceptions reach the caller unchanged.
    ''' </summary>
    Public Function FinaleBookVerificationStruct(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean

        Return FinaleBookVerificationStruct(SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))

    End Function

    Public Function FinaleBookVerificationStruct(Connectionstring As String) As Boolean
        ' The schema-update SQL comes from CLS_ProceduresDbDAL rather than from the resources and
        ' runs once. True is returned whenever no exception occurs.
        Dim query As String = eBook.DataLayer.InternalBooks.CLS_ProceduresDbDAL.UpdateTableShema()

        Dim rowAffected As Integer = SQLDisconectedSchema.ExecuteNonQuery(query, Connectionstring)

        Return True

    End Function


#Region "Welravia"

    ''' <summary>
    ''' Creates Welravia minimum required tables for basic operation.
    ''' </summary>
    ''' <param name="Server">SQL Server Name</param>
    ''' <param name="Database">Database Name</param>
    ''' <param name="UserName">UserName</param>
    ''' <param name="Password">Password</param>
    Public Function WelraviaVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Try

            ' As with the eBook wrapper, the Boolean is discarded, and a failure carries the
            ' doubled message prefix.
            WelraviaVerificationScript(SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))

            Return True
        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Runs the Welravia data script. It then makes sure a default logo file exists and copies it
    ''' into the configuration and the file-attach table when they have none.
    ''' </summary>
    Public Function WelraviaVerificationScript(ByVal ConnectionString As String) As Boolean
        Try

            ' The data script runs first. If it throws, the logo steps are skipped and the wrapped
            ' exception is raised.
            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.ChksheetNet_CreateDefaultData_CreatwelraVia, ConnectionString, 99)

            ' The relative path resolves against the current directory, the same folder used for
            ' the write below, so the check and the write refer to one file. The embedded logo is
            ' encoded as JPEG bytes before it is written.
            If Not IO.File.Exists("Files\LogoBlack.jpg") Then
                Dim path = IO.Path.Combine(System.Environment.CurrentDirectory, "Files\LogoBlack.jpg")
                Dim img As Byte() = CLS_Image.ConvertImageToByteArray(My.Resources.LOGO_Studer_blanco, System.Drawing.Imaging.ImageFormat.Jpeg)
                CLS_FileAccess.WriteFile(path, img)
            End If


            If IO.File.Exists("Files\LogoBlack.jpg") Then

                ' Uses the given connection string, so the logo lookup and update happen in the
                ' database the script just ran against.
                Dim studer As New Welravia.DataLayer.CLS_CONFIG99
                studer.ConnectionString = ConnectionString
                Dim logoFileData As Byte()
                logoFileData = studer.GetLogoFileData()
                ' A logo is filled in only when the stored one is Nothing or zero-length, so an
                ' existing logo is never overwritten here.
                If logoFileData Is Nothing OrElse logoFileData.Length <= 0 Then
                    Dim config = studer.GetConfig(String.Empty)
                    If config IsNot Nothing Then

                        ' Id > 0 limits the update to a configuration that already exists. A
                        ' config with Id 0 or less is left untouched, and no config row is created
                        ' here.
                        If config.Id > 0 Then
                            config.LogoFileData = CLS_FileAccess.GetFileAsByteArray("Files\LogoBlack.jpg")
                            studer.Update(config)

                        End If


                    End If
                End If


                ' The attachment step is skipped when there is no global configuration or its
                ' system connection string is empty. The logo configuration step above does not
                ' depend on this check.
                If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not System.String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                    Dim Fattach As New eBook.DataLayer.CLS_FileAttach
                    Dim FileSystemObj As eBook.EntityObjects.CLS_FileAttachInfo = Fattach.GetFileAttach("WELRAVIA", 1, False)
                    ' Inserts only when no attachment with a positive Id exists for program
                    ' WELRAVIA, section 1. A returned object with Id <= 0 is reused and filled in
                    ' rather than replaced.
                    If FileSystemObj Is Nothing OrElse FileSystemObj.Id <= 0 Then

                        If FileSystemObj Is Nothing Then
                            FileSystemObj = New eBook.EntityObjects.CLS_FileAttachInfo
                        End If

                        ' Now supplies the local time of the insert.
                        FileSystemObj.AttachDate = Now

                        FileSystemObj.ContentType = "image/png"


                        ' The bytes are read back from disk rather than taken from the resource,
                        ' so an existing LogoBlack.jpg already in the Files folder is what gets
                        ' stored.
                        FileSystemObj.FileData = CLS_FileAccess.GetFileAsByteArray("Files\LogoBlack.jpg")

                        FileSystemObj.FileName = "Logo_Black.png"
                        ' FileSize is taken from the bytes just read, e.g. a 20480-byte file
                        ' stores 20480.
                        FileSystemObj.FileSize = FileSystemObj.FileData.Length

                        ' IdSec 1 and ProgramSec WELRAVIA match the key passed to GetFileAttach
                        ' above, so a later run looks up this same entry.
                        FileSystemObj.IdSec = 1
                        FileSystemObj.ProgramSec = "WELRAVIA"

                        Fattach.Insert(FileSystemObj)
                    End If

                End If

            End If

            Return True
        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
#End Region

#Region "Password"

    Public Function PassVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Try

            ' Follows the same pattern as the eBook and Welravia wrappers: the result is discarded
            ' and the message prefix appears twice on failure.
            PassVerificationScript(SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))


            Return True

        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function PassVerificationScript(ConnectionString As String) As Boolean
        Try
            ' Unlike the other resource scripts, this call passes no third argument.
            SQLDisconectedSchema.ExecuteNonQuery(My.Resources.Pass, ConnectionString)

            Return True

        Catch ex As Exception

            Dim msg As String = String.Format("Table Verification failed. Please check: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Maps one Proyecto row field by field with no decryption. CType on a DBNull column throws,
    ''' and the Catch turns that into a generic message, so, for example, a NULL Ebook_User fails
    ''' the whole row.
    ''' </summary>
    Public Function GetEntityObject(ByVal row As DataRow) As CLS_ProjectInfo
        Dim objEntity As New CLS_ProjectInfo
        Try
            objEntity.Id = CType(row("Id"), Integer)
            objEntity.ConfigurationName = CType(row("Nombre_Configuracion"), String)
            objEntity.ProjectKey = CType(row("Llave_Proyecto"), String)
            objEntity.CreationDate = CType(row("Fecha_Creacion"), Date)
            objEntity.EbookDatabase = CType(row("Ebook_Database"), String)
            objEntity.EbookPassword = CType(row("Ebook_Password"), String)
            objEntity.EbookServer = CType(row("Ebook_Server"), String)
            objEntity.EbookUser = CType(row("Ebook_User"), String)
            objEntity.PasswordDatabase = CType(row("Password_Database"), String)
            objEntity.PasswordPassword = CType(row("Password_Password"), String)
            objEntity.PasswordServer = CType(row("Password_Server"), String)
            objEntity.PasswordUser = CType(row("Password_User"), String)
            objEntity.WelraviaDatabase = CType(row("Welravia_Database"), String)
            objEntity.WelraviaPassword = CType(row("Welravia_Password"), String)
            objEntity.WelraviaServer = CType(row("Welravia_Server"), String)
            objEntity.WelraviaUser = CType(row("Welravia_User"), String)
            ' RalriRabase receives the Minetra_Database column.
            objEntity.RalriRabase = CType(row("Minetra_Database"), String)
            objEntity.MinetraPassword = CType(row("Minetra_Password"), String)
            objEntity.MinetraServer = CType(row("Minetra_Server"), String)
            objEntity.MinetraUser = CType(row("Minetra_User"), String)
            objEntity.LicenseSerial = CType(row("LicenseSerial"), String)
            objEntity.LicenseObjectId = CType(row("LicenseObjectId"), String)
            objEntity.Exe_Version = CType(row("Exe_Version"), String)
            objEntity.Consecutivo = CType(row("Consecutivo"), Integer)

            Return objEntity
        Catch ex As Exception
            ' The original exception is dropped, so this message does not show which column
            ' failed.
            Throw New Exception("Error al obtener la tabla Proyectos.")
        End Try

    End Function

    ''' <summary>
    ''' Builds an UPDATE for one Proyecto Id. Single quotes in Version are doubled, e.g. 1.0'b is
    ''' written as '1.0''b', and a Nothing Version becomes an empty string.
    ''' </summary>
    Public Function UpdateVersion(ByVal ProjectId As Integer, ByVal Version As String) As Integer
        Try

            Dim q As New System.Text.StringBuilder("Update [MinetraLic].[Proyecto] SET Exe_Version ='")
            q.AppendFormat("{0}", If(Version, String.Empty).Replace("'", "''"))
            q.AppendFormat("' WHERE Id={0}", ProjectId)

            ' Runs against the corporate Minetra connection string from the global configuration,
            ' and the result is converted with CInt before it is returned.
            Dim affectedRows As Integer = CInt(SqlHelper.ExecuteScalar(q.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString))

            Return affectedRows
        Catch ex As Exception
            ' The original message is appended directly after the period, with no space between
            ' them.
            Throw New Exception(String.Format("Failed to Update Version.{0}", ex.Message))
        End Try
    End Function

#Region "New Functions"

    ''' <summary>
    ''' Returns every Proyecto row whose LicenseSerial equals SerialKey, decrypted. When there is no
    ''' match or the table is Nothing, the result is an empty list rather than Nothing.
    ''' </summary>
    Public Function GetProjects(ByVal SerialKey As String) As List(Of CLS_ProjectInfo)
        Try
            Dim Projects As New List(Of CLS_ProjectInfo)

            Dim q As New Text.StringBuilder
            ' The column name is a fixed literal. Only the value is quoted, with single quotes
            ' doubled, and a Nothing SerialKey is treated as an empty serial.
            q.AppendFormat("Select * From [MinetraLic].[Proyecto] Where {0}='{1}'", "LicenseSerial", If(SerialKey, String.Empty).Replace("'", "''"))

            Dim tb As DataTable = SqlHelper.ExecuteDatatable(q.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            If tb IsNot Nothing Then
                If tb.Rows.Count > 0 Then
                    For Each row As DataRow In tb.Rows

                        ' A single row that fails to cast or decrypt aborts the whole list,
                        ' because its generic mapping exception is wrapped again by the Catch
                        ' below.
                        Projects.Add(GetEntityObjectDecrypt(row))

                    Next
                End If
            End If
            Return Projects

        Catch ex As Exception
            Throw New Exception(String.Format("No se pudo llenar la lista de proyectos.{0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Same mapping as GetEntityObject, but the Ebook, Password, Welravia and Minetra connection
    ''' fields are passed through CLS_AES.Decrypt. Any cast or decrypt failure replaces the original
    ''' exception with a generic message.
    ''' </summary>
    Public Function GetEntityObjectDecrypt(ByVal row As DataRow) As CLS_ProjectInfo
        Dim objEntity As New CLS_ProjectInfo

        Try
            objEntity.Id = CType(row("Id"), Integer)
            objEntity.ConfigurationName = CType(row("Nombre_Configuracion"), String)
            objEntity.ProjectKey = CType(row("Llave_Proyecto"), String)
            objEntity.CreationDate = CType(row("Fecha_Creacion"), Date)
            ' The cast runs before Decrypt, so a DBNull column fails at the cast and Decrypt is
            ' never called for it.
            objEntity.EbookDatabase = Components.CLS_AES.Decrypt(CType(row("Ebook_Database"), String))
            objEntity.EbookPassword = Components.CLS_AES.Decrypt(CType(row("Ebook_Password"), String))
            objEntity.EbookServer = Components.CLS_AES.Decrypt(CType(row("Ebook_Server"), String))
            objEntity.EbookUser = Components.CLS_AES.Decrypt(CType(row("Ebook_User"), String))
            objEntity.PasswordDatabase = Components.CLS_AES.Decrypt(CType(row("Password_Database"), String))
            objEntity.PasswordPassword = Components.CLS_AES.Decrypt(CType(row("Password_Password"), String))
            objEntity.PasswordServer = Components.CLS_AES.Decrypt(CType(row("Password_Server"), String))
            objEntity.PasswordUser = Components.CLS_AES.Decrypt(CType(row("Password_User"), String))
            objEntity.WelraviaDatabase = Components.CLS_AES.Decrypt(CType(row("Welravia_Database"), String))
            objEntity.WelraviaPassword = Components.CLS_AES.Decrypt(CType(row("Welravia_Password"), String))
            objEntity.WelraviaServer = Components.CLS_AES.Decrypt(CType(row("Welravia_Server"), String))
            objEntity.WelraviaUser = Components.CLS_AES.Decrypt(CType(row("Welravia_User"), String))
            objEntity.RalriRabase = Components.CLS_AES.Decrypt(CType(row("Minetra_Database"), String))
            objEntity.MinetraPassword = Components.CLS_AES.Decrypt(CType(row("Minetra_Password"), String))
            objEntity.MinetraServer = Components.CLS_AES.Decrypt(CType(row("Minetra_Server"), String))
            objEntity.MinetraUser = Components.CLS_AES.Decrypt(CType(row("Minetra_User"), String))
            ' The license, version and Consecutivo columns are copied as stored, without
            ' decryption.
            objEntity.LicenseSerial = CType(row("LicenseSerial"), String)
            objEntity.LicenseObjectId = CType(row("LicenseObjectId"), String)
            objEntity.Exe_Version = CType(row("Exe_Version"), String)
            objEntity.Consecutivo = CType(row("Consecutivo"), Integer)

            Return objEntity

        Catch ex As Exception
            Throw New Exception("Error al obtener la tabla Proyectos.")
        End Try

    End Function
#End Region

#End Region

End Class
End Namespace
