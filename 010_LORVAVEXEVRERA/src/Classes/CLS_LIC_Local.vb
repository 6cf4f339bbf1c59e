Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
    ''' <summary>
    ''' Reads, checks, copies and records license data. Instance members hold one license's fields
    ''' and move them between the central license database and a per-site local table, where each
    ''' value is stored encrypted. Shared members work on the central database directly: they
    ''' validate a serial, suspend a license, insert new licenses, payments and library data, and
    ''' push a license's current state out to every site database listed for it.
    ''' </summary>
    Public Class CLS_LIC_LOCAL
        ''' <summary>
        ''' Shared by every instance and every shared method. Whichever call last ran SetConnection
        ''' decides which server the next command reaches. SetConnection leaves it closed, and each
        ''' SqlDataAdapter.Fill opens and closes it around its own query.
        ''' </summary>
        Private Shared M_CONN_TO_LIC As New SqlConnection
        ''' <summary>
        ''' Decrypted once, when the type is first used. It becomes the license connection string
        ''' whenever any of the four license server settings in the configuration is blank. An
        ''' exception thrown here surfaces as a TypeInitializationException on the first use of the
        ''' class.
        ''' </summary>
        Private Shared M_MASTER_PASS As String = AES256_Decrypt(My.Resources.MasterPass)

        ''' <summary>
        ''' Gives every field a defined value for objects built field by field, as in the
        ''' replication loops and GetLibraryLics. Client detail fields, SerieLicencia and the
        ''' payment fields are left as Nothing.
        ''' </summary>
        Public Sub New()
            _idLicencia = String.Empty
            _idCliente = String.Empty
            _tipoCliente = String.Empty
            _idProyecto = String.Empty
            _nombreProyecto = String.Empty

            Me.FechaCaducidad = Now
            Me.MaxProyectos = My.Resources.PK_DB_NULO
            ' This copies the PK_DB_NULO value from MaxProyectos, so it overwrites the
            ' PK_MAX_USERS initializer on _maxUsuarios. That initializer only survives on objects
            ' made by the other constructors when no license row is found.
            Me.MaxUsuarios = Me.MaxProyectos
            Me.EstatusLicencia = Me.MaxProyectos
            Me.FechaUltimaVerificacion = Now
            Me.TipoLicencia = Me.MaxProyectos
            Me.ConnectionString = String.Empty
            Me.ConnectionStringLicServer = String.Empty
            Me.ObjectId = String.Empty
            Me.LicenciaNueva = String.Empty
            Me.CodigoSeguridad = String.Empty
            Me.Email = String.Empty
            Me.PreguntaSecreta = String.Empty
            Me.RespuestaSecreta = String.Empty
            Me.NumProyectos = 0
            Me.isLibrary = String.Empty
            Me.comment = My.Resources.PK_DEFAULT_COMMENT
            Me.LibraryName = String.Empty
            ' SponsorCode is typed String, so the Integer 0 becomes "0" here, and the setter turns
            ' it back into 0 with CInt.
            Me.SponsorCode = 0
            Me.CreationDate = Now
            Me.MasterLicense = My.Resources.PK_DB_NULO
        End Sub

        ''' <summary>
        ''' Fills the object from the license server by serial. Unlike the parameterless
        ''' constructor, it sets no defaults, so on a miss every field except _idLicencia ("-1")
        ''' stays Nothing or zero.
        ''' </summary>
        Public Sub New(ConnectionStringLicServer As String, SerialLicense As String, IdProject As String)
            Me.GetInfoBySerial(ConnectionStringLicServer, SerialLicense, IdProject)
        End Sub

        ''' <summary>
        ''' Resolves the numeric license id to its serial, then loads the object exactly as the
        ''' serial constructor does. It passes project id "0", so the project lookup inside
        ''' GetInfoBySerial is skipped.
        ''' </summary>
        Public Sub New(ConnectionStringLicServer As String, LicenseId As Integer)
            Dim cmd As SqlCommand
            Dim dt As New DataTable
            Try
                ' LicenseId is an Integer, so CStr yields only digits and a sign; the trailing
                ' empty string adds nothing.
                Dim qString As String = String.Concat("select SerialLic From licencia Where IDLICENCIA = ", CStr(LicenseId), "")
                SetConnection(ConnectionStringLicServer)
                cmd = New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                ' The timeout is in seconds, so a slow license server can hold the caller for up
                ' to 999 seconds per query.
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Me.GetInfoBySerial(ConnectionStringLicServer, CStr(dt.Rows(0)(My.Resources.PK_HOST_SERIAL)), CStr(0))
                Else
                    ' The string field stores "-1". That is the marker callers test for "no
                    ' license loaded", and it is used both when no row matches and when an error
                    ' occurs.
                    _idLicencia = -1
                End If
            Catch ex As Exception
                _idLicencia = -1
                ' The exception is swallowed after a modal message box, so the constructor always
                ' returns an object. Callers must check IdLicencia rather than expect an
                ' exception.
                MessageBox.Show(My.Resources.PK_ERROR_LICENSE_CHECK & ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private _masterLicense As String
        Public Property MasterLicense As String
            Get
                Return _masterLicense
            End Get
            Set(value As String)
                _masterLicense = value
            End Set
        End Property

        Private _paymentComment As String
        Public Property PaymentComment As String
            Get
                Return _paymentComment
            End Get
            Set(value As String)
                _paymentComment = value
            End Set
        End Property

        ''' <summary>
        ''' Read only by InsertPaymentInfo. There CStr formats it with the current culture, so
        ''' 1234.5 may appear as "1234.5" or "1234,5".
        ''' </summary>
        Private _paymentAmount As Double = 0.0
        Public Property PaymentAmount As Double
            Get
                Return _paymentAmount
            End Get
            Set(value As Double)
                _paymentAmount = value
            End Set
        End Property

        ''' <summary>
        ''' Read only by InsertPaymentInfo, which turns it into text with CStr using the current
        ''' culture's date format.
        ''' </summary>
        Private _paymentDate As DateTime
        Public Property PaymentDate As DateTime
            Get
                Return _paymentDate
            End Get
            Set(value As DateTime)
                _paymentDate = value
            End Set
        End Property

        Private _sponsorCode As Integer = 0
        ''' <summary>
        ''' Stored as an Integer but exposed as a String. The setter uses CInt, so "12" becomes 12,
        ''' "12.5" rounds to 12 (banker's rounding), and non-numeric text throws
        ''' InvalidCastException.
        ''' </summary>
        Public Property SponsorCode As String
            Get
                Return CStr(_sponsorCode)
            End Get
            Set(value As String)
                _sponsorCode = CInt(value)
            End Set
        End Property

        Private _numProyectos As Integer = 0
        Public Property NumProyectos As Integer
            Get
                Return _numProyectos
            End Get
            Set(value As Integer)
                _numProyectos = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as trimmed text, not a Boolean. It is read from the license server, written
        ''' encrypted to the local table, and decrypted back by ReadLicInfo.
        ''' </summary>
        Private _isLibrary As String
        Public Property isLibrary As String
            Get
                Return _isLibrary
            End Get
            Set(value As String)
                _isLibrary = value
            End Set
        End Property

        ''' <summary>
        ''' Filled only by GetLibraryLics. The parameterless constructor seeds it from
        ''' PK_DEFAULT_COMMENT.
        ''' </summary>
        Private _comment As String
        Public Property comment As String
            Get
                Return _comment
            End Get
            Set(value As String)
                _comment = value
            End Set
        End Property

        Private _libraryName As String
        Public Property LibraryName As String
            Get
                Return _libraryName
            End Get
            Set(value As String)
                _libraryName = value
            End Set
        End Property

        ''' <summary>
        ''' Used only as a value in the client insert built by InsertLic. It is separate from
        ''' IdCliente, which GetInfoBySerial fills from the license row.
        ''' </summary>
        Private _clientId As String
        Public Property ClientId As String
            Get
                Return _clientId
            End Get
            Set(value As String)
                _clientId = value
            End Set
        End Property

        ''' <summary>
        ''' Must be set and non-blank before isValidForInsert runs, because that method calls Trim
        ''' on it and rejects an empty result.
        ''' </summary>
        Private _clientCode As String
        Public Property ClientCode As String
            Get
                Return _clientCode
            End Get
            Set(value As String)
                _clientCode = value
            End Set
        End Property

        Private _clientName As String
        Public Property ClientName As String
            Get
                Return _clientName
            End Get
            Set(value As String)
                _clientName = value
            End Set
        End Property

        ''' <summary>
        ''' None of these four fields is set by any constructor. ClientEmail must be assigned before
        ''' isValidForInsert, which calls Trim on it. InsertLic concatenates all four into the
        ''' client insert.
        ''' </summary>
        Private _clientAddress, _clientPhone, _clientEmail, _clientComment As String
        Public Property ClientAddress As String
            Get
                Return _clientAddress
            End Get
            Set(value As String)
                _clientAddress = value
            End Set
        End Property
        Public Property ClientPhone As String
            Get
                Return _clientPhone
            End Get
            Set(value As String)
                _clientPhone = value
            End Set
        End Property
        Public Property ClientEmail As String
            Get
                Return _clientEmail
            End Get
            Set(value As String)
                _clientEmail = value
            End Set
        End Property
        Public Property ClientComment As String
            Get
                Return _clientComment
            End Get
            Set(value As String)
                _clientComment = value
            End Set
        End Property

        ''' <summary>
        ''' Used by isValidSerial and InsertLic when a new license is created, and filled by
        ''' GetLibraryLics. GetInfoBySerial and ReadLicInfo do not set it.
        ''' </summary>
        Private _serieLicencia As String
        Public Property SerieLicencia As String
            Get
                Return _serieLicencia
            End Get
            Set(value As String)
                _serieLicencia = value
            End Set
        End Property

        Private _objectId As String
        Public Property ObjectId As String
            Get
                Return _objectId
            End Get
            Set(value As String)
                _objectId = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the license key as text, or "-1" after a failed load or read. Statements built by
        ''' other methods append it directly.
        ''' </summary>
        Private _idLicencia As String
        Public Property IdLicencia As String
            Get
                Return _idLicencia
            End Get
            Set(value As String)
                _idLicencia = value
            End Set
        End Property

        Private _idCliente As String
        Public Property IdCliente As String
            Get
                Return _idCliente
            End Get
            Set(value As String)
                _idCliente = value
            End Set
        End Property

        Private _tipoCliente As String
        Public Property TipoCliente As String
            Get
                Return _tipoCliente
            End Get
            Set(value As String)
                _tipoCliente = value
            End Set
        End Property

        Private _idProyecto As String
        Public Property IdProyecto As String
            Get
                Return _idProyecto
            End Get
            Set(value As String)
                _idProyecto = value
            End Set
        End Property

        Private _nombreProyecto As String
        Public Property NombreProyecto As String
            Get
                Return _nombreProyecto
            End Get
            Set(value As String)
                _nombreProyecto = value
            End Set
        End Property

        ''' <summary>
        ''' Expiry date. ValidateLicInfo compares it with the current time, and SaveInfo and
        ''' UpdateInfo store it through the date format resource.
        ''' </summary>
        Private _fechaCaducidad As DateTime
        Public Property FechaCaducidad As DateTime
            Get
                Return _fechaCaducidad
            End Get
            Set(value As DateTime)
                _fechaCaducidad = value
            End Set
        End Property

        Private _creationDate As DateTime
        Public Property CreationDate As DateTime
            Get
                Return _creationDate
            End Get
            Set(value As DateTime)
                _creationDate = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text so it can be concatenated straight into the insert and update statements.
        ''' By default it holds the PK_DB_NULO resource value.
        ''' </summary>
        Private _maxProyectos As String
        Public Property MaxProyectos As String
            Get
                Return _maxProyectos
            End Get
            Set(value As String)
                _maxProyectos = value
            End Set
        End Property

        ''' <summary>
        ''' The parameterless constructor replaces this initializer with PK_DB_NULO.
        ''' </summary>
        Private _maxUsuarios As String = My.Resources.PK_MAX_USERS
        Public Property MaxUsuarios As String
            Get
                Return _maxUsuarios
            End Get
            Set(value As String)
                _maxUsuarios = value
            End Set
        End Property

        Private _estatusLicencia As String
        Public Property EstatusLicencia As String
            Get
                Return _estatusLicencia
            End Get
            Set(value As String)
                _estatusLicencia = value
            End Set
        End Property

        ''' <summary>
        ''' Date of the last check. ValidateLicInfo measures the months between it and now to choose
        ''' the grace level once the license has expired.
        ''' </summary>
        Private _fechaUltimaVerificacion As DateTime
        Public Property FechaUltimaVerificacion As DateTime
            Get
                Return _fechaUltimaVerificacion
            End Get
            Set(value As DateTime)
                _fechaUltimaVerificacion = value
            End Set
        End Property

        Private _tipoLicencia As String
        Public Property TipoLicencia As String
            Get
                Return _tipoLicencia
            End Get
            Set(value As String)
                _tipoLicencia = value
            End Set
        End Property

        ''' <summary>
        ''' Connection string of the per-site database that holds the local encrypted copy.
        ''' SaveLicInfo, CreateLicTable and ReadLicInfo all use it, so it must be set before any of
        ''' them is called.
        ''' </summary>
        Private _connectionString As String
        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        Private _licenciaNueva As String
        Public Property LicenciaNueva As String
            Get
                Return _licenciaNueva
            End Get
            Set(value As String)
                _licenciaNueva = value
            End Set
        End Property

        Private _codigoSeguridad As String
        Public Property CodigoSeguridad As String
            Get
                Return _codigoSeguridad
            End Get
            Set(value As String)
                _codigoSeguridad = value
            End Set
        End Property

        Private _email As String
        Public Property Email As String
            Get
                Return _email
            End Get
            Set(value As String)
                _email = value
            End Set
        End Property

        Private _preguntaSecreta As String
        Public Property PreguntaSecreta As String
            Get
                Return _preguntaSecreta
            End Get
            Set(value As String)
                _preguntaSecreta = value
            End Set
        End Property

        Private _respuestaSecreta As String
        Public Property RespuestaSecreta As String
            Get
                Return _respuestaSecreta
            End Get
            Set(value As String)
                _respuestaSecreta = value
            End Set
        End Property

        ''' <summary>
        ''' Central license server connection, used by InsertLic and isValidSerial. The loading
        ''' constructors take their own connection string parameter and do not store it here.
        ''' </summary>
        Private _connectionStringLicServer As String
        Public Property ConnectionStringLicServer As String
            Get
                Return _connectionStringLicServer
            End Get
            Set(value As String)
                _connectionStringLicServer = value
            End Set
        End Property

        ''' <summary>
        ''' Runs up to four queries in order on the shared connection: the license row by serial,
        ''' then the client by IdCliente, then the project (only when projectId is positive), then
        ''' the project-user count by IdLicencia. Each later query depends on keys set by the first.
        ''' </summary>
        Private Sub GetInfoBySerial(connString As String, serial As String, projectId As String)
            Dim cmd As SqlCommand
            ' With As New, each of the four names gets its own DataTable instance.
            Dim dt, dt2, dt3, dt4 As New DataTable
            Try
                ' The serial goes through SqlLiteral, so a quote inside it is doubled rather than
                ' ending the literal in the query text.
                Dim s As String = My.Resources.PK_HOST_SELECT_DATA1 + SqlLiteral(serial) + My.Resources.PK_HOST_SELECT_DATA8
                ' The result is not checked. If the connection cannot be opened, the following
                ' Fill throws and the catch marks the object with "-1".
                SetConnection(connString)
                cmd = New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                cmd.CommandTimeout = 999
                cmd.CommandText = s
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    ' These columns are assigned through late-bound conversion. A DBNull in any of
                    ' them throws, and the catch then sets _idLicencia to "-1" even though earlier
                    ' fields were already filled.
                    Me.IdLicencia = dt.Rows(0)(My.Resources.PK_DB_KEY)
                    Me.IdCliente = dt.Rows(0)(My.Resources.PK_HOST_ID_CLIENTE)
                    Me.FechaCaducidad = dt.Rows(0)(My.Resources.PK_HOST_EXPIRE)
                    Me.MaxProyectos = dt.Rows(0)(My.Resources.PK_HOST_MAX_PROJECTS)
                    Me.MaxUsuarios = dt.Rows(0)(My.Resources.PK_HOST_MAX_USERS)
                    Me.EstatusLicencia = dt.Rows(0)(My.Resources.PK_HOST_STATUS)
                    Me.FechaUltimaVerificacion = dt.Rows(0)(My.Resources.PK_HOST_LAST_CHECK)
                    Me.TipoLicencia = dt.Rows(0)(My.Resources.PK_HOST_TYPE)
                    Me.ObjectId = dt.Rows(0)(My.Resources.PK_HOST_OBJECT_ID)
                    ' ToString turns DBNull into an empty string, so these five columns, and
                    ' isLibrary below, tolerate nulls, unlike the columns above.
                    Me.LicenciaNueva = dt.Rows(0)(My.Resources.PK_HOST_NUEVA).ToString.Trim
                    Me.CodigoSeguridad = dt.Rows(0)(My.Resources.PK_HOST_SEGURIDAD).ToString.Trim
                    Me.Email = dt.Rows(0)(My.Resources.PK_HOST_EMAIL).ToString.Trim
                    Me.PreguntaSecreta = dt.Rows(0)(My.Resources.PK_HOST_PREGUNTA).ToString.Trim
                    Me.RespuestaSecreta = dt.Rows(0)(My.Resources.PK_HOST_RESPUESTA).ToString.Trim
                    Me.isLibrary = dt.Rows(0)(My.Resources.PK_HOST_IS_LIBRARY).ToString.Trim
                    Me.CreationDate = dt.Rows(0)(My.Resources.PK_HOST_CREATION_DATE)
                    Me.MasterLicense = dt.Rows(0)(My.Resources.PK_HOST_MASTER_LIC)

                    ' The client key read from the license row is appended as is to build the
                    ' client query.
                    s = My.Resources.PK_HOST_SELECT_USERS + Me.IdCliente
                    cmd = New SqlCommand
                    cmd.Connection = M_CONN_TO_LIC
                    cmd.CommandTimeout = 999
                    cmd.CommandText = s
                    da = New SqlDataAdapter(cmd)
                    da.Fill(dt2)
                    If dt2.Rows.Count > 0 Then
                        Me.TipoCliente = dt2.Rows(0)(My.Resources.PK_HOST_TIPO)
                        Me.ClientName = dt2.Rows(0)(My.Resources.PK_HOST_CLIENTE_NOMBRE)
                        ' A blank sponsor column becomes 0. Non-numeric text makes CInt throw,
                        ' which ends the load through the catch.
                        If dt2.Rows(0)(My.Resources.PK_HOST_SPONSORCODE).ToString.Trim.Length > 0 Then
                            SponsorCode = CInt(dt2.Rows(0)(My.Resources.PK_HOST_SPONSORCODE).ToString.Trim)
                        Else
                            SponsorCode = 0
                        End If
                    Else
                        Me.TipoCliente = My.Resources.PK_DB_NULO1
                    End If
                    ' Starts from the PK_DB_NULO1 value, so IdProyecto only holds projectId when
                    ' the project row is actually found.
                    Me.IdProyecto = My.Resources.PK_DB_NULO1
                    ' CDbl accepts numeric text: "15" gives 15 and triggers the lookup, while "0"
                    ' or a negative value skips it. Non-numeric text throws and lands in the
                    ' catch.
                    If CDbl(projectId) > 0 Then
                        s = My.Resources.PK_HOST_SELECT_PROJECT1 + projectId
                        cmd = New SqlCommand
                        cmd.Connection = M_CONN_TO_LIC
                        cmd.CommandTimeout = 999
                        cmd.CommandText = s
                        da = New SqlDataAdapter(cmd)
                        da.Fill(dt3)
                        If dt3.Rows.Count > 0 Then
                            Me.IdProyecto = projectId
                            Me.NombreProyecto = dt3.Rows(0)(My.Resources.PK_HOST_DESCRIPCION)
                        Else
                            Me.IdProyecto = My.Resources.PK_DB_NULO1
                        End If
                    End If
                    ' Counts against the license key. If no row comes back, NumProyectos keeps its
                    ' previous value, 0 for a freshly built object.
                    s = My.Resources.PK_HOST_SELECT_PUSERS + Me.IdLicencia
                    cmd = New SqlCommand
                    cmd.Connection = M_CONN_TO_LIC
                    cmd.CommandTimeout = 999
                    cmd.CommandText = s
                    da = New SqlDataAdapter(cmd)
                    da.Fill(dt4)
                    If dt4.Rows.Count > 0 Then
                        Me.NumProyectos = dt4.Rows(0)(My.Resources.PK_HOST_PK_USU)
                    End If
                Else
                    ' A serial with no matching row leaves every other field untouched and marks
                    ' the object with "-1".
                    _idLicencia = -1
                End If
            Catch ex As Exception
                _idLicencia = -1
                MessageBox.Show(My.Resources.PK_ERROR_LICENSE_CHECK1 & ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Inserts the thirteen license values into the local table. Each value is encrypted on its
        ''' own, and they are written in the same order that UpdateInfo writes them and ReadLicInfo
        ''' reads them back.
        ''' </summary>
        Private Function SaveInfo() As Boolean
            Try
                ' For the two dates, the inner Encrypt is the Date overload, which only formats
                ' the date as text; the outer Encrypt then encrypts that text. ReadLicInfo
                ' reverses this with Decrypt followed by DecryptDate.
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_INSERT1 + Encrypt(Me.IdLicencia) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.IdCliente) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.TipoCliente) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.IdProyecto) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.NombreProyecto) + My.Resources.PK_HOST_INSERT2 + Encrypt(Encrypt(Me.FechaCaducidad)) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.MaxProyectos) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.MaxUsuarios) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.EstatusLicencia) + My.Resources.PK_HOST_INSERT2 + Encrypt(Encrypt(Me.FechaUltimaVerificacion)) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.TipoLicencia) + My.Resources.PK_HOST_INSERT2 + Encrypt(Me.ObjectId) + My.Resources.PK_HOST_INSERT2 + Encrypt(isLibrary) + My.Resources.PK_HOST_INSERT4, Me.ConnectionString)
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_ERROR_HOST_DATA_INSERT1 + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Rewrites the local row with the same per-value encryption as SaveInfo, so a row written
        ''' by either method reads back the same way through ReadLicInfo.
        ''' </summary>
        Private Function UpdateInfo() As Boolean
            Try
                Me.Encrypt(Me.FechaCaducidad)
                Me.Encrypt(Me.FechaUltimaVerificacion)
                ' Each value is preceded by its own update fragment, numbered one to fourteen, in
                ' the same field order as SaveInfo.
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_UPDATE1 + Encrypt(Me.IdLicencia) + My.Resources.PK_HOST_UPDATE2 + Encrypt(Me.IdCliente) + My.Resources.PK_HOST_UPDATE3 + Encrypt(Me.TipoCliente) + My.Resources.PK_HOST_UPDATE4 + Encrypt(Me.IdProyecto) + My.Resources.PK_HOST_UPDATE5 + Encrypt(Me.NombreProyecto) + My.Resources.PK_HOST_UPDATE6 + Encrypt(Encrypt(Me.FechaCaducidad)) + My.Resources.PK_HOST_UPDATE7 + Encrypt(Me.MaxProyectos) + My.Resources.PK_HOST_UPDATE8 + Encrypt(Me.MaxUsuarios) + My.Resources.PK_HOST_UPDATE9 + Encrypt(Me.EstatusLicencia) + My.Resources.PK_HOST_UPDATE10 + Encrypt(Encrypt(Me.FechaUltimaVerificacion)) + My.Resources.PK_HOST_UPDATE11 + Encrypt(Me.TipoLicencia) + My.Resources.PK_HOST_UPDATE12 + Encrypt(Me.ObjectId) + My.Resources.PK_HOST_UPDATE13 + Encrypt(isLibrary) + My.Resources.PK_HOST_UPDATE14, Me.ConnectionString)
                Return True
            Catch ex As Exception
                ' The stack trace is appended to the message, and the failure is reported as False
                ' instead of being thrown.
                MessageBox.Show(My.Resources.PK_ERROR_HOST_DATA_UPDATE1 + ex.Message + ex.StackTrace)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Chooses between update and insert by whether the local lookup query returns any row.
        ''' Both paths write to ConnectionString, which must already point at the site database.
        ''' </summary>
        Public Function SaveLicInfo() As Boolean
            Dim data As CLS_DATA = New CLS_DATA()
            Dim ds As DataSet = New DataSet(My.Resources.PK_DS1)
            Try
                data.SetConnection_(ConnectionString)
                data.SetDataAdapter_(My.Resources.PK_HOST_SELECT_LIC1)
                data.DataAdapter.Fill(ds, My.Resources.PK_HOST_LIC_DATA)
                ' One or more rows means a local copy already exists, so it is updated. Otherwise
                ' a new row is inserted.
                If ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows.Count > 0 Then
                    Return Me.UpdateInfo()
                End If
                Return Me.SaveInfo()
            Catch ex As Exception
                ' UpdateInfo and SaveInfo catch their own errors, so this handler only sees
                ' failures while opening the site database or filling the lookup.
                MessageBox.Show(My.Resources.PK_ERROR_HOST_DATA_SAVE + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs the table creation script against ConnectionString. Any error only returns False,
        ''' and the replication loops ignore the result and call SaveLicInfo regardless.
        ''' </summary>
        Public Function CreateLicTable() As Boolean
            Try
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_LIC_TABLE_SCRIPT, Me.ConnectionString)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the local copy whose stored object id matches. It returns True and fills every
        ''' license field on success; it returns False with IdLicencia "-1" when no row is found or
        ''' any value fails to decrypt or parse.
        ''' </summary>
        Public Function ReadLicInfo(ObjectId As String) As Boolean
            Dim data As CLS_DATA = New CLS_DATA()
            Dim ds As DataSet = New DataSet(My.Resources.PK_DS1)
            Try
                ' The id is encrypted before the lookup because the column holds encrypted text. A
                ' match therefore requires CLS_Encryption.Encrypt to give the same output for the
                ' same input on every call.
                Dim s As String = Encrypt(ObjectId)
                data.SetConnection_(ConnectionString)
                data.SetDataAdapter_(My.Resources.PK_HOST_SELECT_LIC2 + s + My.Resources.PK_HOST_SELECT_DATA8)
                data.DataAdapter.Fill(ds, My.Resources.PK_HOST_LIC_DATA)
                If ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows.Count > 0 Then
                    ' Each column is passed to Decrypt through implicit conversion. A DBNull or
                    ' undecryptable value throws, and the catch turns that into False.
                    Me.IdLicencia = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_KEY))
                    Me.IdCliente = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_CLIENTE))
                    Me.TipoCliente = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_TIPO))
                    Me.IdProyecto = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_PROYECTO))
                    Me.NombreProyecto = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_NOMBRE_PROYECTO))
                    ' The decrypted text is parsed with the exact format used when writing. If the
                    ' format resource or culture differs from the one that wrote the row,
                    ' ParseExact throws and the read fails.
                    Dim value As String = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_FECHA))
                    Me.FechaCaducidad = DecryptDate(value)
                    Me.MaxProyectos = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_MAX_PROJECTS))
                    Me.MaxUsuarios = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_USER))
                    Me.EstatusLicencia = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_STATUS))
                    value = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_LAST_CHECK))
                    Me.FechaUltimaVerificacion = DecryptDate(value)
                    Me.TipoLicencia = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_TYPE))
                    Me.ObjectId = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_OBJECT_ID))
                    ' This column is converted with ToString before decryption, so a DBNull
                    ' reaches Decrypt as an empty string instead of failing the cast.
                    isLibrary = Decrypt(ds.Tables(My.Resources.PK_HOST_LIC_DATA).Rows(0)(My.Resources.PK_LOCAL_IS_LIBRARY).ToString)
                    Return True
                Else
                    Me.IdLicencia = -1
                    Return False
                End If
            Catch ex As Exception
                Me.IdLicencia = -1
                MessageBox.Show(My.Resources.PK_ERROR_HOST_DATA_DECRYPT + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns 0 while the license has not expired. After expiry it grades by months since the
        ''' last check: under 3 gives 1, 3 to 5 gives 2, 6 or more gives 3. An expiry equal to the
        ''' current time already counts as expired.
        ''' </summary>
        Public Function ValidateLicInfo() As Integer
            Dim nowDate As Date = Now
            If Me.FechaCaducidad > nowDate Then
                Return 0
            End If
            ' DateDiff with Month counts calendar month boundaries and ignores the day, so the
            ' last day of one month and the first of the next are one month apart. Abs makes a
            ' last-check date in the future count the same as one in the past.
            Dim monthD As Long = Math.Abs(DateDiff(DateInterval.Month, nowDate, Me.FechaUltimaVerificacion))
            If monthD < 3 Then
                Return 1
            End If
            If monthD < 6 Then
                Return 2
            End If
            Return 3
        End Function

        Private Function Encrypt(value As String) As String
            Return CLS_Encryption.Encrypt(value)
        End Function

        Private Function Decrypt(value As String) As String
            Return CLS_Encryption.Decrypt(value)
        End Function

        ''' <summary>
        ''' Chosen when a Date is passed. It only formats the value with PK_HOST_FECHA_FORMAT, and
        ''' callers wrap the result in the String overload to encrypt it.
        ''' </summary>
        Private Function Encrypt(value As Date) As String
            Return Format(value, My.Resources.PK_HOST_FECHA_FORMAT)
        End Function

        ''' <summary>
        ''' Must use the same format resource as the Date overload of Encrypt. Format writes with
        ''' the current culture, so culture-dependent parts of the pattern only parse back under the
        ''' same culture.
        ''' </summary>
        Private Function DecryptDate(value As String) As DateTime
            Return DateTime.ParseExact(value, My.Resources.PK_HOST_FECHA_FORMAT, System.Globalization.CultureInfo.CurrentCulture)
        End Function

        ''' <summary>
        ''' Uses a different format resource from the local-table dates and is used only when
        ''' InsertLic writes the expiry date to the license server.
        ''' </summary>
        Private Shared Function Encrypt_(value As Date) As String
            Return Format(value, My.Resources.PK_NEWLIC_FECHA_FORMAT)
        End Function

        ''' <summary>
        ''' Points the shared connection at connString and checks it with an open and close. Closing
        ''' right away matters: SqlConnection refuses a new ConnectionString while open, and each
        ''' Fill opens and closes the connection itself. Any failure returns False without a
        ''' message.
        ''' </summary>
        Private Shared Function SetConnection(connString As String) As Boolean
            Try
                Try
                    M_CONN_TO_LIC.ConnectionString = connString
                    M_CONN_TO_LIC.Open()
                    M_CONN_TO_LIC.Close()
                Catch
                    Return False
                End Try

            Catch
                MessageBox.Show(My.Resources.PK_ERROR_READING_LICENSE_STRING, My.Resources.PK_LICENSE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Checks a serial on the license server and returns a code. -1 means a connection error or
        ''' exception, 3 an unknown serial, 5 a status different from PK_DB_NULO, and 1 a
        ''' new-license field different from PK_DB_NULO. 4 means the security code did not match, 2
        ''' expired, and 0 valid. The ByRef outputs are filled whenever the row exists, even when
        ''' the license is then rejected.
        ''' </summary>
        Public Shared Function LicenciaValida(ByRef CONFIG As CLS_Config99, gSistema As String, Serial As String, SecurityCode As String, ByRef licenseCode As String, ByRef LicenseObjectId As String, ByRef isMasterLicense As Integer) As Integer
            Dim dt As New DataTable
            Dim fecha As Date
            licenseCode = String.Empty
            Try
                ' Reloads the configuration and copies its connection strings into both this
                ' CONFIG and the global one. Every call therefore overwrites the global system,
                ' password and book strings, the system key and DbPass. The global copy does not
                ' receive the license connection string.
                CONFIG.Read()
                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                ' Or evaluates all four tests. VB's Trim turns Nothing into an empty string, so a
                ' missing setting counts as blank. Any blank setting sends the call to the
                ' built-in connection string decoded at class load. The same rule is repeated in
                ' each shared method that reads CONFIG.
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                CONFIG.CLAVE_SISTEMA = gSistema
                [GLOBAL].CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                [GLOBAL].CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                [GLOBAL].CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                [GLOBAL].CONFIG.CLAVE_SISTEMA = gSistema
                [GLOBAL].CONFIG.DbPass = CONFIG.DbPass
                If Not SetConnection(CONFIG.CONN_STRING_LICENSE) Then
                    Return -1
                End If
                ' The serial is escaped with SqlLiteral before being placed between the two query
                ' fragments.
                Dim qString As String = My.Resources.PK_HOST_SELECT_DATA3 + SqlLiteral(Serial) + My.Resources.PK_HOST_SELECT_DATA8
                Dim cmd As New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    licenseCode = dt.Rows(0)(My.Resources.PK_DB_KEY)
                    LicenseObjectId = dt.Rows(0)(My.Resources.PK_HOST_OBJECT_ID)
                    isMasterLicense = dt.Rows(0)(My.Resources.PK_HOST_MASTER_LIC)
                    ' The checks run in a fixed order, status, then the new-license flag, then the
                    ' security code, then the date, so each return code reports the first
                    ' condition that fails.
                    If dt.Rows(0)(My.Resources.PK_HOST_STATUS) = My.Resources.PK_DB_NULO Then
                        If dt.Rows(0)(My.Resources.PK_HOST_NUEVA).ToString.Trim = My.Resources.PK_DB_NULO Then
                            ' Both sides are trimmed before comparing, so leading or trailing
                            ' spaces in the stored or supplied code do not matter.
                            If dt.Rows(0)(My.Resources.PK_HOST_SEGURIDAD).ToString.Trim = SecurityCode.Trim Then
                                If dt.Rows(0)(My.Resources.PK_HOST_TYPE).ToString.Trim = My.Resources.PK_DB_NULO Then
                                    Dim fechaC As Date = dt.Rows(0)(My.Resources.PK_HOST_CREATION_DATE)
                                    ' When the type column equals PK_DB_NULO, the license expires
                                    ' 90 days after its creation date. For example, one created
                                    ' 100 days ago gets a date 10 days in the past and returns 2.
                                    ' Other types use the stored expiry column.
                                    fecha = DateAdd(DateInterval.Day, 90, fechaC)
                                Else
                                    fecha = dt.Rows(0)(My.Resources.PK_HOST_EXPIRE)
                                End If
                                ' An expiry still in the future, or exactly now, returns 0; only a
                                ' date strictly before now returns 2.
                                If fecha < Now Then
                                    Return 2
                                Else
                                    Return 0
                                End If
                            Else
                                Return 4
                            End If
                        Else
                            Return 1
                        End If
                    Else
                        Return 5
                    End If
                Else
                    Return 3
                End If
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_ERROR_STRING_LICENSE + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Resolves a numeric serial id to its serial and stored security code, then delegates to
        ''' the serial overload. That overload reloads CONFIG and reconnects. Because the stored
        ''' code is passed back in, the security comparison checks the row against its own value.
        ''' </summary>
        Public Shared Function LicenciaValida(ByRef CONFIG As CLS_Config99, gSistema As String, SerialId As Integer, ByRef licenseCode As String, ByRef LicenseObjectId As String, ByRef isMasterLicense As Integer) As Integer
            Dim cmd As SqlCommand
            Dim dt As New DataTable
            Try
                CONFIG.Read()
                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                CONFIG.CLAVE_SISTEMA = gSistema

                [GLOBAL].CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                [GLOBAL].CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                [GLOBAL].CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                [GLOBAL].CONFIG.CLAVE_SISTEMA = gSistema
                [GLOBAL].CONFIG.DbPass = CONFIG.DbPass
                If Not SetConnection(CONFIG.CONN_STRING_LICENSE) Then
                    ' Only this failure path gives licenseCode a value before returning. The other
                    ' -1 paths leave it as the caller passed it.
                    licenseCode = My.Resources.PK_DB_NULO1
                    Return -1
                Else
                    Try
                        ' Repeats the open and close check already done by SetConnection, but this
                        ' time shows a warning before returning -1.
                        M_CONN_TO_LIC.ConnectionString = CONFIG.CONN_STRING_LICENSE
                        M_CONN_TO_LIC.Open()
                        M_CONN_TO_LIC.Close()
                    Catch
                        MessageBox.Show(My.Resources.PK_ERROR_READING_LICENSE_STRING1, My.Resources.PK_LICENSE_TITLE1, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return -1
                    End Try
                End If
                Dim qString As String = My.Resources.PK_HOST_SELECT_DATA2 + CStr(SerialId)
                cmd = New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    ' Assigning the field to a String throws on DBNull, and the catch returns -1.
                    Dim s As String = dt.Rows(0)(My.Resources.PK_HOST_SERIAL)
                    Dim ss As String = dt.Rows(0)(My.Resources.PK_HOST_SEGURIDAD)
                    Return LicenciaValida(CONFIG, gSistema, s, ss, licenseCode, LicenseObjectId, isMasterLicense)
                End If
                ' An unknown id returns -1 here, whereas an unknown serial in the other overload
                ' returns 3.
                Return -1
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_ERROR_STRING_LICENSE + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Runs the suspension update on the license server, then pushes the license's rows out to
        ''' every site database through InsertLicInfoInSL. It returns True once the update has run,
        ''' because failures at individual sites are caught inside the replication.
        ''' </summary>
        Public Shared Function SuspendLicense(ByRef CONFIG As CLS_Config99, LicenseCode As String) As Boolean
            Try
                CONFIG.Read()

                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_UPDATE_LIC2 + LicenseCode + "", CONFIG.CONN_STRING_LICENSE)
                InsertLicInfoInSL(LicenseCode, CONFIG.CONN_STRING_LICENSE)
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_SUSPEND_UPDT_ERROR + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Copies one license to every site database listed in the rows returned for it. Each row
        ''' becomes a local-copy object, and that object creates the local table if needed and then
        ''' saves or updates itself there. A site that cannot be reached shows an information box
        ''' and the loop moves on to the next row.
        ''' </summary>
        Private Shared Function InsertLicInfoInSL(licenseCode As String, connString As String) As Boolean
            Dim onLic As CLS_LIC_LOCAL
            Dim dtAll As New DataTable
            Dim qString As String
            ' Runs before the Try and its result is ignored. A connection problem shows up when
            ' Fill throws, and the outer catch reports it.
            SetConnection(connString)
            Try
                qString = My.Resources.PK_HOST_SELECT_DATA7 + licenseCode + ""
                Dim cmd As New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dtAll)

                Dim i As Integer = dtAll.Rows.Count
                ' The loop counts from 1, so each row is read at aa - 1. When no row is returned
                ' the body never runs.
                For aa As Integer = 1 To i
                    onLic = New CLS_LIC_LOCAL
                    With onLic
                        ' Every copy takes the license code passed in, not a key column from the
                        ' row.
                        .IdLicencia = licenseCode
                        .IdCliente = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_CLIENTE_CODIGO)
                        .TipoCliente = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_TIPO)
                        .IdProyecto = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_PROYECTO)
                        .NombreProyecto = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_NOMBRE_PROYECTO)
                        .FechaCaducidad = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_FECHA)
                        .MaxProyectos = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_MAX_PROJECTS)
                        .MaxUsuarios = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_USER)
                        .EstatusLicencia = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_STATUS)
                        .FechaUltimaVerificacion = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_LAST_CHECK)
                        .TipoLicencia = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_TYPE)
                        .ObjectId = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_OBJECT_ID)
                        .isLibrary = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_IS_LIBRARY).ToString.Trim
                    End With
                    ' Builds the site connection string from resource fragments and the row's
                    ' database, server, user and password columns, in that order.
                    Dim connT As String = My.Resources.PROV_NAME1 & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SISTEMA) & My.Resources.PK_COMMA & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SERVER) & My.Resources.PK_HOST_USERNAME & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_DB_USER) & My.Resources.PK_HOST_PASS & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_DB_PASS)

                    Try
                        ' Opening and closing first means no table creation or write is attempted
                        ' against a site whose connection fails. That failure goes to the per-row
                        ' catch instead.
                        Dim cnE As New SqlConnection(connT)
                        cnE.Open()
                        cnE.Close()
                        onLic.ConnectionString = connT
                        onLic.CreateLicTable()
                        onLic.SaveLicInfo()
                        onLic = Nothing
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.PK_HOST_SAVE_ERROR1 + dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SISTEMA).ToString, "ejecutarReplica", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                Next
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_ERROR_HOST_GENERIC + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Works like InsertLicInfoInSL, but selects rows by project id and takes each license key
        ''' from the row. All licenses tied to the project are pushed to their site databases.
        ''' </summary>
        Public Shared Function ReplicateLicenseChanges(ProjectId As Integer, ConnectionStringLicServer As String) As Boolean
            Dim cmd As SqlCommand
            Dim qString As String
            Dim dtAll As New DataTable
            Dim onLic As CLS_LIC_LOCAL
            SetConnection(ConnectionStringLicServer)
            Try
                ' ProjectId is an Integer, so only digits and a sign enter the query.
                qString = My.Resources.PK_HOST_SELECT_DATA4 + CStr(ProjectId) + ""
                cmd = New SqlCommand
                cmd.Connection = M_CONN_TO_LIC
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dtAll)
                Dim i As Integer = dtAll.Rows.Count
                For aa As Integer = 1 To i
                    onLic = New CLS_LIC_LOCAL
                    With onLic
                        .IdLicencia = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_KEY)
                        .IdCliente = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_CLIENTE_CODIGO)
                        .TipoCliente = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_TIPO)
                        .IdProyecto = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_PROYECTO)
                        .NombreProyecto = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_NOMBRE_PROYECTO)
                        .FechaCaducidad = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_FECHA)
                        .MaxProyectos = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_MAX_PROJECTS)
                        .MaxUsuarios = dtAll.Rows(aa - 1)(My.Resources.PK_HOST_USER)
                        .EstatusLicencia = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_STATUS)
                        .FechaUltimaVerificacion = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_LAST_CHECK)
                        .TipoLicencia = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_TYPE)
                        .ObjectId = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_OBJECT_ID)
                        .isLibrary = dtAll.Rows(aa - 1)(My.Resources.PK_REPL_IS_LIBRARY).ToString.Trim
                        Dim connT As String = My.Resources.PROV_NAME1 & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SISTEMA) & My.Resources.PK_COMMA & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SERVER) & My.Resources.PK_HOST_USERNAME & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_DB_USER) & My.Resources.PK_HOST_PASS & dtAll.Rows(aa - 1)(My.Resources.PK_HOST_DB_PASS)

                        Try
                            Dim cnE As New SqlConnection(connT)
                            cnE.Open()
                            cnE.Close()
                            ' Inside the With block these calls act on the object captured when
                            ' the block began. Setting onLic to Nothing afterwards does not change
                            ' that target.
                            .ConnectionString = connT
                            .CreateLicTable()
                            .SaveLicInfo()
                            onLic = Nothing
                        Catch ex As Exception
                            MessageBox.Show(My.Resources.PK_HOST_SAVE_ERROR1 + dtAll.Rows(aa - 1)(My.Resources.PK_HOST_SISTEMA).ToString, "ejecutarReplica", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Try
                    End With
                Next
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_ERROR_HOST_GENERIC + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Writes the license's security code, email, secret question and answer to the license
        ''' server, keyed by IdLicencia. Only the security code is trimmed; the other values are
        ''' written as they are.
        ''' </summary>
        Public Shared Function UpdateSecurityData(ByRef CONFIG As CLS_Config99, LicenseObject As CLS_LIC_LOCAL) As Boolean
            Try
                CONFIG.Read()

                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_UPDATE_LIC1 + LicenseObject.CodigoSeguridad.Trim + My.Resources.PK_HOST_UPDATE_LIC3 + LicenseObject.Email + My.Resources.PK_HOST_UPDATE_LIC4 + LicenseObject.PreguntaSecreta + My.Resources.PK_HOST_UPDATE_LIC6 + LicenseObject.RespuestaSecreta + My.Resources.PK_HOST_UPDATE_LIC5 + LicenseObject.IdLicencia + "", CONFIG.CONN_STRING_LICENSE)
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_LICENSE_SAVE_ERROR + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Checks a new license before InsertLic, stopping at the first failure. The checks run in
        ''' this order: serial unused, expiry 0 to 540 days ahead, client code, client name, then
        ''' email format only when an email is given. ans ends up with at most one message.
        ''' ClientCode, ClientName and ClientEmail must not be Nothing, because Trim is called on
        ''' each.
        ''' </summary>
        Public Shared Function isValidForInsert(licInfo As CLS_LIC_LOCAL, ByRef ans As String) As Boolean
            Dim todayDate As Date = Now
            ans = String.Empty
            ' isValidSerial returns False both for an existing serial and for a lookup error, so
            ' an unreachable server also produces the new-license error message.
            If Not isValidSerial(licInfo) Then
                ans &= My.Resources.PK_NEW_LICENSE_ERROR
                Return False
            Else

                ' DateDiff with Day counts day boundaries crossed. An expiry later today gives 0
                ' and passes, an expiry yesterday gives -1 and fails, and 541 days ahead fails the
                ' upper limit.
                Dim Daysfromand As Long = DateDiff(DateInterval.Day, todayDate, licInfo.FechaCaducidad)
                If Daysfromand < 0 Then
                    ans &= My.Resources.PK_NEW_LICENSE_ERROR1
                    Return False
                End If
                If Daysfromand > 540 Then
                    ans &= My.Resources.PK_NEW_LICENSE_ERROR2
                    Return False
                End If
                If licInfo.ClientCode.Trim.Length = 0 Then
                    ans &= My.Resources.PK_NEW_LICENSE_ERROR3
                    Return False
                End If
                If licInfo.ClientName.Trim.Length = 0 Then
                    ans &= My.Resources.PK_NEW_LICENSE_ERROR4
                    Return False
                End If
                ' An empty email is allowed; only a non-blank one must match the pattern.
                If licInfo.ClientEmail.Trim.Length > 0 Then
                    If Not ValidEmail(licInfo.ClientEmail.Trim) Then
                        ans &= My.Resources.PK_NEW_LICENSE_ERROR5
                        Return False
                    End If
                End If
                Return True
            End If
        End Function

        ''' <summary>
        ''' Creates a client and then a license on the license server. The client insert runs
        ''' through a fill so that its result set supplies the new client key, and the license
        ''' insert then uses that key. Returns False if either step throws or the second reports -1.
        ''' </summary>
        Public Shared Function InsertLic(licInfo As CLS_LIC_LOCAL) As Boolean
            Dim s As String
            Dim s2 As String
            Dim data As New CLS_DATA(licInfo.ConnectionStringLicServer)
            Dim ds As DataSet = New DataSet(My.Resources.PK_DS1)
            Dim dbVal As String
            Try
                s = My.Resources.PK_NEWLIC_INSERT1 + licInfo.ClientCode + My.Resources.PK_HOST_INSERT2 + licInfo.ClientName + My.Resources.PK_HOST_INSERT2 + licInfo.ClientAddress + My.Resources.PK_HOST_INSERT2 + licInfo.ClientEmail + My.Resources.PK_NEWLIC_INSERT2 + licInfo.ClientComment + My.Resources.PK_NEWLIC_INSERT3 + licInfo.ClientId + My.Resources.PK_NEWLIC_INSERT4 + licInfo.ClientPhone + My.Resources.PK_NEWLIC_INSERT5
                ' The adapter is built with one command text, then its select text is replaced by
                ' the client insert. Fill therefore runs the insert, and the first row of the
                ' returned result set supplies the key.
                data.SetDataAdapter_(My.Resources.PK_NEWLIC_INSERT6)
                data.DataAdapter.SelectCommand.CommandText = s
                data.DataAdapter.Fill(ds, My.Resources.PK_HOST_CLIENTE_DATA)
                ' If the insert returns no rows, Rows(0) throws, and the catch returns False
                ' before any license is written.
                dbVal = ds.Tables(My.Resources.PK_HOST_CLIENTE_DATA).Rows(0)(My.Resources.PK_DB_KEY)
                ' Only the serial is escaped; the expiry is formatted by Encrypt_ with the
                ' new-license date format.
                s2 = My.Resources.PK_NEWLIC_INSERT7 + SqlLiteral(licInfo.SerieLicencia) + My.Resources.PK_NEWLIC_INSERT8 + dbVal + My.Resources.PK_NEWLIC_INSERT9 + CStr(Encrypt_(licInfo.FechaCaducidad)) + My.Resources.PK_NEWLIC_INSERT8 + licInfo.MaxProyectos + My.Resources.PK_NEWLIC_INSERT10 + licInfo.MaxUsuarios + My.Resources.PK_NEWLIC_INSERT11 + licInfo.ObjectId + My.Resources.PK_NEWLIC_INSERT12
                ' A result of -1 is treated as failure, and any other row count as success.
                If SqlHelper.ExecuteNonQuery(s2, licInfo.ConnectionStringLicServer) = -1 Then
                    Return False
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_NEWLIC_INSERT_ERROR + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when no license row matches the serial, meaning the serial is free to
        ''' use. An existing serial or any error returns False. It uses its own connection to
        ''' ConnectionStringLicServer rather than the shared one.
        ''' </summary>
        Private Shared Function isValidSerial(info As CLS_LIC_LOCAL) As Boolean
            Dim cmd As SqlCommand
            Dim qString As String
            Dim cn As SqlConnection
            Dim dt As New DataTable
            Try
                qString = My.Resources.PK_NEWLIC_CHECK_VERIFY_SERIAL1 + SqlLiteral(info.SerieLicencia) + My.Resources.PK_NEWLIC_CHCK_SERIAL
                cn = New SqlConnection(info.ConnectionStringLicServer)
                cn.Open()
                cmd = New SqlCommand
                cmd.Connection = cn
                cmd.CommandTimeout = 999
                cmd.CommandText = qString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_NEWLIC_SERIAL_ERROR + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
        ''' O'Neil becomes O''Neil. Nothing is returned unchanged, and concatenating it adds
        ''' nothing.
        ''' </summary>
        Private Shared Function SqlLiteral(value As String) As String
            If value Is Nothing Then Return value
            Return value.Replace("'", "''")
        End Function

        ''' <summary>
        ''' Regex.Match succeeds if the pattern is found anywhere in the string, so whole-string
        ''' validation depends on the pattern resource having anchors.
        ''' </summary>
        Private Shared Function ValidEmail(email As String) As Boolean
            Dim exp As String = My.Resources.PK_EMAIL_MATCH_CODE
            Dim result As Boolean = True
            If System.Text.RegularExpressions.Regex.Match(email, exp).Success Then
                result = True
            Else
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Fills a 1-based array with one entry per library license: element 0 is left as Nothing,
        ''' and three rows give indexes 0 to 3 with entries 1 to 3 filled. When there are no rows
        ''' the array becomes Nothing and the method still returns True, so callers must check for
        ''' Nothing before calling UBound.
        ''' </summary>
        Public Shared Function GetLibraryLics(connString As String, ByRef ObjectCol() As CLS_LIC_LOCAL) As Boolean
            Dim cmd As SqlCommand
            Dim cn As SqlConnection
            Dim dt As New DataTable
            Dim s As String
            Try
                s = My.Resources.PK_NEWLIC_SELECT1
                cn = New SqlConnection(connString)
                cn.Open()
                cmd = New SqlCommand
                cmd.Connection = cn
                cmd.CommandTimeout = 999
                cmd.CommandText = s
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                ReDim ObjectCol(0)
                If dt.Rows.Count = 0 Then
                    ObjectCol = Nothing
                    Return True
                End If
                For aa As Integer = 1 To dt.Rows.Count
                    ' Grows the array by one element for each row while keeping the entries
                    ' already filled.
                    ReDim Preserve ObjectCol(aa)
                    ObjectCol(aa) = New CLS_LIC_LOCAL
                    ObjectCol(aa).IdLicencia = dt.Rows(aa - 1)(My.Resources.PK_DB_KEY).ToString.Trim
                    ObjectCol(aa).comment = dt.Rows(aa - 1)(My.Resources.PK_NEWLIB_COMMENT).ToString.Trim
                    ObjectCol(aa).LibraryName = dt.Rows(aa - 1)(My.Resources.PK_NEWLIB_NAME).ToString.Trim
                    ObjectCol(aa).ObjectId = dt.Rows(aa - 1)(My.Resources.PK_HOST_OBJECT_ID).ToString.Trim
                    ObjectCol(aa).SerieLicencia = dt.Rows(aa - 1)(My.Resources.PK_HOST_SERIAL).ToString.Trim
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_LICLOCAL_GET_LIB_LIC + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Same shape and 1-based result as the other overload, but the query is restricted by
        ''' libCategory, which is placed between two query fragments.
        ''' </summary>
        Public Shared Function GetLibraryLics(connString As String, ByRef ObjectCol() As CLS_LIC_LOCAL, libCategory As Integer) As Boolean
            Dim cmd As SqlCommand
            Dim cn As SqlConnection
            Dim dt As New DataTable
            Dim s As String
            Try
                s = My.Resources.PK_NEWLIC_SELECT2 + CStr(libCategory) + My.Resources.PK_NEWLIC_SELECT3
                cn = New SqlConnection(connString)
                cn.Open()
                cmd = New SqlCommand
                cmd.Connection = cn
                cmd.CommandTimeout = 999
                cmd.CommandText = s
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                ReDim ObjectCol(0)
                If dt.Rows.Count = 0 Then
                    ObjectCol = Nothing
                    Return True
                End If
                For aa As Integer = 1 To dt.Rows.Count
                    ReDim Preserve ObjectCol(aa)
                    ObjectCol(aa) = New CLS_LIC_LOCAL
                    ObjectCol(aa).IdLicencia = dt.Rows(aa - 1)(My.Resources.PK_DB_KEY).ToString.Trim
                    ObjectCol(aa).comment = dt.Rows(aa - 1)(My.Resources.PK_NEWLIB_COMMENT).ToString.Trim
                    ObjectCol(aa).LibraryName = dt.Rows(aa - 1)(My.Resources.PK_NEWLIB_NAME).ToString.Trim
                    ObjectCol(aa).ObjectId = dt.Rows(aa - 1)(My.Resources.PK_HOST_OBJECT_ID).ToString.Trim
                    ObjectCol(aa).SerieLicencia = dt.Rows(aa - 1)(My.Resources.PK_HOST_SERIAL).ToString.Trim
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_LICLOCAL_GET_LIB_LIC + ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns every row produced by the reset query on the license server, or Nothing after
        ''' showing an error box.
        ''' </summary>
        Public Shared Function getAllLicense(ConnectionStringLicServer As String) As DataTable
            Dim cmd As SqlCommand
            Dim cn As SqlConnection
            Dim cnString As String
            Dim dt As New DataTable
            Try
                cnString = My.Resources.MDI_LICENSE_RESET_SELECT
                cn = New SqlConnection(ConnectionStringLicServer)
                cn.Open()
                cmd = New SqlCommand
                cmd.Connection = cn
                cmd.CommandTimeout = 999
                cmd.CommandText = cnString
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                Return dt
            Catch ex As Exception
                MessageBox.Show(My.Resources.ERROR_EN_OPERACION_LICENSE & ex.Message, My.Resources.PK_SYSTEM_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Updates the license's expiry, project limit and user limit, then records the payment. It
        ''' returns True only when both statements report a count of exactly 0. If the first reports
        ''' any other count, the payment insert is never run.
        ''' </summary>
        Public Shared Function InsertPaymentInfo(ByRef CONFIG As CLS_Config99, LicenseObject As CLS_LIC_LOCAL) As Boolean
            Try
                CONFIG.Read()

                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                ' The expiry is formatted with the payment query's own date format resource, not
                ' with the local-table or new-license formats.
                If SqlHelper.ExecuteNonQuery(My.Resources.INSERT_PAYMENT_QUERY_1 + Format(LicenseObject.FechaCaducidad, My.Resources.INSERT_PAYMENT_QUERY_1_DATEFORMAT) + My.Resources.INSERT_PAYMENT_QUERY_2 + LicenseObject.MaxProyectos + My.Resources.INSERT_PAYMENT_QUERY_3 + LicenseObject.MaxUsuarios + My.Resources.INSERT_PAYMENT_QUERY_4 + LicenseObject.IdLicencia + "", CONFIG.CONN_STRING_LICENSE) = 0 Then
                    ' CStr on the amount and on the date follows the current culture, so the
                    ' decimal separator and date layout depend on the machine.
                    If SqlHelper.ExecuteNonQuery(My.Resources.INSERT_PAYMENT_LIC_QUERY_1 + LicenseObject.IdLicencia + My.Resources.PK_NEWLIC_INSERT10 + CStr(LicenseObject.PaymentAmount) + My.Resources.INSERT_PAYMENT_LIC_QUERY_2 + CStr(LicenseObject.PaymentDate) + My.Resources.PK_HOST_INSERT2 + LicenseObject.PaymentComment + My.Resources.PK_HOST_INSERT4, CONFIG.CONN_STRING_LICENSE) = 0 Then
                        Return True
                    Else
                        Return False
                    End If

                Else
                    Return False
                End If
            Catch ex As Exception
                MessageBox.Show(My.Resources.PK_PAYMENT_SAVE_ERROR + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Updates the project's price, category and description, then the library license's name
        ''' and description through UpdateLibraryData. UpdateLibraryData catches its own errors, so
        ''' this method returns True once the project update has run, whatever the second step does.
        ''' </summary>
        Public Shared Function UpdateLibraryInfo(ByRef CONFIG As CLS_Config99, ProjectId As String, LibCategory As String, ProjectDescription As String, LibPrice As String, LicenseId As String, LibName As String, LibDescription As String) As Boolean
            Try
                CONFIG.Read()

                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                SqlHelper.ExecuteNonQuery(My.Resources.PK_HOST_UPDATE_PROJECT_PRICE + LibPrice + My.Resources.PK_HOST_UPDATE_PROJECT_CATEGORY + LibCategory + My.Resources.PK_HOST_UPDATE_PROJECT_DESCRITION + ProjectDescription + My.Resources.PK_HOST_UPDATE_LIC5 + ProjectId + "", CONFIG.CONN_STRING_LICENSE)
                UpdateLibraryData(CONFIG, LicenseId, LibName, LibDescription)
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.UPDATE_LIB_ERROR + ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Renames and redescribes the library license identified by LicenseId. It reloads CONFIG
        ''' and resolves the license connection string again, even when called from
        ''' UpdateLibraryInfo.
        ''' </summary>
        Public Shared Function UpdateLibraryData(ByRef CONFIG As CLS_Config99, LicenseId As String, LibName As String, LibDescription As String) As Boolean
            Try
                CONFIG.Read()

                CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                If Trim(CONFIG.LicenseServer) = String.Empty Or Trim(CONFIG.LicenseUsername) = String.Empty Or Trim(CONFIG.LicensePassword) = String.Empty Or Trim(CONFIG.DbLicense) = String.Empty Then
                    CONFIG.CONN_STRING_LICENSE = M_MASTER_PASS
                Else
                    CONFIG.CONN_STRING_LICENSE = CONFIG.LicenseConnectionString
                End If
                SqlHelper.ExecuteNonQuery(My.Resources.UPDATE_LIB_LIC + LibName + My.Resources.PK_HOST_UPDATE_PROJECT_DESCRITION + LibDescription + My.Resources.PK_HOST_UPDATE_LIC5 + LicenseId, CONFIG.CONN_STRING_LICENSE)
                Return True
            Catch ex As Exception
                MessageBox.Show(My.Resources.UPDATE_LIB_DATA_ERROR + ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
