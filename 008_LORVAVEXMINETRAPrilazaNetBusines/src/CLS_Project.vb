' Prepares, verifies, creates, copies and imports the password, Welravia and eBook database sets
' of a project, and reports progress while it works. The constructor builds a one-row progress
' table and a three-row step table. The public operations then drive that row's Value, Maximum and
' Message, and UpdateImportLibraryStep fills in the step rows. Along the way the operations
' replace the shared globals LORVAVEX.EVRERA.GLOBAL.CONFIG and gUsuario, which later steps read
' back. When a named pipe client is attached, each VerifyProjectDatabases step also sends its
' progress value over that pipe.
Imports LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableRow
Imports System.IO.Pipes
Imports System.Text
Public Class CLS_Project
    ''' <summary>
    ''' Table that holds the single progress row. It is handed to the eBook structure verification
    ''' and to the assembly check so they report into the same table.
    ''' </summary>
    Private _ProgressTable As ProgressTableDataTable
    ''' <summary>
    ''' The one row whose Value, Maximum and Message every operation here moves. The constructor
    ''' creates it and adds it to _ProgressTable.
    ''' </summary>
    Private _ProgressRow As ProgressTableRow
    ''' <summary>
    ''' Per-database status for ImportLibrary, with one row per _Step key from 1 to 3.
    ''' </summary>
    Private _ImportLibraryProgressTable As Data.GeneralTables.StepProgressTableDataTable
    ''' <summary>
    ''' Resume point for VerifyProjectDatabases: a step whose number is below this value is skipped,
    ''' and UpdateProgressBar raises it by one after each step that runs.
    ''' </summary>
    Private _Step As Integer
    ''' <summary>
    ''' Optional pipe for progress text. While it is Nothing, nothing is sent.
    ''' </summary>
    Private _namedPipeClientStream As NamedPipeClientStream

    ''' <summary>
    ''' _ProgressTable is always Nothing at this point, so a fresh table is created. The row starts
    ''' at 0 of 11, and each operation later sets its own Maximum.
    ''' </summary>
    Sub New()
        If _ProgressTable Is Nothing Then
            _ProgressTable = New ProgressTableDataTable
        End If

        _ProgressRow = _ProgressTable.NewProgressTableRow
        _ProgressRow.Maximum = 11
        _ProgressRow.Minimum = 0
        _ProgressRow.Value = 0
        _ProgressRow.Message = String.Empty

        ' The row must be in the table before any binding to the table can see it. Later steps
        ' only mutate this same row object, and never add another.
        _ProgressTable.Rows.Add(_ProgressRow)
        ' Fills the step table at construction, so UpdateImportLibraryStep always finds keys 1 to
        ' 3 unless the table is replaced through the property.
        Me.InitImportLybraryProgress()
    End Sub

    ''' <summary>
    ''' Replacing the table does not move ProgressRow, which stays in the table it was added to.
    ''' </summary>
    Property ProgressTable() As ProgressTableDataTable
        Get
            Return _ProgressTable
        End Get
        Set(ByVal value As ProgressTableDataTable)
            _ProgressTable = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a different row redirects all later progress updates to that row.
    ''' </summary>
    Property ProgressRow() As ProgressTableRow
        Get
            Return _ProgressRow
        End Get
        Set(ByVal value As ProgressTableRow)
            _ProgressRow = value
        End Set
    End Property

    ''' <summary>
    ''' UpdateImportLibraryStep selects from whatever table is set here. A table without _Step rows
    ''' 1 to 3 makes its updates do nothing.
    ''' </summary>
    Property ImportLibraryProgressTable() As Data.GeneralTables.StepProgressTableDataTable
        Get
            Return _ImportLibraryProgressTable
        End Get
        Set(ByVal nStepProgressTableDataTable As Data.GeneralTables.StepProgressTableDataTable)
            _ImportLibraryProgressTable = nStepProgressTableDataTable
        End Set
    End Property

    ''' <summary>
    ''' Callers can preset this value to resume VerifyProjectDatabases at a later step after a
    ''' failed run.
    ''' </summary>
    Public Property [Step]() As Integer
        Get
            Return _Step
        End Get
        Set(ByVal nStep As Integer)
            _Step = nStep
        End Set
    End Property

    ''' <summary>
    ''' The stream must already be connected when set, because writes happen straight away in
    ''' UpdateProgressBar and are not guarded against a closed pipe.
    ''' </summary>
    Public Property namedPipeClientStream() As NamedPipeClientStream
        Get
            Return _namedPipeClientStream
        End Get
        Set(ByVal value As NamedPipeClientStream)
            _namedPipeClientStream = value
        End Set
    End Property

    ''' <summary>
    ''' Resolves the project's connection settings through the business layer, then runs the
    ''' step-by-step verification with them. A missing project or an Id of zero or less fails before
    ''' any connection work.
    ''' </summary>
    Function VerifyProjectDatabases(ByVal Project As CLS_ProjectInfo) As Boolean
        UpdateMessage("Consultando informacion de proyecto...")
        If Project Is Nothing OrElse Project.Id <= 0 Then Throw New Exception("No se puede encontrar información del proyecto")
        UpdateMessage("Obteniendo información del proyecto")
        Application.DoEvents()

        ' The business-layer CLS_Project (a different class from this one) turns project info into
        ' a CLS_Config99 connection object.
        Dim ConnectionObject As CLS_Config99 = New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project)
        Return Me.VerifyProjectDatabases(ConnectionObject)
    End Function

    ''' <summary>
    ''' Runs 14 numbered steps, each guarded by "Me.Step &lt;= StepIterator", so a run can resume
    ''' where a previous one stopped. Each step that finishes calls UpdateProgressBar. Any step that
    ''' throws, apart from step 5, leaves Step unchanged and aborts the run.
    ''' </summary>
    Function VerifyProjectDatabases(ByVal ConnectionObject As CLS_Config99) As Boolean
        Dim MaximumSteps As Integer = 14
        ' Each step adds 10 to Value, so 14 steps fill 140. Value itself is not reset here.
        Me.ProgressRow.Maximum = MaximumSteps * 10
        ' A finished run leaves Step at 14 or more, so the next call starts over at step 1.
        ' Example: starting from 1, a throw in step 3 leaves Step at 3, and the next call skips
        ' steps 1 and 2 and repeats step 3.
        If Me.Step >= MaximumSteps Then Me.Step = 1

        Dim StepIterator As Integer = 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Creando objetos dependientes", StepIterator, MaximumSteps))
            UpdateProgressBar()
        End If

        StepIterator += 1
        ' Created outside any step guard because steps 5, 6, 7, 10 and 12 use it even when the
        ' earlier steps are skipped.
        Dim businessObjectProjectInfo As New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Obteniendo informacion del proyecto", StepIterator, MaximumSteps))
            Application.DoEvents()
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando conexión a las bases de datos", StepIterator, MaximumSteps))
            ' Stops the whole run before any schema work if even one database is unreachable.
            If Not ConnectionObject.VerifyConnectionToDatabases Then Throw New Exception("No se pudo establecer conexión con una o varias de las bases de datos")
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Cargando archivo de configuración", StepIterator, MaximumSteps))

            ' From here on, code that reads the global configuration sees this project's
            ' connections, including the backup call in step 5.
            LORVAVEX.EVRERA.GLOBAL.CONFIG = ConnectionObject
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            ' Any error while reading client configuration or making the backup is ignored. The
            ' step still counts as done and progress moves on.
            Try
                UpdateMessage(String.Format("Paso {0} / {1} Sincronizando archivos de configuración...", StepIterator, MaximumSteps))
                Application.DoEvents()

                Dim ClientConfig As MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration = New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                Dim configInfo As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = ClientConfig.GetConfig

                ' A backup is made only when configuration was found and its BackupNotification
                ' flag is set.
                If Not configInfo Is Nothing AndAlso configInfo.BackupNotification Then
                    businessObjectProjectInfo.BackupProject(LORVAVEX.EVRERA.GLOBAL.CONFIG)
                End If

            Catch ex As Exception

            End Try
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando esquema de base de datos eBook", StepIterator, MaximumSteps))
            businessObjectProjectInfo.VerifyEbookDatabaseSchema(ConnectionObject)
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando esquema de base de datos Welravia", StepIterator, MaximumSteps))
            businessObjectProjectInfo.VerifyWelraviaDatabaseSchema(ConnectionObject)
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verifica permisivo de ciclos de firmas", StepIterator, MaximumSteps))
            Dim mbal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL()
            mbal.VerificaPermisivoCicloFirmas()
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verifica permisivos de integrador", StepIterator, MaximumSteps))
            Dim mbal As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL()
            mbal.VerifyIntegratorPermits()
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando esquema de base de datos Password", StepIterator, MaximumSteps))
            businessObjectProjectInfo.VerifyPasswordsDatabaseSchema(ConnectionObject)
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando estructura de documentos eBook", StepIterator, MaximumSteps))
            ' Loads the fixed system user only when no global user is set yet, so the eBook
            ' structure verification below runs with a user in place.
            If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("conkal")

            ' Shares this object's progress table, so the verification can write into the same
            ' table the caller displays.
            Dim StructVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification With {.ProgressTable = Me._ProgressTable}
            StructVerification.ExecuteBookVerification()

            Dim objBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocDevueltoBAL
            objBAL.VerifyDefaultTrigger()
            objBAL.DeleteFieldsIfExists()
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando estructura de vistas eBook", StepIterator, MaximumSteps))
            ' Works on the system connection string of the configuration object passed in, not on
            ' the global copy.
            businessObjectProjectInfo.FinaleBookVerificationStruct(ConnectionObject.SystemConnectionString)
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Verificando ensambles instalados", StepIterator, MaximumSteps))
            ' Static check that also receives the shared progress table.
            CLS_AppExtAssemblyInfo.VerifyInstalledAssemblies(Me._ProgressTable)
            UpdateProgressBar()
        End If

        StepIterator += 1
        If Me.Step <= StepIterator Then
            UpdateMessage(String.Format("Paso {0} / {1} Actualizando informacion de versión", StepIterator, MaximumSteps))
            Dim ProductVerificationBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            ' Saves product information with no explicit entity. What gets stored is decided
            ' inside CLS_ProductInfo.
            ProductVerificationBAL.Save()

            UpdateProgressBar()
        End If

        StepIterator += 1

        Return True
    End Function


    ''' <summary>
    ''' Step numbers 1 to 3 are the keys UpdateImportLibraryStep selects by. They stand for the
    ''' password, Welravia and eBook databases, in that order. Any failure is rethrown carrying
    ''' only its message.
    ''' </summary>
    Private Sub InitImportLybraryProgress()
        ' Each call appends three new rows. A second call would add duplicates of keys 1 to 3, and
        ' UpdateImportLibraryStep would then update only the first match.
        Try
            If Me.ImportLibraryProgressTable Is Nothing Then Me.ImportLibraryProgressTable = New Data.GeneralTables.StepProgressTableDataTable

            Dim ImportLibraryStep As Data.GeneralTables.StepProgressTableRow = Me.ImportLibraryProgressTable.NewStepProgressTableRow
            ImportLibraryStep._Step = 1
            ImportLibraryStep.StepDescription = "Creando base de datos de contraseñas..."
            Me.ImportLibraryProgressTable.Rows.Add(ImportLibraryStep)

            ImportLibraryStep = Me.ImportLibraryProgressTable.NewStepProgressTableRow
            ImportLibraryStep._Step = 2
            ImportLibraryStep.StepDescription = "Creando base de datos de Welravia..."
            Me.ImportLibraryProgressTable.Rows.Add(ImportLibraryStep)

            ImportLibraryStep = Me.ImportLibraryProgressTable.NewStepProgressTableRow
            ImportLibraryStep._Step = 3
            ImportLibraryStep.StepDescription = "Creando base de datos de eBook..."
            Me.ImportLibraryProgressTable.Rows.Add(ImportLibraryStep)

        Catch ex As Exception
            Dim msg As String = String.Format("No se pudo preparar la barra de progreso: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Creates each of the three databases on its own: a failure is recorded in that step's row and
    ''' does not stop the next database. Returns True once all three attempts are done. When the
    ''' configuration is invalid nothing is attempted, and the function falls through with the
    ''' default False.
    ''' </summary>
    Function ImportLibrary(ByVal nProject As CLS_ProjectInfo, ByVal WindowsAuth As Boolean) As Boolean
        Dim ImportLibraryProjectClass As New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project()

        If ImportLibraryProjectClass.ConfigurationIsValid(nProject, WindowsAuth) Then
            Try
                ' The Boolean result of CreatePassDatabase is not checked. Only an exception marks
                ' step 1 as failed.
                ImportLibraryProjectClass.CreatePassDatabase(nProject)
                UpdateImportLibraryStep(1, "Base de datos OK!", True)
            Catch ex As Exception
                UpdateImportLibraryStep(1, ex.Message, False)
            End Try

            Try
                ImportLibraryProjectClass.CreateWelraviaDatabase(nProject)
                UpdateImportLibraryStep(2, "Base de datos OK!", True)
            Catch ex As Exception
                UpdateImportLibraryStep(2, ex.Message, False)
            End Try

            Try
                ImportLibraryProjectClass.CreateEbookDatabase(nProject)
                UpdateImportLibraryStep(3, "Base de datos OK!", True)
            Catch ex As Exception
                UpdateImportLibraryStep(3, ex.Message, False)
            End Try

            ' True means the three attempts ran, not that they succeeded. Callers have to read
            ' StepResult in ImportLibraryProgressTable for that.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Finds the step row by its _Step key and stores the message and result in it. An unknown key
    ''' updates nothing, and the function still returns True.
    ''' </summary>
    Private Function UpdateImportLibraryStep(ByVal nStep As Integer, ByVal nMessage As String, ByVal nResult As Boolean) As Boolean
        ' The filter text is "_Step = n", matched against the key column set in
        ' InitImportLybraryProgress. Only current rows are searched, so deleted rows are ignored.
        Dim ImportLibraryStep() As Data.GeneralTables.StepProgressTableRow = Me.ImportLibraryProgressTable.Select(String.Format("_Step = {0}", nStep), "", DataViewRowState.CurrentRows)

        If Not ImportLibraryStep Is Nothing Then
            If ImportLibraryStep.Length > 0 Then
                With ImportLibraryStep(0)
                    .StepMessage = nMessage
                    .StepResult = nResult
                End With
            End If
        End If

        ' Pumps the Windows message queue so a form bound to the step table can repaint during
        ' long database creation on the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Return True

    End Function

    ''' <summary>
    ''' Sets up a new project in this order: check configuration, create or verify each of the three
    ''' databases, save the configuration, verify the databases and the system user, register with
    ''' the license server, store the returned Id, save the license, and record the product version.
    ''' The flags decide, for each database, between creating it and only checking its schema.
    ''' </summary>
    Function CreateProject(ByVal LicenseInfo As CLS_LicenseInfo, ByVal Project As CLS_ProjectInfo, _
                           ByVal CreatePassDatabase As Boolean, ByVal CreateWelraviaDatabase As Boolean, _
                           ByVal CreateEbookDatabase As Boolean, ByVal LicenseServiceProxy As CoreFoundation.Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy, _
                           ByVal WindowsAuth As Boolean) As Boolean

        Try
            ' Seventeen increments of 1 follow, so starting from 0 the bar ends exactly at 17.
            Me.ProgressRow.Maximum = 17
            Me.ProgressRow.Message = "Consultando informacion de proyecto..."
            Application.DoEvents()


            If Project Is Nothing Then Throw New Exception("No se puede encontrar información del proyecto")

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Intentando conectar con el servidor de licencias..."
            Application.DoEvents()

            Dim ProjectClient As New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
            ' Fails early with a configuration error before any database is touched.
            If Not ProjectClient.ConfigurationIsValid(Project, WindowsAuth) Then
                Throw New Exception("Error de configuracion: No se ha especificado la información del servidor")
            End If

            Me.ProgressRow.Value += 1
            ' A False result from a create call becomes an exception, which the outer Catch wraps
            ' with the "Error al crear proyecto" prefix.
            If CreatePassDatabase Then
                Me.ProgressRow.Message = "Creando base de datos de contraseñas..."
                Application.DoEvents()

                If Not ProjectClient.CreatePassDatabase(Project) Then Throw New Exception("No se pudo establecer conexión con una o varias de las bases de datos")
            Else
                Me.ProgressRow.Message = "Verificando base de datos de contraseñas..."
                Application.DoEvents()


                ProjectClient.VerifyPasswordsDatabaseSchema(Project)
            End If

            Me.ProgressRow.Value += 1
            If CreateWelraviaDatabase Then
                Me.ProgressRow.Message = "Creando base de datos de Welravia..."
                Application.DoEvents()

                If Not ProjectClient.CreateWelraviaDatabase(Project) Then Throw New Exception("No se pudo establecer conexión con una o varias de las bases de datos")
            Else
                Me.ProgressRow.Message = "Verificando base de datos de Welravia..."
                Application.DoEvents()

                ProjectClient.VerifyWelraviaDatabaseSchema(Project)
            End If

            Me.ProgressRow.Value += 1
            If CreateEbookDatabase Then
                Me.ProgressRow.Message = "Creando base de datos de eBook..."
                Application.DoEvents()

                If Not ProjectClient.CreateEbookDatabase(Project) Then Throw New Exception("No se pudo establecer conexión con una o varias de las bases de datos")
            Else
                Me.ProgressRow.Message = "Verificando base de datos de eBook..."
                Application.DoEvents()

                ProjectClient.VerifyEbookDatabaseSchema(Project)
            End If

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Aplicando configuración del proyecto..."
            Application.DoEvents()

            ' Order matters: the configuration object is built from the project, given its XML
            ' schema, saved, and read back. The verifications that follow then use the connection
            ' strings as persisted.
            LORVAVEX.EVRERA.GLOBAL.CONFIG = ProjectClient.GetConnectionStringsObject(Project)
            LORVAVEX.EVRERA.GLOBAL.CONFIG.LoadXMLSchema()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Save()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()

            Me.ProgressRow.Value += 1
            Application.DoEvents()

            Me.ProgressRow.Message = "Verificando base de datos de eBook..."
            Application.DoEvents()
            ' Each verification gets its own connection string from the newly loaded global
            ' configuration.
            ProjectClient.EbookDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando base de datos de Welravia..."
            Application.DoEvents()
            ProjectClient.WelraviaDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando base de datos de Contraseñas..."
            Application.DoEvents()
            ProjectClient.PassDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)


            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando usuario del sistema..."
            Application.DoEvents()
            ' Tries the fixed system login first, then the first user found. A missing user throws
            ' here, before the structure verification, which needs gUsuario set.
            LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("conkal")
            If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetFirstUser()
            If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then Throw New Exception("No se pudo cargar el usuario del sistema. Verifique que la base de datos de eBook se encuentre accesible")

            ' Runs the eBook structure verification on the shared progress table, as step 11 of
            ' VerifyProjectDatabases does.
            Dim StructVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification With {.ProgressTable = Me._ProgressTable}
            StructVerification.ExecuteBookVerification()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando estructura de documentos eBook..."
            Application.DoEvents()
            ProjectClient.FinaleBookVerificationStruct(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verifica permisivo de ciclos de firmas"
            Dim mbal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL()
            mbal.VerificaPermisivoCicloFirmas()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verifica permisivos de integrador"

            Dim InegratorMBAL As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL()
            InegratorMBAL.VerifyIntegratorPermits()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Registrando proyecto en servidor de licencias..."
            Application.DoEvents()

            'Register Project
            'allows CreateProjcect to throw exception
            Project.Id = LicenseServiceProxy.CreateProject(Project)

            ' The Id returned by the license server was written back into Project just above, so
            ' it is what gets saved as ProjectCode below.
            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Guardando identificador de proyecto..."
            Application.DoEvents()

            'Save Project Information
            LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode = Project.Id
            ' Saved again so the stored configuration carries the ProjectCode assigned by the
            ' license server.
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Save()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Registrando información de licencia..."
            Application.DoEvents()

            ' Stores the license against the project, which now has its license-server Id.
            ProjectClient.SaveLicenseToLocalServer(Project, LicenseInfo)

            'Set the last version of the server
            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Actualizando información de versión..."
            Application.DoEvents()

            Dim ProductVerificationBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            ' Reuses the stored product record when there is one, otherwise starts a new one. In
            ' both cases the Welravia version is set to the fixed string below before saving.
            Dim Product As CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = ProductVerificationBAL.GetEntityObject
            If Product Is Nothing Then Product = New CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo
            Product.WelraviaVersion = "5.2.3.3"
            ProductVerificationBAL.Save(Product)

            Me.ProgressRow.Value += 1

            Return True

        Catch ex As Exception
            ' Any failure, whether a local exception or one from the license server, is rethrown
            ' with this prefix. Only the message is kept, not the original type or inner
            ' exception.
            Dim msg As String = String.Format("Error al crear proyecto: {0}", ex.Message)

            Console.WriteLine(msg)

            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Copies all three databases of a source project onto a target server, points the global
    ''' configuration at the target, verifies the copies, registers the target with the license
    ''' server, and returns the Id it assigns. Sixteen increments of 1 take the bar from 0 to the
    ''' Maximum of 16.
    ''' </summary>
    Function CopyProject(ByVal LicenseInfo As CLS_LicenseInfo, ByVal SourceProjectInfo As CLS_ProjectInfo, ByVal TargetProjectInfo As CLS_ProjectInfo, ByVal LicenseServiceProxy As CoreFoundation.Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy, ByVal WindowsAuth As Boolean) As Integer

        Try
            Me.ProgressRow.Maximum = 16
            Me.ProgressRow.Message = "Consultando información de proyecto origen..."
            Application.DoEvents()

            If SourceProjectInfo Is Nothing Then Throw New Exception("No se puede encontrar información del proyecto origen")

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Consultando información de proyecto destino..."
            Application.DoEvents()


            If TargetProjectInfo Is Nothing Then Throw New Exception("No se pudo encontrar información del proyecto destino")


            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando conexiones con las bases de datos origen..."
            Application.DoEvents()


            Dim ProjectClient As New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project

            ' Only the source connections are checked here. The target is checked next, and only
            ' for valid configuration.
            If Not ProjectClient.VerifyConnectionToProjectDatabases(SourceProjectInfo) Then
                Throw New Exception("El proyecto origen no posee servidores válidos")
            End If

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando conexiones con la bases de datos destino..."
            Application.DoEvents()
            If Not ProjectClient.ConfigurationIsValid(TargetProjectInfo, WindowsAuth) Then
                Throw New Exception("Error de configuracion: No se ha especificado la información del servidor")
            End If

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Copiando base de datos de contraseñas..."
            Application.DoEvents()

            ' One SMO helper object handles all three copies, each from a source connection to the
            ' matching target connection.
            Dim SmoObject As New LORVAVEX.EVRERA.DataAccess.CLS_SMO

            ' Copies run in the order passwords, Welravia, eBook. A failure stops the method,
            ' and copies already made stay in place.
            If Not SmoObject.CopyDatabase(New DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.PasswordServer, SourceProjectInfo.PasswordUser, SourceProjectInfo.PasswordPassword, SourceProjectInfo.PasswordDatabase), _
                                                New DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.PasswordServer, TargetProjectInfo.PasswordUser, TargetProjectInfo.PasswordPassword, TargetProjectInfo.PasswordDatabase)) Then

                Throw New Exception("No se pudo copiar la base de datos de contraseñas")

            End If

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Copiando base de datos de Welravia..."
            Application.DoEvents()

            If Not SmoObject.CopyDatabase(New DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.WelraviaServer, SourceProjectInfo.WelraviaUser, SourceProjectInfo.WelraviaPassword, SourceProjectInfo.WelraviaDatabase), _
                                                New DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.WelraviaServer, TargetProjectInfo.WelraviaUser, TargetProjectInfo.WelraviaPassword, TargetProjectInfo.WelraviaDatabase)) Then
                Throw New Exception("No se pudo copiar la base de datos de Welravia")
            End If

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Copiando base de datos de eBook..."
            Application.DoEvents()

            If Not SmoObject.CopyDatabase(New DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.EbookServer, SourceProjectInfo.EbookUser, SourceProjectInfo.EbookPassword, SourceProjectInfo.EbookDatabase), _
                                                New DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.EbookServer, TargetProjectInfo.EbookUser, TargetProjectInfo.EbookPassword, TargetProjectInfo.EbookDatabase)) Then
                Throw New Exception("No se pudo copiar la base de datos de eBook")
            End If


            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Aplicando configuración..."
            Application.DoEvents()

            ' From this point the global configuration describes the target project, even if a
            ' later step fails.
            LORVAVEX.EVRERA.GLOBAL.CONFIG = ProjectClient.GetConnectionStringsObject(TargetProjectInfo)
            LORVAVEX.EVRERA.GLOBAL.CONFIG.LoadXMLSchema()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Save()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()

            Me.ProgressRow.Value += 1
            Application.DoEvents()

            Me.ProgressRow.Message = "Verificando base de datos de eBook..."
            Application.DoEvents()
            ProjectClient.EbookDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando base de datos de Welravia..."
            Application.DoEvents()
            ProjectClient.WelraviaDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando base de datos de Contraseñas..."
            Application.DoEvents()
            ProjectClient.PassDatabaseVerification(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando usuario del sistema..."
            Application.DoEvents()
            ' Unlike CreateProject, there is no fallback to the first user here.
            LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("conkal")

            Dim StructVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification With {.ProgressTable = Me._ProgressTable}
            StructVerification.ExecuteBookVerification()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Verificando estructura de documentos eBook..."
            Application.DoEvents()
            ProjectClient.FinaleBookVerificationStruct(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Actualizando información de versión..."
            Application.DoEvents()

            Dim ProductVerificationBAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            ProductVerificationBAL.Save()

            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Registrando proyecto en servidor de licencias"
            Application.DoEvents()

            'Register Project
            Dim TargetProjectNewId As Integer = LicenseServiceProxy.CreateProject(TargetProjectInfo)


            Me.ProgressRow.Value += 1
            Me.ProgressRow.Message = "Registrando información de licencia..."
            Application.DoEvents()

            ProjectClient.SaveLicenseToLocalServer(TargetProjectInfo, LicenseInfo)

            Me.ProgressRow.Value += 1

            ' The new Id is returned to the caller and is not written into TargetProjectInfo or
            ' into the configuration's ProjectCode.
            Return TargetProjectNewId

        Catch ex As Exception
            Dim msg As String = String.Format("Error al copiar proyecto: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Completes one VerifyProjectDatabases step: adds 10 to Value and moves the resume point Step
    ''' forward by one. With a pipe attached, it then sends the new value. Example: after the third
    ''' step of a fresh run, Value is 30 and the text sent is "Barra de progreso : 30".
    ''' </summary>
    Private Sub UpdateProgressBar()
        With Me.ProgressRow
            Me.ProgressRow.Value += 10
            Me.Step += 1
            Application.DoEvents()
            ' A write error on the pipe is not caught here, so it propagates out of the current
            ' verification step before that step is counted as finished.
            If Me.namedPipeClientStream IsNot Nothing Then Me.UpdateProgressToLicenseServer("Barra de progreso : " + Me.ProgressRow.Value.ToString())
        End With
    End Sub

    ''' <summary>
    ''' Only sets the message. Value moves in UpdateProgressBar, so a step's message appears before
    ''' its work starts.
    ''' </summary>
    Private Sub UpdateMessage(ByVal Message As String)
        Me.ProgressRow.Message = Message

        Application.DoEvents()
    End Sub

    Private Sub UpdateProgressToLicenseServer(ByVal progress As String)
        ' Encodes with ASCII, so any non-ASCII character would be replaced. The progress text used
        ' here is plain ASCII. The whole text goes out in one write, with no length prefix or
        ' delimiter.
        Dim dataFromClient As Byte() = Encoding.ASCII.GetBytes(progress)
        namedPipeClientStream.Write(dataFromClient, 0, dataFromClient.Length)
    End Sub


End Class
