' Wraps the remote license service's project, license, satellite, training and RFC operations, and
' maps between the generated service types and the local entity classes. Call LicenseServiceActive
' first to choose an endpoint: ActiveService starts at Ninguno, and while it stays there the
' dispatching methods send no request and return Nothing, 0 or False. Remote project and license
' objects are copied into local entities by the late-bound GetProject(Object) and
' GetLicense(Object). These two helpers serve both endpoints because they read members by name.
' CreateProject(CLS_ProjectInfo), ValidateLicense and DeleteProject(CLS_ProjectInfo) build on
' other public methods of the class. Their error messages can therefore carry two prefixes, and
' the console can get one line per wrapping level.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports System.Net
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace Prilaza_Net.BusinessLayer
''' <summary>
''' Puts two generated ASMX clients behind one API: MinetraLicenseService for the primary endpoint
''' and MinetraMxLicenseService for the backup. Every call creates a new client inside Using,
''' attaches the AuthSoapHd credentials and, if set, Proxy. It talks only to the endpoint named by
''' ActiveService. Methods with a Try block rethrow failures as a plain Exception whose message is a
''' Spanish prefix plus the original message; the original type and stack trace are not attached.
''' Methods without a Try let client exceptions pass through unchanged.
''' </summary>
Public Class CLS_LicenseServiceProxy
    ''' <summary>
    ''' Value sent as UserName in every SOAP header. A constant is decrypted with AES256_Decrypt and
    ''' the result is re-encoded with Encrypt when the instance is built, so the header carries the
    ''' Encrypt form of the value. It is computed once per instance and shared by all calls from
    ''' that instance.
    ''' </summary>
    Private mvarMinetraUser As String = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.AES256_Decrypt("ENCRYPTED_SERVICE_USER_PLACEHOLDER"))
    ''' <summary>
    ''' Password for the same header, produced by the same decrypt-then-encrypt sequence at
    ''' construction. Like the user field, it is never reassigned, so one instance always sends the
    ''' same pair.
    ''' </summary>
    Private mvarMinetraPassword As String = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.AES256_Decrypt("ENCRYPTED_SERVICE_PASSWORD_PLACEHOLDER"))
    ''' <summary>
    ''' Chooses which generated client a dispatching method builds. Ninguno (0) is the default value
    ''' of ActiveService, and no Select Case in the class has a branch for it.
    ''' </summary>
    Public Enum eActiveService
        Ninguno = 0
        Minetra_Com_Mx = 1
        Minetra_Mx = 2
    End Enum
    ''' <summary>
    ''' Read afresh by each dispatching method, so a change takes effect on the next call. It is set
    ''' by LicenseServiceActive or directly by the caller. While it is Ninguno, methods return their
    ''' result variable's default without contacting either endpoint.
    ''' </summary>
    Public Property ActiveService As eActiveService
    ''' <summary>
    ''' When Nothing, each client keeps its own default proxy behaviour. When set, the same WebProxy
    ''' instance is assigned to every client created afterwards.
    ''' </summary>
    Public Property Proxy As WebProxy
    ''' <summary>
    ''' Probes the endpoints without looking at ActiveService and without changing it. Any reply
    ''' from the primary that does not throw is returned, even an empty one; only an exception moves
    ''' on to the backup. If both throw, String.Empty comes back.
    ''' </summary>
    Public Function HelloWorld() As String
        Dim mvarResult As String = String.Empty

        Try
            Using serv As New MinetraLicenseService.Service
                serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                If Not Proxy Is Nothing Then
                    serv.Proxy = Proxy
                End If
                mvarResult = serv.HelloWorld
                ' Returning inside Using still disposes the client before the value reaches the
                ' caller, and the backup is skipped.
                Return mvarResult
            End Using

        Catch

        End Try

        ' Reached only after the primary call threw. An exception here is swallowed too, leaving
        ' mvarResult at String.Empty.
        Try
            Using serv As New MinetraMxLicenseService.Service
                serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                If Not Proxy Is Nothing Then
                    serv.Proxy = Proxy
                End If
                mvarResult = serv.HelloWorld
            End Using

        Catch

        End Try

        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns the generated object unchanged, typed Object, so the caller gets the
    ''' endpoint-specific type rather than a local entity. With ActiveService at Ninguno the result
    ''' is Nothing.
    ''' </summary>
    Public Function GetLicenseOwner(ByVal LicenseId As Integer) As Object
        Dim mvarResult As Object = Nothing
        Try
            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.GetLicenseOwner(LicenseId)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.GetLicenseOwner(LicenseId)
                    End Using
            End Select
        Catch ex As Exception
            ' The original exception becomes only text. For example, a fault message "Timeout"
            ' reaches the caller as "Error al obtener objeto owner de la licencia. Timeout". The
            ' same text is written to the console before the new Exception is thrown.
            Dim sError As String = String.Format("Error al obtener objeto owner de la licencia. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Copies the local entity onto the generated request class of the active endpoint, then hands
    ''' it to CreateProject(Object), which sends it. Returns the Integer the service gives back, or
    ''' 0 when ActiveService is Ninguno.
    ''' </summary>
    Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
        Dim mvarResult As Integer
        Try
            ' The Nothing check sits inside Try, so the caller receives "Error al crear el
            ' proyecto. No se puede crear un proyecto con valor nulo" rather than the bare text.
            If Not ProjectInfo Is Nothing Then
                ' ActiveService is read here and again inside CreateProject(Object). Both reads
                ' must give the same value, because the object built in this branch has to match
                ' the client that overload creates.
                Dim mvarActiveService As eActiveService = ActiveService
                Select Case mvarActiveService
                    Case eActiveService.Minetra_Com_Mx
                        ' Several names differ between the two types: IdSerial goes to LicenseId,
                        ' Exe_Version to ProductVersion, ProjectKey to ProjectCode and
                        ' LicenseSerial to SerialKey. CreationDate and the Library fields of the
                        ' local entity are not sent.
                        Dim newproject As New MinetraLicenseService.CLS_ProjectInfo
                        With newproject
                            .ClientId = ProjectInfo.ClientId
                            .Comment = ProjectInfo.Comment
                            .ConfigurationName = ProjectInfo.ConfigurationName
                            .EbookDatabase = ProjectInfo.EbookDatabase
                            .EbookPassword = ProjectInfo.EbookPassword
                            .EbookServer = ProjectInfo.EbookServer
                            .EbookUser = ProjectInfo.EbookUser
                            .WelraviaDatabsase = ProjectInfo.WelraviaDatabase
                            .WelraviaPassword = ProjectInfo.WelraviaPassword
                            .WelraviaServer = ProjectInfo.WelraviaServer
                            .WelraviaUser = ProjectInfo.WelraviaUser
                            .Id = ProjectInfo.Id
                            .LicenseId = ProjectInfo.IdSerial
                            .LicenseObjectId = ProjectInfo.LicenseObjectId
                            .PasswordDatabase = ProjectInfo.PasswordDatabase
                            .PasswordPassword = ProjectInfo.PasswordPassword
                            .PasswordServer = ProjectInfo.PasswordServer
                            .PasswordUser = ProjectInfo.PasswordUser
                            .ProductVersion = ProjectInfo.Exe_Version
                            .ProjectCode = ProjectInfo.ProjectKey
                            .SerialKey = ProjectInfo.LicenseSerial
                        End With


                        ' newproject's static type is the generated class, which widens only to
                        ' Object, so this binds to CreateProject(Object), not back to this method.
                        ' That overload wraps its own failures and this one wraps again, so a
                        ' fault "X" arrives as "Error al crear el proyecto. Error al crear el
                        ' proyecto. X".
                        mvarResult = CreateProject(newproject)

                    Case eActiveService.Minetra_Mx
                        ' The backup's generated class is a separate type even though its members
                        ' match, so the copy is repeated member by member for it.
                        Dim newproject As New MinetraMxLicenseService.CLS_ProjectInfo
                        With newproject
                            .ClientId = ProjectInfo.ClientId
                            .Comment = ProjectInfo.Comment
                            .ConfigurationName = ProjectInfo.ConfigurationName
                            .EbookDatabase = ProjectInfo.EbookDatabase
                            .EbookPassword = ProjectInfo.EbookPassword
                            .EbookServer = ProjectInfo.EbookServer
                            .EbookUser = ProjectInfo.EbookUser
                            .WelraviaDatabsase = ProjectInfo.WelraviaDatabase
                            .WelraviaPassword = ProjectInfo.WelraviaPassword
                            .WelraviaServer = ProjectInfo.WelraviaServer
                            .WelraviaUser = ProjectInfo.WelraviaUser
                            .Id = ProjectInfo.Id
                            .LicenseId = ProjectInfo.IdSerial
                            .LicenseObjectId = ProjectInfo.LicenseObjectId
                            .PasswordDatabase = ProjectInfo.PasswordDatabase
                            .PasswordPassword = ProjectInfo.PasswordPassword
                            .PasswordServer = ProjectInfo.PasswordServer
                            .PasswordUser = ProjectInfo.PasswordUser
                            .ProductVersion = ProjectInfo.Exe_Version
                            .ProjectCode = ProjectInfo.ProjectKey
                            .SerialKey = ProjectInfo.LicenseSerial
                        End With

                        ' Binds to CreateProject(Object) for the same reason as the primary
                        ' branch, with the same doubled message on failure.
                        mvarResult = CreateProject(newproject)
                End Select
            Else
                ' Thrown inside the Try, so it is caught below and re-thrown with the "Error al
                ' crear el proyecto." prefix.
                Throw New Exception("No se puede crear un proyecto con valor nulo")
            End If

        Catch ex As Exception
            Dim sError As String = String.Format("Error al crear el proyecto. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Sends ProjectInfo as received. At the call the Object is converted to the client's parameter
    ''' type, so it must be an instance of the generated class of the endpoint ActiveService
    ''' selects; any other object fails in that conversion and the failure is wrapped below. Returns
    ''' 0 when ActiveService is Ninguno.
    ''' </summary>
    Public Function CreateProject(ByVal ProjectInfo As Object) As Integer
        Dim mvarResult As Integer
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The Integer returned by the service becomes the method's result without
                        ' checks. A 0 here cannot be told apart from the Ninguno case.
                        mvarResult = serv.CreateProject(ProjectInfo)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.CreateProject(ProjectInfo)
                    End Using
            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al crear el proyecto. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns the service's Boolean. False therefore means either a refusal by the service or that
    ''' ActiveService is Ninguno.
    ''' </summary>
    Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
        Dim mvarResult As Boolean
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.UpdateProjectVersion(ProjectId, ProductVersion)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.UpdateProjectVersion(ProjectId, ProductVersion)
                    End Using
            End Select


        Catch ex As Exception
            ' Failures here use the same prefix text as CreateProject.
            Dim sError As String = String.Format("Error al crear el proyecto. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the service reports no projects or ActiveService is
    ''' Ninguno, so callers must test for Nothing before iterating. Otherwise every remote project
    ''' is copied, in the service's order, into a local CLS_ProjectInfo.
    ''' </summary>
    Public Function GetProjects(ByVal SerialKey As String) As List(Of CLS_ProjectInfo)
        Dim ListResult As List(Of CLS_ProjectInfo) = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The returned array is copied into a List before the count check below.
                        Dim ProjectList As List(Of MinetraLicenseService.CLS_ProjectInfo) = serv.GetProjects(SerialKey).ToList
                        If Not ProjectList Is Nothing AndAlso ProjectList.Count > 0 Then
                            Dim LocalList As New List(Of CLS_ProjectInfo)
                            For Each project As MinetraLicenseService.CLS_ProjectInfo In ProjectList
                                ' A generated project widens only to Object, so this binds to the
                                ' late-bound GetProject(Object) and not to the Integer or (String,
                                ' String) overloads.
                                LocalList.Add(GetProject(project))
                            Next
                            ' ListResult is assigned only after every element has been converted,
                            ' so a failing element leaves it Nothing before the exception is
                            ' wrapped.
                            ListResult = LocalList
                        Else
                        End If
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        Dim ProjectList As List(Of MinetraMxLicenseService.CLS_ProjectInfo) = serv.GetProjects(SerialKey).ToList
                        If Not ProjectList Is Nothing AndAlso ProjectList.Count > 0 Then
                            Dim LocalList As New List(Of CLS_ProjectInfo)
                            For Each project As MinetraMxLicenseService.CLS_ProjectInfo In ProjectList
                                ' Uses the same late-bound mapper as the primary branch, because
                                ' it reads members by name whatever the declared type.
                                LocalList.Add(GetProject(project))
                            Next
                            ListResult = LocalList
                        Else
                        End If
                    End Using
            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al crear el proyecto. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return ListResult
    End Function

    ''' <summary>
    ''' Copies a remote project into a local entity through late binding: each member is looked up
    ''' by name at run time. Either endpoint's project type is accepted, and a member absent from
    ''' the argument raises an error only when read. Nothing in gives Nothing out. Unlike
    ''' CreateProject, this also copies CreationDate and the Library fields.
    ''' </summary>
    Public Function GetProject(ByVal sProject As Object) As CLS_ProjectInfo
        Dim Result As CLS_ProjectInfo = Nothing
        If Not sProject Is Nothing Then
            Result = New CLS_ProjectInfo With {
                .ClientId = sProject.ClientId,
                .Comment = sProject.Comment,
                .ConfigurationName = sProject.ConfigurationName,
                .CreationDate = sProject.CreationDate,
                .EbookDatabase = sProject.EbookDatabase,
                .EbookPassword = sProject.EbookPassword,
                .EbookServer = sProject.EbookServer,
               .EbookUser = sProject.EbookUser,
               .WelraviaDatabase = sProject.WelraviaDatabase,
               .WelraviaPassword = sProject.WelraviaPassword,
               .WelraviaServer = sProject.WelraviaServer,
               .WelraviaUser = sProject.WelraviaUser,
               .Exe_Version = sProject.Exe_Version,
               .Id = sProject.Id,
               .IdSerial = sProject.IdSerial,
                   .LibraryCategory = sProject.LibraryCategory,
                   .LibraryName = sProject.LibraryName,
               .LibraryPrice = sProject.LibraryPrice,
               .LicenseObjectId = sProject.LicenseObjectId,
                   .LicenseSerial = sProject.LicenseSerial,
               .PasswordDatabase = sProject.PasswordDatabase,
               .PasswordPassword = sProject.PasswordPassword,
               .PasswordServer = sProject.PasswordServer,
               .PasswordUser = sProject.PasswordUser,
               .ProjectKey = sProject.ProjectKey}
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Private late-bound counterpart of GetProject(Object) for licenses. Every member is read by
    ''' name, so either endpoint's license type works, and Nothing in gives Nothing out.
    ''' </summary>
    Private Function GetLicense(ByVal lic As Object) As CLS_LicenseInfo
        Dim mvarResult As CLS_LicenseInfo = Nothing
        If Not lic Is Nothing Then
            mvarResult = New CLS_LicenseInfo With {
                .ClientId = lic.ClientId,
                .Comment = lic.Comment,
                .CreationDate = lic.CreationDate,
                .Email = lic.Email,
                .ExpirationDate = lic.ExpirationDate,
                .Id = lic.Id,
                .Initial = lic.Initial,
                .IsLibrary = lic.IsLibrary,
                .IsMaster = lic.IsMaster,
                .LibraryName = lic.LibraryName,
                .LicenseKey = lic.LicenseKey,
                .LicenseType = lic.LicenseType,
                .MaximumProjects = lic.MaximumProjects,
                .MaximumUsers = lic.MaximumUsers,
                .SecretAnswer = lic.SecretAnswer,
                .SecretQuestion = lic.SecretQuestion,
                .SecurityCode = lic.SecurityCode,
                .SerialKey = lic.SerialKey,
                .Status = lic.Status,
                .VerificationDate = lic.VerificationDate,
                .ClientType = lic.ClientType
           }
        Else
            mvarResult = Nothing
        End If

        Return mvarResult
    End Function

    ''' <summary>
    ''' Fetches a license by serial from the active endpoint and returns it as a local
    ''' CLS_LicenseInfo, or Nothing when the service returns nothing or ActiveService is Ninguno.
    ''' </summary>
    Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
        Dim mvarResult As CLS_LicenseInfo = Nothing

        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The generated license type has no conversion to String, so this nested
                        ' call binds to the private GetLicense(Object) mapper, not recursively to
                        ' this overload.
                        mvarResult = GetLicense(serv.GetLicense(SerialKey))
                    End Using

                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' Binds to the private mapper for the same reason as the primary branch.
                        mvarResult = GetLicense(serv.GetLicense(SerialKey))
                    End Using

            End Select

        Catch ex As Exception
            ' Failures here use the same prefix text as CreateProject.
            Dim sError As String = String.Format("Error al crear el proyecto. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns the service's Boolean, or False when ActiveService is Ninguno.
    ''' </summary>
    Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
        Dim mvarResult As Boolean
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.CanCreateNewProject(SerialKey)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.CanCreateNewProject(SerialKey)
                    End Using
            End Select


        Catch ex As Exception
            ' For example, a transport error "X" reaches the caller as "Error al verificar función
            ' de la licencia. X".
            Dim sError As String = String.Format("Error al verificar función de la licencia. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns whatever text the service sends. ValidateLicense treats any non-empty text as a
    ''' refusal and Nothing or empty text as a pass. With ActiveService at Ninguno the result is
    ''' Nothing.
    ''' </summary>
    Public Function VerifyLicenseExpiration(ByVal SerialKey As String) As String
        Dim Result As String = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        Result = serv.VerifyLicenseExpiration(SerialKey)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        Result = serv.VerifyLicenseExpiration(SerialKey)
                    End Using
            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al verificar la vigencia de la licencia. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Calls the same service operation as the single-argument overload, packing both values into
    ''' one string.
    ''' </summary>
    Public Function VerifyLicenseExpiration(ByVal ProgramCode As String, ByVal SerialKey As String) As String
        Dim Result As String = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The serial key comes first even though ProgramCode is the first
                        ' parameter. For example, SerialKey "ABC" and ProgramCode "P1" are sent as
                        ' "ABC|P1".
                        Result = serv.VerifyLicenseExpiration(String.Format("{0}|{1}", SerialKey, ProgramCode))
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        Result = serv.VerifyLicenseExpiration(String.Format("{0}|{1}", SerialKey, ProgramCode))
                    End Using
            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al verificar la vigencia de la licencia. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Chooses the endpoint for all later dispatching calls. It sets ActiveService to the first
    ''' endpoint, primary then backup, whose HelloWorld returns non-empty text, and returns that
    ''' value. An exception or empty reply moves on to the next endpoint. If both fail, execution
    ''' reaches End Function without a Return, so VB returns the enum default 0 (Ninguno), while
    ''' ActiveService keeps whatever value it had before.
    ''' </summary>
    Public Function LicenseServiceActive() As eActiveService
        Try
            Using serv As New MinetraLicenseService.Service
                serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                If Not Proxy Is Nothing Then
                    serv.Proxy = Proxy
                End If
                ' Unlike HelloWorld(), an empty or Nothing reply counts as a failure here, not as
                ' a usable answer.
                If Not String.IsNullOrEmpty(serv.HelloWorld) Then
                    ActiveService = eActiveService.Minetra_Com_Mx
                    ' Returning from inside Using disposes the client and skips the backup probe.
                    Return ActiveService
                Else
                End If
            End Using
        Catch

        End Try

        ' Runs after the primary probe threw or returned empty text. Exceptions from this probe
        ' are swallowed too.
        Try
            Using serv As New MinetraMxLicenseService.Service
                serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                If Not Proxy Is Nothing Then
                    serv.Proxy = Proxy
                End If
                If Not String.IsNullOrEmpty(serv.HelloWorld) Then
                    ActiveService = eActiveService.Minetra_Mx
                    Return ActiveService
                Else
                End If
            End Using
        Catch

        End Try

    End Function

    ''' <summary>
    ''' Checks its arguments locally before any request, then forwards all five values to the active
    ''' endpoint and returns its Boolean, or False when ActiveService is Ninguno.
    ''' </summary>
    Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
        Dim mvarResult As Boolean
        Try

            ' Checks run in order and the first failure wins; no request is sent. Because they
            ' throw inside Try, LicenseId 0 surfaces as "Error al guardr la información de
            ' seguridad.. Debe indicar un id de licencia válido.". SecretQuestion and SecretAnswer
            ' are not checked and may be empty.
            If LicenseId <= 0 Then
                Throw New Exception("Debe indicar un id de licencia válido.")
            End If


            If String.IsNullOrEmpty(SecurityCode) Then
                Throw New Exception("Debe proporcionar el código de seguridad.")
            End If

            If String.IsNullOrEmpty(Email) Then
                Throw New Exception("Debe proporcionar el email registrado en la licencia en la compra.")
            End If

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.SaveSecurityInfo(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer)
                    End Using

                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.SaveSecurityInfo(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer)
                    End Using

            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al guardr la información de seguridad.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Passes LicenseId without local validation and returns the service's Boolean, or False when
    ''' ActiveService is Ninguno.
    ''' </summary>
    Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
        Dim mvarResult As Boolean
        Try
            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.RecoverSecurityCode(LicenseId)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.RecoverSecurityCode(LicenseId)
                    End Using
            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al recuperar el código de seguridad.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Builds local SQL connection settings from the active endpoint's reply. Server, UserName and
    ''' Password arrive encoded and are decoded with Decrypt. DatabaseType, ProgramName and
    ''' ProgramSectionName are fixed here, not taken from the service. Returns Nothing when
    ''' ActiveService is Ninguno.
    ''' </summary>
    Public Function GetMinetraConnectionInfo() As CLS_DatabaseConnectionInfo
        Dim mvarResult As CLS_DatabaseConnectionInfo = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The reply is read member by member immediately after the call, while the
                        ' client is still open.
                        Dim myresult As MinetraLicenseService.CLS_ServerInfo = serv.GetMinetraConnectionInfo
                        mvarResult = New CLS_DatabaseConnectionInfo With {
                            .Server = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.Server),
                            .UserName = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.UserName),
                            .Password = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.Password),
                            .DatabaseType = CLS_DatabaseConnectionInfo.eDatabaseType.SQL,
                            .ProgramName = "Prilaza.Net",
                            .ProgramSectionName = "minetraconnection"
                        }
                    End Using

                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        Dim myresult As MinetraMxLicenseService.CLS_ServerInfo = serv.GetMinetraConnectionInfo
                        mvarResult = New CLS_DatabaseConnectionInfo With {
                            .Server = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.Server),
                            .UserName = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.UserName),
                            .Password = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(myresult.Password),
                            .DatabaseType = CLS_DatabaseConnectionInfo.eDatabaseType.SQL,
                            .ProgramName = "Prilaza.Net",
                            .ProgramSectionName = "minetraconnection"
                        }
                    End Using

            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al obtener los parámetros de conexión... {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return mvarResult
    End Function

    ''' <summary>
    ''' Calls the service operation GetDatabaseUse. DeleteProject(CLS_ProjectInfo) reads a result of
    ''' 0 or less as permission to drop the project's databases. With ActiveService at Ninguno this
    ''' returns 0, which that caller reads the same way.
    ''' </summary>
    Public Function GetProjectDatabaseUse(ByVal ProjectId As Integer) As Integer
        Dim mvarResult As Integer
        Try
            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.GetDatabaseUse(ProjectId)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.GetDatabaseUse(ProjectId)
                    End Using
            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al obtener los parámetros de conexión... {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Removes only the project record on the service; no database is touched. Returns the
    ''' service's Boolean, or False when ActiveService is Ninguno.
    ''' </summary>
    Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
        Dim mvarResult As Boolean
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.DeleteProject(ProjectId)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = serv.DeleteProject(ProjectId)
                    End Using
            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al eliminar un proyecto.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return mvarResult
    End Function

    ''' <summary>
    ''' Fetches one project by Id and converts it through the late-bound mapper. Returns Nothing
    ''' when the service sends nothing or ActiveService is Ninguno.
    ''' </summary>
    Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
        Dim mvarResult As CLS_ProjectInfo = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        ' SOAP client Timeout is in milliseconds, so this request is allowed 300
                        ' ms instead of the client's default 100 seconds. A timeout surfaces as an
                        ' exception wrapped with "Error al obtener un proyecto..". This overload
                        ' is the only place in the class that sets Timeout.
                        serv.Timeout = 300
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The generated project widens only to Object, so this binds to the
                        ' GetProject(Object) mapper rather than to this Integer overload.
                        mvarResult = GetProject(serv.GetProject(ProjectId))
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        serv.Timeout = 300
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = GetProject(serv.GetProject(ProjectId))
                    End Using
            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al obtener un proyecto.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Looks a project up by license serial and project code through the service's
    ''' GetProjectByCode, then converts it with the late-bound mapper. Returns Nothing when the
    ''' lookup yields nothing or ActiveService is Ninguno.
    ''' </summary>
    Public Function GetProject(ByVal SerialKey As String, ByVal ProjectCode As String) As CLS_ProjectInfo
        Dim mvarResult As CLS_ProjectInfo = Nothing
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = GetProject(serv.GetProjectByCode(SerialKey, ProjectCode))
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        mvarResult = GetProject(serv.GetProjectByCode(SerialKey, ProjectCode))
                    End Using

            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al eliminar un proyecto.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns True or throws; it never returns False. Having no Try of its own, it lets exceptions
    ''' from VerifyLicenseExpiration reach the caller with that method's "Error al verificar la
    ''' vigencia de la licencia." prefix already applied.
    ''' </summary>
    Public Function ValidateLicense(ByVal LicenseInfo As CLS_LicenseInfo) As Boolean
        Dim mvarResult As Boolean
        If Not LicenseInfo Is Nothing Then
            'Verificar si está renovada.
            If LicenseInfo.Status = CLS_LicenseInfo.eStatus.Expired Then
                ' Raised as a plain Exception without any prefix, so callers can show it directly.
                Throw New Exception("La licencia ha expirado. Por favor renueve su licencia para continuar con su proceso.")
            End If

            ' Runs after the local status check, so a license already marked Expired is
            ' refused without contacting the service. Any non-empty text returned is thrown as the
            ' error message. With ActiveService at Ninguno the result is Nothing and only the
            ' local check applies.
            Dim sVerificationResult As String = VerifyLicenseExpiration(LicenseInfo.SerialKey)
            If Not String.IsNullOrEmpty(sVerificationResult) Then
                Throw New Exception(sVerificationResult)
            End If
            mvarResult = True
        Else
            ' A Nothing argument is rejected with an exception rather than a False result.
            Throw New Exception("El valor del objeto no puede ser nulo")
        End If
        Return mvarResult
    End Function

    ''' <summary>
    ''' Removes a project in three steps. First it asks the service how much the project's databases
    ''' are in use. When that use is 0 or less, it drops the Password, Welravia and Ebook databases
    ''' with the credentials stored on ProjectInfo. Last, it deletes the project record on the
    ''' service.
    ''' </summary>
    Public Function DeleteProject(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
        Dim mvarResult As Boolean
        Try
            ' A Nothing entity or an Id of 0 or less returns False without contacting the service,
            ' dropping anything or throwing.
            If Not ProjectInfo Is Nothing AndAlso ProjectInfo.Id > 0 Then
                Dim sPasswordDatabase As String = ProjectInfo.PasswordDatabase
                Dim sWelraviaDatabase As String = ProjectInfo.WelraviaDatabase
                Dim sEBookDatabase As String = ProjectInfo.EbookDatabase
                Dim DbUsage As Integer = 0
                Try
                    ' A failure of the usage query is swallowed and DbUsage stays 0. The project's
                    ' databases are then dropped just as if the service had reported them unused.
                    DbUsage = GetProjectDatabaseUse(ProjectInfo.Id)
                Catch ex As Exception

                End Try
                ' Each drop has its own Try, so one failed drop does not stop the others or the
                ' record deletion. They run in the order Password, Welravia, Ebook, each with the
                ' server, user and password stored for that database on ProjectInfo.
                If DbUsage <= 0 Then
                    Try
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.DropDatabase(ProjectInfo.PasswordServer, ProjectInfo.PasswordUser, ProjectInfo.PasswordPassword, ProjectInfo.PasswordDatabase)
                    Catch

                    End Try
                    Try
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.DropDatabase(ProjectInfo.WelraviaServer, ProjectInfo.WelraviaUser, ProjectInfo.WelraviaPassword, ProjectInfo.WelraviaDatabase)
                    Catch

                    End Try
                    Try
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.DropDatabase(ProjectInfo.EbookServer, ProjectInfo.EbookUser, ProjectInfo.EbookPassword, ProjectInfo.EbookDatabase)
                    Catch

                    End Try
                End If

                ' ProjectInfo.Id is an Integer, so this binds to DeleteProject(Integer). Its
                ' Boolean result is not consulted, so True below means only that no exception
                ' occurred. A failure there is wrapped twice: "Error al eliminar un proyecto..
                ' Error al eliminar un proyecto.. X".
                DeleteProject(ProjectInfo.Id)

                mvarResult = True
            Else
                mvarResult = False
            End If

        Catch ex As Exception
            Dim sError As String = String.Format("Error al eliminar un proyecto.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return mvarResult
    End Function
    ''' <summary>
    ''' Has no Try, so client exceptions reach the caller unchanged and without a console message.
    ''' ProjectId is a Decimal and is passed on as it is. With ActiveService at Ninguno no Return
    ''' runs and VB returns the Long default 0.
    ''' </summary>
    Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramName As String) As Long
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using serv As New MinetraLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Return serv.RegisterSatellite(ProjectId, ProgramName)
                End Using
            Case eActiveService.Minetra_Mx
                Using serv As New MinetraMxLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Return serv.RegisterSatellite(ProjectId, ProgramName)
                End Using
        End Select

    End Function
    ''' <summary>
    ''' Same pattern as RegisterSatellite, with no Try; with ActiveService at Ninguno the Boolean
    ''' default False is returned.
    ''' </summary>
    Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramName As String) As Boolean
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using serv As New MinetraLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Return serv.UnregisterSatellite(ProjectId, ProgramName)
                End Using
            Case eActiveService.Minetra_Mx
                Using serv As New MinetraMxLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Return serv.UnregisterSatellite(ProjectId, ProgramName)
                End Using
        End Select

    End Function

    ''' <summary>
    ''' Has no Try, so client exceptions pass through unchanged. Only CreationDate, ExpirationDate,
    ''' IsActive, ProgramCode and SerialKey are copied; SaleCode and SaleQuantity stay unset here,
    ''' unlike in GetProjectSerialKey. Returns Nothing when ActiveService is Ninguno.
    ''' </summary>
    Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
        Dim mvarResult As CLS_SatelliteSerialKeyInfo = Nothing
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using serv As New MinetraLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Dim SoftInfo As MinetraLicenseService.CLS_SatelliteSerialKeyInfo = serv.GetSatelliteSerialKey(ProgramCode, SerialKey)

                    mvarResult = New CLS_SatelliteSerialKeyInfo With {.CreationDate = SoftInfo.CreationDate, .ExpirationDate = SoftInfo.ExpirationDate, .IsActive = SoftInfo.IsActive, .ProgramCode = SoftInfo.ProgramCode, .SerialKey = SoftInfo.SerialKey}

                End Using

            Case eActiveService.Minetra_Mx
                Using serv As New MinetraMxLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    Dim SoftInfo As MinetraMxLicenseService.CLS_SatelliteSerialKeyInfo = serv.GetSatelliteSerialKey(ProgramCode, SerialKey)


                    mvarResult = New CLS_SatelliteSerialKeyInfo With {.CreationDate = SoftInfo.CreationDate, .ExpirationDate = SoftInfo.ExpirationDate, .IsActive = SoftInfo.IsActive, .ProgramCode = SoftInfo.ProgramCode, .SerialKey = SoftInfo.SerialKey}

                End Using
        End Select

        Return mvarResult
    End Function

    ''' <summary>
    ''' Returns the text the service sends for the program name and serial pair, or Nothing when
    ''' ActiveService is Ninguno. Failures are wrapped with "Error al validar la clave de
    ''' servicio..".
    ''' </summary>
    Public Function SatelliteSerialIsValidForRegister(ByVal ProgramName As String, ByVal SerialKey As String) As String
        Dim result As String = Nothing

        Try
            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        result = serv.SatelliteSerialIsValidForRegister(ProgramName, SerialKey)
                    End Using

                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        result = serv.SatelliteSerialIsValidForRegister(ProgramName, SerialKey)
                    End Using

            End Select

        Catch ex As Exception
            Dim sError As String = String.Format("Error al validar la clave de servicio.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns the service's Boolean, or the initial False when ActiveService is Ninguno. Failures
    ''' carry the same prefix as SatelliteSerialIsValidForRegister.
    ''' </summary>
    Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramName As String, ByVal SerialKey As String) As Boolean
        Dim result As Boolean = False
        Try

            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        result = serv.RegisterSatelliteSerialKey(ProjectId, ProgramName, SerialKey)
                    End Using
                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        result = serv.RegisterSatelliteSerialKey(ProjectId, ProgramName, SerialKey)
                    End Using
            End Select
        Catch ex As Exception
            Dim sError As String = String.Format("Error al validar la clave de servicio.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Has no Try. The list is created inside each branch, so an active endpoint with no serials
    ''' gives an empty list, while ActiveService at Ninguno gives Nothing.
    ''' </summary>
    Public Function GetProjectSerialKey(ByVal ProjectId As Integer) As List(Of CLS_SatelliteSerialKeyInfo)
        Dim ProjectSerials As List(Of CLS_SatelliteSerialKeyInfo) = Nothing
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using ws As New MinetraLicenseService.Service
                    ws.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        ws.Proxy = Proxy
                    End If
                    Dim RemoteSerialList As MinetraLicenseService.CLS_SatelliteSerialKeyInfo() = ws.GetProjectSerialKey(ProjectId)
                    Dim LocalItem As MinetraLicenseService.CLS_SatelliteSerialKeyInfo
                    ProjectSerials = New List(Of CLS_SatelliteSerialKeyInfo)
                    If Not RemoteSerialList Is Nothing AndAlso RemoteSerialList.Length > 0 Then
                        For index As Integer = 0 To RemoteSerialList.Length - 1
                            LocalItem = RemoteSerialList(index)
                            ' Copies seven members per item, including SaleCode and SaleQuantity,
                            ' in the order the service returned them.
                            ProjectSerials.Add(New CLS_SatelliteSerialKeyInfo With {.CreationDate = LocalItem.CreationDate, .ExpirationDate = LocalItem.ExpirationDate, .IsActive = LocalItem.IsActive, .ProgramCode = LocalItem.ProgramCode, .SerialKey = LocalItem.SerialKey, .SaleCode = LocalItem.SaleCode, .SaleQuantity = LocalItem.SaleQuantity})
                        Next
                    End If
                End Using
            Case eActiveService.Minetra_Mx
                Using ws As New MinetraMxLicenseService.Service
                    ws.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        ws.Proxy = Proxy
                    End If
                    Dim RemoteSerialList As MinetraMxLicenseService.CLS_SatelliteSerialKeyInfo() = ws.GetProjectSerialKey(ProjectId)
                    Dim LocalItem As MinetraMxLicenseService.CLS_SatelliteSerialKeyInfo
                    ProjectSerials = New List(Of CLS_SatelliteSerialKeyInfo)
                    If Not RemoteSerialList Is Nothing AndAlso RemoteSerialList.Length > 0 Then
                        For index As Integer = 0 To RemoteSerialList.Length - 1
                            LocalItem = RemoteSerialList(index)
                            ProjectSerials.Add(New CLS_SatelliteSerialKeyInfo With {.CreationDate = LocalItem.CreationDate, .ExpirationDate = LocalItem.ExpirationDate, .IsActive = LocalItem.IsActive, .ProgramCode = LocalItem.ProgramCode, .SerialKey = LocalItem.SerialKey, .SaleCode = LocalItem.SaleCode, .SaleQuantity = LocalItem.SaleQuantity})
                        Next
                    End If
                End Using
        End Select

        Return ProjectSerials
    End Function
    ''' <summary>
    ''' Has no Try, and follows the same pattern as GetProjectSerialKey: an empty list for an active
    ''' endpoint with no satellites, Nothing when ActiveService is Ninguno.
    ''' </summary>
    Public Function GetTrainingSatellites() As List(Of CLS_TrainingSatelliteInfo)
        Dim SatelliteList As List(Of CLS_TrainingSatelliteInfo) = Nothing
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using ws As New MinetraLicenseService.Service
                    ws.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        ws.Proxy = Proxy
                    End If
                    Dim RemoteSerialList As MinetraLicenseService.CLS_SatelliteInfo() = ws.GetTrainingSatellites()
                    Dim LocalItem As MinetraLicenseService.CLS_SatelliteInfo
                    SatelliteList = New List(Of CLS_TrainingSatelliteInfo)
                    If Not RemoteSerialList Is Nothing AndAlso RemoteSerialList.Length > 0 Then
                        For index As Integer = 0 To RemoteSerialList.Length - 1
                            LocalItem = RemoteSerialList(index)
                            ' Six members are copied per item, including the training project, its
                            ' version and the video URL.
                            SatelliteList.Add(New CLS_TrainingSatelliteInfo With {.CreationDate = LocalItem.CreationDate, .Description = LocalItem.Description, .ProgramCode = LocalItem.ProgramCode, .TrainingProject = LocalItem.TrainingProject, .TrainingProjectVersion = LocalItem.TrainingProjectVersion, .UrlTrainingVideo = LocalItem.UrlTrainingVideo})
                        Next
                    End If
                End Using
            Case eActiveService.Minetra_Mx
                Using ws As New MinetraMxLicenseService.Service
                    ws.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        ws.Proxy = Proxy
                    End If
                    Dim RemoteSerialList As MinetraMxLicenseService.CLS_SatelliteInfo() = ws.GetTrainingSatellites()
                    Dim LocalItem As MinetraMxLicenseService.CLS_SatelliteInfo
                    SatelliteList = New List(Of CLS_TrainingSatelliteInfo)
                    If Not RemoteSerialList Is Nothing AndAlso RemoteSerialList.Length > 0 Then
                        For index As Integer = 0 To RemoteSerialList.Length - 1
                            LocalItem = RemoteSerialList(index)
                            SatelliteList.Add(New CLS_TrainingSatelliteInfo With {.CreationDate = LocalItem.CreationDate, .Description = LocalItem.Description, .ProgramCode = LocalItem.ProgramCode, .TrainingProject = LocalItem.TrainingProject, .TrainingProjectVersion = LocalItem.TrainingProjectVersion, .UrlTrainingVideo = LocalItem.UrlTrainingVideo})
                        Next
                    End If
                End Using
        End Select

        Return SatelliteList
    End Function

    ''' <summary>
    ''' Has no Try, so client exceptions propagate unchanged. Returns the Integer from the service,
    ''' or the initial 0 when ActiveService is Ninguno.
    ''' </summary>
    Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
        Dim result As Integer = 0
        Select Case ActiveService
            Case eActiveService.Minetra_Com_Mx
                Using serv As New MinetraLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    result = serv.CreateTrainingProject(TrainingProjectId, SerialKey)
                End Using
            Case eActiveService.Minetra_Mx
                Using serv As New MinetraMxLicenseService.Service
                    serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                    If Not Proxy Is Nothing Then
                        serv.Proxy = Proxy
                    End If
                    result = serv.CreateTrainingProject(TrainingProjectId, SerialKey)
                End Using
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Returns the Integer the primary endpoint's ExistsRFC gives for the RFC string. Failures are
    ''' wrapped with "Error al validar el RFC..".
    ''' </summary>
    Public Function ExistsRFC(ByVal RFC As String) As Integer
        Dim res As Integer
        Try
            Dim mvarActiveService As eActiveService = ActiveService
            Select Case mvarActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The reply is passed through as it is; this class does not interpret its
                        ' value.
                        res = serv.ExistsRFC(RFC)
                    End Using


                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        res = 0
                    End Using
            End Select


        Catch ex As Exception
            Dim sError As String = String.Format("Error al validar el RFC.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)

        End Try
        Return res

    End Function

    ''' <summary>
    ''' Returns the primary endpoint's reply copied into a List(Of String). res has no initializer,
    ''' so with ActiveService at Ninguno it comes back as Nothing.
    ''' </summary>
    Public Function ListasRFC(ByVal RFC As String) As List(Of String)
        Dim res As List(Of String)
        Try
            Select Case ActiveService
                Case eActiveService.Minetra_Com_Mx
                    Using serv As New MinetraLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        ' The returned array is converted with ToList before the client is
                        ' disposed.
                        res = (serv.ListasRFC(RFC)).ToList

                    End Using


                Case eActiveService.Minetra_Mx
                    Using serv As New MinetraMxLicenseService.Service
                        serv.AuthSoapHdValue = New MinetraMxLicenseService.AuthSoapHd With {.UserName = mvarMinetraUser, .Password = mvarMinetraPassword}
                        If Not Proxy Is Nothing Then
                            serv.Proxy = Proxy
                        End If
                        res = Nothing

                    End Using
            End Select


        Catch ex As Exception
            Dim sError As String = String.Format("Error al validar el RFC.. {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)

        End Try

        Return res

    End Function
End Class
End Namespace
