' Maps a configuration table to CLS_WelraviaConfigurationInfo objects and writes them back. Reads
' go through SqlHelper, while Insert and Update use plain SqlClient commands. Queries run against
' the ConnectionString taken from CONFIG at construction, except GetConfigDbMinetra, which reads
' the same table through CONFIG_CORP.DbMinetraConnectionString and decrypts its passwords. The
' reading overloads fetch one row and hand it to the matching row mapper, and GetConfig(UserName)
' falls back to GetConfig() when no row matches. Insert and Update grow their SQL text and
' parameter lists together from four optional values, and they join a PRILAZAConnections
' transaction when SqlHelper has one for the connection string. Most read paths log failures to
' the console, and errors are rethrown, often as a new Exception that carries only the message.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient

Namespace Welravia.DataLayer

    ''' <summary>
    ''' Holds no state besides ConnectionString, and every query reads it at call time, so changing
    ''' it sends later calls to another database.
    ''' </summary>
    Public Class CLS_CONFIG99
        ''' <summary>
        ''' When CONFIG is Nothing the property stays Nothing, and every method that uses
        ''' Me.ConnectionString then depends on the caller setting it first.
        ''' </summary>
        Sub New()
            If CONFIG IsNot Nothing Then
                ConnectionString = CONFIG.WelraviaConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Auto-implemented and public, so a caller can point an instance elsewhere after
        ''' construction; GetConfigDbMinetra ignores it and uses its own connection string.
        ''' </summary>
        Public Property ConnectionString() As String
        ''' <summary>
        ''' Returns the row that TOP(1) yields without ORDER BY, so with several rows the server
        ''' decides which one comes back. Returns Nothing when SqlHelper gives no table or the table
        ''' is empty, and mapping errors come from GetConfig(Row).
        ''' </summary>
        Public Function GetConfig() As CLS_WelraviaConfigurationInfo
            Dim result As CLS_WelraviaConfigurationInfo = Nothing
            Try
                ' Only the table name from TableNames is formatted into the text, so nothing
                ' passed by callers reaches this query.
                Dim table = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP(1) * FROM {0}", TableNames.Configurations), Me.ConnectionString)
                If table IsNot Nothing Then
                    If table.Rows.Count > 0 Then
                        Dim configurationInfo As CLS_WelraviaConfigurationInfo = Me.GetConfig(table.Rows(0))
                        result = configurationInfo
                    End If
                End If
            Catch ex As Exception
                ' Throw ex rethrows the same exception object, so callers keep its original type,
                ' unlike GetConfig(Row), which replaces it. All GetConfig overloads share this log
                ' prefix, so the console line does not tell them apart.
                Console.WriteLine("DbWelravia.GetConfig. ERROR: " & ex.Message)
                Throw ex
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Performs the same single-row read as GetConfig(), but against
        ''' CONFIG_CORP.DbMinetraConnectionString rather than Me.ConnectionString, and maps the row
        ''' with GetConfigDbMinetra(Row). An empty table gives Nothing, and a missing or blank
        ''' connection string throws.
        ''' </summary>
        Public Function GetConfigDbMinetra() As CLS_WelraviaConfigurationInfo
            Dim result As CLS_WelraviaConfigurationInfo = Nothing
            Try
                ' AndAlso stops before DbMinetraConnectionString is read when CONFIG_CORP is
                ' Nothing. IsNullOrWhiteSpace also rejects a string of spaces, which would
                ' otherwise reach SqlHelper as a connection string.
                If CONFIG_CORP IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(CONFIG_CORP.DbMinetraConnectionString) Then
                    Dim table = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP(1) * FROM {0}", TableNames.Configurations), CONFIG_CORP.DbMinetraConnectionString)
                    If table IsNot Nothing Then
                        If table.Rows.Count > 0 Then
                            Dim configurationInfo As CLS_WelraviaConfigurationInfo = Me.GetConfigDbMinetra(table.Rows(0))
                            result = configurationInfo
                        End If
                    End If
                Else
                    ' Raised inside the Try, so it passes through the Catch below: it is logged
                    ' with the GetConfigDbMinetra prefix and then rethrown as the same object. Its
                    ' message refers to the Registry.
                    Throw New Exception("Configuration DbMinetra no ha sido establecida en el Registry")
                End If
            Catch ex As Exception
                Console.WriteLine("DbWelravia.GetConfigDbMinetra. ERROR: " & ex.Message)
                Throw ex
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Looks up the row whose user name column matches, and falls back to GetConfig() when the
        ''' name is Nothing or empty or when no row matches. The result can therefore belong to
        ''' another user, or be Nothing when the table is empty. Callers that need the user's own
        ''' row must check UserName on the result.
        ''' </summary>
        Public Function GetConfig(UserName As String) As CLS_WelraviaConfigurationInfo
            Dim result As CLS_WelraviaConfigurationInfo = Nothing
            Try
                ' IsNullOrEmpty does not reject whitespace, so a name made of spaces is sent to
                ' the query as it is and usually ends in the fallback.
                If Not String.IsNullOrEmpty(UserName) Then
                    ' The name is inlined as a string literal with each single quote doubled, so
                    ' x'y becomes ='x''y' in the WHERE clause and cannot close the literal early.
                    ' If several rows share the name, TOP(1) picks one of them.
                    Dim table = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP(1) * FROM {0} WHERE {1}='{2}'", TableNames.Configurations, ConfigurationColumns.UserName, UserName.Replace("'", "''")), Me.ConnectionString)
                    ' A Nothing table is handled like an empty one and goes to the fallback
                    ' instead of throwing.
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Dim configurationInfo As CLS_WelraviaConfigurationInfo = Me.GetConfig(table.Rows(0))
                        result = configurationInfo
                    Else
                        'Si usuario no tiene configuracion almacenada en la BD Welravia se toma la 1era
                        result = GetConfig()
                    End If
                Else
                    result = GetConfig()
                End If
            Catch ex As Exception
                ' Errors are logged at each layer they pass through. For a mapping failure X on a
                ' user's row, GetConfig(Row) first logs 'DbWelravia.GetConfig. ERROR: X' and
                ' rethrows with that text. This line then logs 'DbWelravia.GetConfig. ERROR:
                ' DbWelravia.GetConfig. ERROR: X'.
                Console.WriteLine("DbWelravia.GetConfig. ERROR: " & ex.Message)
                Throw ex
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Maps one local configuration row. A Nothing row raises the "no projection configured"
        ''' message. That exception, like any failure while mapping, is caught below and rethrown
        ''' with only its message under the DbWelravia.GetConfig prefix, so callers cannot catch it
        ''' by its original type.
        ''' </summary>
        Public Function GetConfig(Row As DataRow) As CLS_WelraviaConfigurationInfo
            ' Stays Nothing only on the throwing path, so every normal return carries a filled
            ' object.
            Dim result As CLS_WelraviaConfigurationInfo = Nothing
            Try
                If Row IsNot Nothing Then
                    Dim configurationInfo As New CLS_WelraviaConfigurationInfo()
                    With configurationInfo
                        ' A null Id leaves the value the new object starts with. A non-null value
                        ' that is not numeric makes CInt throw, and the Catch turns that into the
                        ' prefixed message.
                        If Not IsDBNull(Row(ConfigurationColumns.Id)) Then
                            .Id = CInt(Row(ConfigurationColumns.Id))
                        End If
                        ' Text columns go through ToString.Trim, and DBNull.ToString gives an
                        ' empty string, so a null column maps to "" rather than Nothing. A column
                        ' name that is not in the row throws and fails the whole mapping.
                        .ClientName = Row(ConfigurationColumns.ClientName).ToString.Trim
                        .ClientAddress = Row(ConfigurationColumns.ClientAddress).ToString.Trim
                        .RazonSocial = Row(ConfigurationColumns.CompanyName).ToString.Trim
                        ' ImageName is replaced only by non-blank text, so a null or blank column
                        ' keeps whatever value the object sets by default.
                        If Row(ConfigurationColumns.ImageName).ToString.Trim <> String.Empty Then
                            .ImageName = Row(ConfigurationColumns.ImageName).ToString.Trim
                        End If
                        .SmtpServer = Row(ConfigurationColumns.SmtpServer).ToString.Trim
                        ' A null port becomes 0. IIf evaluates both arguments, which does no harm
                        ' here because reading a DBNull cell does not throw, and the Object result
                        ' is converted on assignment.
                        .SmtpPort = IIf(Not IsDBNull(Row(ConfigurationColumns.SmtpPort)), Row(ConfigurationColumns.SmtpPort), 0)
                        .SmtpLogin = Row(ConfigurationColumns.SmtpLogin).ToString.Trim
                        .SmtpPass = Row(ConfigurationColumns.SmtpPassword).ToString.Trim
                        ' True only when the column is non-null and equals "S", so any other
                        ' value, including "N", gives False. AndAlso keeps the comparison from
                        ' running against DBNull.
                        .SmtpSSL = Not IsDBNull(Row(ConfigurationColumns.SmtpSSL)) AndAlso Row(ConfigurationColumns.SmtpSSL) = "S"
                        .AdministratorEmail = Row(ConfigurationColumns.AdminEmail).ToString.Trim
                        ' True only for a stored 1. Insert and Update write this column as 1 or 0,
                        ' so the flag round-trips.
                        .BackupNotification = Not IsDBNull(Row(ConfigurationColumns.BackupNotification)) AndAlso Row(ConfigurationColumns.BackupNotification) = 1
                        ' A null day count becomes 0.
                        .BackupNotificationDays = IIf(Not IsDBNull(Row(ConfigurationColumns.BackupDays)), Row(ConfigurationColumns.BackupDays), 0)
                        .BackupDirectory = Row(ConfigurationColumns.BackupDirectory).ToString.Trim
                        ' There is no DBNull guard here: a null column becomes "" and CInt("")
                        ' throws, so a row without a frequency fails the whole mapping. CType onto
                        ' the backupsFrecuency enum accepts any integer, including values that
                        ' have no named member.
                        .BackupFrecuency = CType(CInt(Row(ConfigurationColumns.BackupFrecuency).ToString.Trim), CLS_WelraviaConfigurationInfo.backupsFrecuency)
                        ' Follows the same rule as ImageName: only non-blank text replaces the
                        ' default.
                        If Row(ConfigurationColumns.LogoFileName).ToString.Trim <> String.Empty Then
                            .LogoFileName = Row(ConfigurationColumns.LogoFileName).ToString.Trim
                        End If
                        .IsProxy = Not IsDBNull(Row(ConfigurationColumns.IsProxy)) AndAlso Row(ConfigurationColumns.IsProxy) = "S"
                        .ProxyServer = Row(ConfigurationColumns.ProxyServer).ToString.Trim
                        ' A null proxy port becomes 80, while a null SMTP port above becomes 0.
                        .ProxyPort = IIf(Not IsDBNull(Row(ConfigurationColumns.ProxyPort)), Row(ConfigurationColumns.ProxyPort), 80)
                        .ProxyDomain = Row(ConfigurationColumns.ProxyDomain).ToString.Trim
                        .ProxyLogin = Row(ConfigurationColumns.ProxyLogin).ToString.Trim
                        .ProxyPass = Row(ConfigurationColumns.ProxyPassword).ToString.Trim
                        ' As with BackupFrecuency, a null OptionTypeId throws through CInt(""), so
                        ' this column must hold a number for the row to map.
                        .OptionTypeId = CInt(Row(ConfigurationColumns.OptionTypeId).ToString.Trim)
                        ' Columns.Contains lets the row come from a result set that lacks this
                        ' column, and the property then keeps its default. A null value still maps
                        ' to "" because, of the two, only Theme below also checks DBNull.
                        If Row.Table.Columns.Contains(ConfigurationColumns.CultureFormat) Then
                            .CultureFormat = Row(ConfigurationColumns.CultureFormat).ToString.Trim
                        End If
                        ' Both guards are needed: a missing column or a null value leaves Theme at
                        ' the object's default instead of reading the cell.
                        If Row.Table.Columns.Contains(ConfigurationColumns.Theme) AndAlso Not IsDBNull(Row(ConfigurationColumns.Theme)) Then
                            .Theme = Row(ConfigurationColumns.Theme).ToString.Trim
                        End If
                        ' Uses the same "S" test as SmtpSSL. UpdateTrainingProject sets this
                        ' column to 'N', which reads back as False.
                        .IsTraining = Not IsDBNull(Row(ConfigurationColumns.IsTraining)) AndAlso Row(ConfigurationColumns.IsTraining) = "S"
                        ' A null value leaves the default, as with Id.
                        If Not IsDBNull(Row(ConfigurationColumns.LastProductionProjectId)) Then
                            .LastProductionProjectId = CInt(Row(ConfigurationColumns.LastProductionProjectId))
                        End If
                        ' This is the column that GetConfig(UserName) filters on.
                        .UserName = Row(ConfigurationColumns.UserName).ToString.Trim
                        ' BitacoraDays and BitacoraStorage are guarded against both a missing
                        ' column and a null value. Insert and Update write them only when they are
                        ' zero or more, so the default the object starts with decides whether an
                        ' unset value is written back.
                        If Row.Table.Columns.Contains(ConfigurationColumns.BitacoraDays) AndAlso Not IsDBNull(Row(ConfigurationColumns.BitacoraDays)) Then
                            .BitacoraDays = CInt(Row(ConfigurationColumns.BitacoraDays))
                        End If
                        If Row.Table.Columns.Contains(ConfigurationColumns.BitacoraStorage) AndAlso Not IsDBNull(Row(ConfigurationColumns.BitacoraStorage)) Then
                            .BitacoraStorage = CInt(Row(ConfigurationColumns.BitacoraStorage))
                        End If
                    End With
                    result = configurationInfo
                Else
                    Throw New Exception("No hay una proyección configurada para el usuario indicado." & vbCrLf & "Póngase en contacto con el Administrador de la LICENCIA: Módulo de Configuración.")
                End If
            Catch ex As Exception
                Dim mesagge As String = String.Format("DbWelravia.GetConfig. ERROR: {0}", ex.Message)
                Console.WriteLine(mesagge)
                Throw New Exception(mesagge)
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Builds only the SMTP and proxy fields from a central database row. The client, backup,
        ''' logo, theme and licence fields keep the values a new object starts with. A Nothing row
        ''' is handled as in GetConfig(Row), but under the GetConfigDbMinetra prefix.
        ''' </summary>
        Public Function GetConfigDbMinetra(Row As DataRow) As CLS_WelraviaConfigurationInfo
            Dim result As CLS_WelraviaConfigurationInfo = Nothing
            Try
                If Row IsNot Nothing Then
                    ' Id and AdministratorEmail are copied as well. UserName is not, so the result
                    ' cannot be matched back to a user row.
                    Dim configurationInfo As New CLS_WelraviaConfigurationInfo()
                    With configurationInfo
                        If Not IsDBNull(Row(ConfigurationColumns.Id)) Then
                            .Id = CInt(Row(ConfigurationColumns.Id))
                        End If
                        .SmtpServer = Row(ConfigurationColumns.SmtpServer).ToString.Trim
                        ' Uses the same null defaults as GetConfig(Row): 0 for the SMTP port here
                        ' and 80 for the proxy port below.
                        .SmtpPort = IIf(Not IsDBNull(Row(ConfigurationColumns.SmtpPort)), Row(ConfigurationColumns.SmtpPort), 0)
                        .SmtpLogin = Row(ConfigurationColumns.SmtpLogin).ToString.Trim
                        ' GetConfig(Row) copies the password text as stored, but this path passes
                        ' it to AES256_Decrypt. A null or blank column skips decryption and leaves
                        ' SmtpPass at its default. The blank check uses the untrimmed text, and
                        ' decryption uses the trimmed text. A decryption error is caught and
                        ' rethrown under the GetConfigDbMinetra prefix.
                        If Not String.IsNullOrWhiteSpace(Row(ConfigurationColumns.SmtpPassword).ToString) Then
                            .SmtpPass = CLS_Encryption.AES256_Decrypt(Row(ConfigurationColumns.SmtpPassword).ToString.Trim)
                        End If
                        .SmtpSSL = Not IsDBNull(Row(ConfigurationColumns.SmtpSSL)) AndAlso Row(ConfigurationColumns.SmtpSSL) = "S"
                        .AdministratorEmail = Row(ConfigurationColumns.AdminEmail).ToString.Trim

                        .IsProxy = Not IsDBNull(Row(ConfigurationColumns.IsProxy)) AndAlso Row(ConfigurationColumns.IsProxy) = "S"
                        .ProxyServer = Row(ConfigurationColumns.ProxyServer).ToString.Trim
                        .ProxyPort = IIf(Not IsDBNull(Row(ConfigurationColumns.ProxyPort)), Row(ConfigurationColumns.ProxyPort), 80)
                        .ProxyDomain = Row(ConfigurationColumns.ProxyDomain).ToString.Trim
                        .ProxyLogin = Row(ConfigurationColumns.ProxyLogin).ToString.Trim
                        ' Follows the same decrypt-only-if-not-blank rule as SmtpPass.
                        If Not String.IsNullOrWhiteSpace(Row(ConfigurationColumns.ProxyPassword).ToString) Then
                            .ProxyPass = CLS_Encryption.AES256_Decrypt(Row(ConfigurationColumns.ProxyPassword).ToString.Trim)
                        End If
                    End With
                    result = configurationInfo
                Else
                    Throw New Exception("No hay una proyección configurada para el usuario indicado." & vbCrLf & "Póngase en contacto con el Administrador de la LICENCIA: Módulo de Configuración.")
                End If
            Catch ex As Exception
                Dim mesagge As String = String.Format("DbWelravia.GetConfigDbMinetra. ERROR: {0}", ex.Message)
                Console.WriteLine(mesagge)
                Throw New Exception(mesagge)
            End Try
            Return result
        End Function


        ''' <summary>
        ''' Writes a new row from ConfigurationInfo. It uses the PRILAZAConnections transaction when
        ''' SqlHelper provides one for this connection string, and otherwise opens a connection of
        ''' its own.
        ''' </summary>
        Public Function Insert(ConfigurationInfo As CLS_WelraviaConfigurationInfo) As Integer
            Dim result As Integer
            Dim configurationConnection As SqlConnection = Nothing
            Dim configurationCommand As SqlCommand = Nothing
            ' True only for a borrowed connection. The Finally block reads it so that it leaves
            ' that connection, and the command on it, alone.
            Dim connectionCloseFlag As Boolean = False
            ' Item1 is the connection and Item2 is its transaction. Both come from the same lookup
            ' and are used as a pair.
            Dim connectionTransaction As Tuple(Of SqlConnection, SqlTransaction) = Nothing
            Try
                ' When SqlHelper has PRILAZAConnections, the connection and transaction it returns for
                ' this connection string are reused, so the insert runs inside that transaction.
                ' connectionCloseFlag then marks the connection as not owned by this method.
                If SqlHelper.PRILAZAConnections IsNot Nothing Then
                    connectionTransaction = SqlHelper.GetPRILAZAConnections(Me.ConnectionString)
                    If connectionTransaction IsNot Nothing Then
                        Dim connection = connectionTransaction.Item1
                        configurationConnection = connection
                        connectionCloseFlag = True
                    End If
                End If
                ' Reached when there is no PRILAZAConnections or no entry for this connection
                ' string. This connection has no transaction, so the insert commits as soon as it
                ' runs.
                If configurationConnection Is Nothing Then
                    configurationConnection = New SqlConnection(Me.ConnectionString)
                    configurationConnection.Open()
                End If

                configurationCommand = New SqlCommand()
                configurationCommand.Connection = configurationConnection
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless the command carries that transaction, so this assignment must
                ' follow the borrowing.
                If connectionTransaction IsNot Nothing Then
                    configurationCommand.Transaction = connectionTransaction.Item2
                End If
                configurationCommand.CommandType = System.Data.CommandType.Text
                ' String.Format fills {0}-{3} at the end of the column list and {4}-{7} at the end
                ' of the VALUES list, and each pair uses the same test so the counts match. With
                ' Image set, LogoFileData Nothing, BitacoraDays 5 and BitacoraStorage -1, the
                ' columns end in ...,LogoFileName,ImageBytes,BitacoraDays and the values in
                ' ...,@LogoFileName,@ImageBytes,@BitacoraDays. Table and column names are
                ' concatenated before formatting, so none of them may contain a brace.
                configurationCommand.CommandText = String.Format("INSERT INTO " & TableNames.Configurations & " (" &
                                                                ConfigurationColumns.ClientName & "," &
                                                                ConfigurationColumns.ClientAddress & "," &
                                                                ConfigurationColumns.CompanyName & "," &
                                                                ConfigurationColumns.ImageName & "," &
                                                                ConfigurationColumns.SmtpServer & "," &
                                                                ConfigurationColumns.SmtpPort & "," &
                                                                ConfigurationColumns.SmtpLogin & "," &
                                                                ConfigurationColumns.SmtpPassword & "," &
                                                                ConfigurationColumns.AdminEmail & "," &
                                                                ConfigurationColumns.BackupNotification & "," &
                                                                ConfigurationColumns.BackupDays & "," &
                                                                ConfigurationColumns.BackupDirectory & "," &
                                                                ConfigurationColumns.BackupFrecuency & "," &
                                                                ConfigurationColumns.SmtpSSL & "," &
                                                                ConfigurationColumns.ProxyServer & "," &
                                                                ConfigurationColumns.ProxyPort & "," &
                                                                ConfigurationColumns.ProxyDomain & "," &
                                                                ConfigurationColumns.ProxyLogin & "," &
                                                                ConfigurationColumns.ProxyPassword & "," &
                                                                ConfigurationColumns.IsProxy & "," &
                                                                ConfigurationColumns.IsTraining & "," &
                                                                ConfigurationColumns.LastProductionProjectId & "," &
                                                                ConfigurationColumns.OptionTypeId & "," &
                                                                ConfigurationColumns.UserName & "," &
                                                                ConfigurationColumns.CultureFormat & "," &
                                                                ConfigurationColumns.Theme & "," &
                                                                ConfigurationColumns.LogoFileName &
                                                                "{0}{1}{2}{3}) VALUES (@" &
                                                                ConfigurationColumns.ClientName & ",@" &
                                                                ConfigurationColumns.ClientAddress & ",@" &
                                                                ConfigurationColumns.CompanyName & ",@" &
                                                                ConfigurationColumns.ImageName & ",@" &
                                                                ConfigurationColumns.SmtpServer & ",@" &
                                                                ConfigurationColumns.SmtpPort & ",@" &
                                                                ConfigurationColumns.SmtpLogin & ",@" &
                                                                ConfigurationColumns.SmtpPassword & ",@" &
                                                                ConfigurationColumns.AdminEmail & ",@" &
                                                                ConfigurationColumns.BackupNotification & ",@" &
                                                                ConfigurationColumns.BackupDays & ",@" &
                                                                ConfigurationColumns.BackupDirectory & ",@" &
                                                                ConfigurationColumns.BackupFrecuency & ",@" &
                                                                ConfigurationColumns.SmtpSSL & ",@" &
                                                                ConfigurationColumns.ProxyServer & ",@" &
                                                                ConfigurationColumns.ProxyPort & ",@" &
                                                                ConfigurationColumns.ProxyDomain & ",@" &
                                                                ConfigurationColumns.ProxyLogin & ",@" &
                                                                ConfigurationColumns.ProxyPassword & ",@" &
                                                                ConfigurationColumns.IsProxy & ",@" &
                                                                ConfigurationColumns.IsTraining & ",@" &
                                                                ConfigurationColumns.LastProductionProjectId & ",@" &
                                                                ConfigurationColumns.OptionTypeId & ",@" &
                                                                ConfigurationColumns.UserName & ",@" &
                                                                ConfigurationColumns.CultureFormat & ",@" &
                                                                ConfigurationColumns.Theme & ",@" &
                                                                ConfigurationColumns.LogoFileName &
                                                                "{4}{5}{6}{7})",
                                                                If(ConfigurationInfo.Image IsNot Nothing, "," & ConfigurationColumns.ImageBytes, String.Empty),
                                                                If(ConfigurationInfo.LogoFileData IsNot Nothing, "," & ConfigurationColumns.LogoFileData, String.Empty),
                                                                If(ConfigurationInfo.BitacoraDays >= 0, "," & ConfigurationColumns.BitacoraDays, String.Empty),
                                                                If(ConfigurationInfo.BitacoraStorage >= 0, "," & ConfigurationColumns.BitacoraStorage, String.Empty),
                                                                If(ConfigurationInfo.Image IsNot Nothing, ",@" & ConfigurationColumns.ImageBytes, String.Empty),
                                                                If(ConfigurationInfo.LogoFileData IsNot Nothing, ",@" & ConfigurationColumns.LogoFileData, String.Empty),
                                                                If(ConfigurationInfo.BitacoraDays >= 0, ",@" & ConfigurationColumns.BitacoraDays, String.Empty),
                                                                If(ConfigurationInfo.BitacoraStorage >= 0, ",@" & ConfigurationColumns.BitacoraStorage, String.Empty)
                                                            )

                ' Each parameter is declared with its SQL type and size, and its source-column
                ' argument is used only by data adapters; the values are set by name further down.
                ' For Int and Bit the size of 100 has no effect.
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ClientName), SqlDbType.NVarChar, 150, ConfigurationColumns.ClientName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ClientAddress), SqlDbType.NVarChar, 150, ConfigurationColumns.ClientAddress))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.CompanyName), SqlDbType.NVarChar, 150, ConfigurationColumns.CompanyName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ImageName), SqlDbType.NVarChar, 150, ConfigurationColumns.ImageName))
                ' Added under the same test as {0}/{4} in the text. A parameter that the text
                ' names but the collection lacks makes ExecuteNonQuery fail, so the three places
                ' that test Image (text, declaration and value) must stay in step.
                If ConfigurationInfo.Image IsNot Nothing Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ImageBytes), SqlDbType.VarBinary, Integer.MaxValue, ConfigurationColumns.ImageBytes))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpServer), SqlDbType.NVarChar, 100, ConfigurationColumns.SmtpServer))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpPort), SqlDbType.Int, 100, ConfigurationColumns.SmtpPort))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpLogin), SqlDbType.NVarChar, 50, ConfigurationColumns.SmtpLogin))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpPassword), SqlDbType.NVarChar, 50, ConfigurationColumns.SmtpPassword))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.AdminEmail), SqlDbType.NVarChar, 300, ConfigurationColumns.AdminEmail))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupNotification), SqlDbType.Int, 100, ConfigurationColumns.BackupNotification))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupDays), SqlDbType.Int, 100, ConfigurationColumns.BackupDays))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupDirectory), SqlDbType.NVarChar, 100, ConfigurationColumns.BackupDirectory))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupFrecuency), SqlDbType.Int, 100, ConfigurationColumns.BackupFrecuency))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpSSL), SqlDbType.Bit, 100, ConfigurationColumns.SmtpSSL))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LogoFileName), SqlDbType.NVarChar, 500, ConfigurationColumns.LogoFileName))
                ' Follows the same three-way rule as ImageBytes, keyed on LogoFileData.
                If ConfigurationInfo.LogoFileData IsNot Nothing Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LogoFileData), SqlDbType.VarBinary, Integer.MaxValue, ConfigurationColumns.LogoFileData))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.IsProxy), SqlDbType.Bit, 100, ConfigurationColumns.IsProxy))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyServer), SqlDbType.NVarChar, 100, ConfigurationColumns.ProxyServer))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyPort), SqlDbType.Int, 100, ConfigurationColumns.ProxyPort))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyDomain), SqlDbType.NVarChar, 100, ConfigurationColumns.ProxyDomain))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyLogin), SqlDbType.NVarChar, 50, ConfigurationColumns.ProxyLogin))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyPassword), SqlDbType.NVarChar, 50, ConfigurationColumns.ProxyPassword))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.IsTraining), SqlDbType.Bit, 100, ConfigurationColumns.IsTraining))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LastProductionProjectId), SqlDbType.Int, 100, ConfigurationColumns.LastProductionProjectId))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.OptionTypeId), SqlDbType.Int, 100, ConfigurationColumns.OptionTypeId))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.UserName), SqlDbType.NVarChar, 50, ConfigurationColumns.UserName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.CultureFormat), SqlDbType.NVarChar, 50, ConfigurationColumns.CultureFormat))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.Theme), SqlDbType.NVarChar, 100, ConfigurationColumns.Theme))
                ' A value of 0 passes the >= 0 test and is written. A value of -1 drops the column
                ' from both lists and leaves it to the table's default.
                If ConfigurationInfo.BitacoraDays >= 0 Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BitacoraDays), SqlDbType.Int, 100, ConfigurationColumns.BitacoraDays))
                If ConfigurationInfo.BitacoraStorage >= 0 Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BitacoraStorage), SqlDbType.Int, 100, ConfigurationColumns.BitacoraStorage))

                ' Values are set by parameter name, so each name must match an Add above; looking
                ' up a name that was never added throws. A string property left as Nothing gives a
                ' parameter with no value, which SQL Server reports as not supplied. Every written
                ' string must therefore be non-Nothing, though an empty string is fine.
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ClientName)).Value = ConfigurationInfo.ClientName
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ClientAddress)).Value = ConfigurationInfo.ClientAddress
                ' RazonSocial goes to the CompanyName column, the same pairing GetConfig(Row)
                ' reads back.
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.CompanyName)).Value = ConfigurationInfo.RazonSocial
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ImageName)).Value = ConfigurationInfo.ImageName
                If ConfigurationInfo.Image IsNot Nothing Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ImageBytes)).Value = ConfigurationInfo.Image
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpServer)).Value = ConfigurationInfo.SmtpServer
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpPort)).Value = ConfigurationInfo.SmtpPort
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpLogin)).Value = ConfigurationInfo.SmtpLogin
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpPassword)).Value = ConfigurationInfo.SmtpPass
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.AdminEmail)).Value = ConfigurationInfo.AdministratorEmail
                ' The Boolean becomes 1 or 0 for the Int column, which GetConfig(Row) compares
                ' with 1.
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupNotification)).Value = IIf(ConfigurationInfo.BackupNotification, 1, 0)
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupDays)).Value = ConfigurationInfo.BackupNotificationDays
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupDirectory)).Value = ConfigurationInfo.BackupDirectory
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupFrecuency)).Value = ConfigurationInfo.BackupFrecuency
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpSSL)).Value = ConfigurationInfo.SmtpSSL

                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.IsProxy)).Value = ConfigurationInfo.IsProxy
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyServer)).Value = ConfigurationInfo.ProxyServer
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyPort)).Value = ConfigurationInfo.ProxyPort
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyDomain)).Value = ConfigurationInfo.ProxyDomain
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyLogin)).Value = ConfigurationInfo.ProxyLogin
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyPassword)).Value = ConfigurationInfo.ProxyPass

                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.IsTraining)).Value = ConfigurationInfo.IsTraining
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LastProductionProjectId)).Value = ConfigurationInfo.LastProductionProjectId
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.OptionTypeId)).Value = ConfigurationInfo.OptionTypeId
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.UserName)).Value = ConfigurationInfo.UserName
                ' Insert writes CultureFormat as given, while Update substitutes "en-US" for an
                ' empty one. Here an empty string is stored as empty, and Nothing makes the
                ' command fail.
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.CultureFormat)).Value = ConfigurationInfo.CultureFormat
                ' An empty or Nothing Theme is stored as "Default", the same substitution Update
                ' makes.
                If String.IsNullOrEmpty(ConfigurationInfo.Theme) Then
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.Theme)).Value = "Default"
                Else
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.Theme)).Value = ConfigurationInfo.Theme
                End If
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LogoFileName)).Value = ConfigurationInfo.LogoFileName
                If ConfigurationInfo.LogoFileData IsNot Nothing Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LogoFileData)).Value = ConfigurationInfo.LogoFileData

                If ConfigurationInfo.BitacoraDays >= 0 Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BitacoraDays)).Value = ConfigurationInfo.BitacoraDays
                If ConfigurationInfo.BitacoraStorage >= 0 Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BitacoraStorage)).Value = ConfigurationInfo.BitacoraStorage

                ' The affected-row count is not checked, so a constraint or type error surfaces
                ' only as an exception from this call.
                configurationCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' There is no console log here, unlike the read paths. The new Exception keeps
                ' only the message, under the DbWelravia.Insert prefix.
                Throw New Exception(String.Format("DbWelravia.Insert. ConfigurationInfo ERROR: {0}", ex.Message))
            Finally
                ' Only a connection this method opened is closed and disposed. A borrowed
                ' connection stays open, with its transaction still pending, for the code that
                ' holds PRILAZAConnections.
                If Not connectionCloseFlag Then
                    configurationConnection?.Close()
                    configurationCommand?.Dispose()
                    configurationConnection?.Dispose()
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Rewrites the row whose Id equals ConfigurationInfo.Id, using the same connection
        ''' borrowing and Finally rules as Insert. An Id that matches no row updates nothing and
        ''' raises no error.
        ''' </summary>
        Public Function Update(ConfigurationInfo As CLS_WelraviaConfigurationInfo) As Integer
            Dim result As Integer
            Dim configurationConnection As SqlConnection = Nothing
            Dim configurationCommand As SqlCommand = Nothing
            Dim connectionCloseFlag As Boolean = False
            Dim connectionTransaction As Tuple(Of SqlConnection, SqlTransaction) = Nothing
            Try
                If SqlHelper.PRILAZAConnections IsNot Nothing Then
                    connectionTransaction = SqlHelper.GetPRILAZAConnections(Me.ConnectionString)
                    If connectionTransaction IsNot Nothing Then
                        Dim connection = connectionTransaction.Item1
                        configurationConnection = connection
                        connectionCloseFlag = True
                    End If
                End If
                If configurationConnection Is Nothing Then
                    configurationConnection = New SqlConnection(Me.ConnectionString)
                    configurationConnection.Open()
                End If


                configurationCommand = New SqlCommand()
                configurationCommand.Connection = configurationConnection
                If connectionTransaction IsNot Nothing Then
                    configurationCommand.Transaction = connectionTransaction.Item2
                End If
                configurationCommand.CommandType = System.Data.CommandType.Text
                ' The four optional SET clauses use the same tests as Insert. When a clause is
                ' left out the stored value is kept, so a Nothing Image leaves the saved image
                ' bytes in place rather than clearing them. With Id 3, Image Nothing, LogoFileData
                ' set, BitacoraDays -1 and BitacoraStorage 10, the text ends ...Theme = @Theme,
                ' LogoFileData = @LogoFileData, BitacoraStorage = @BitacoraStorage, and the WHERE
                ' clause compares the Id column with 3. The Id is an Integer formatted into the
                ' text, not a parameter.
                configurationCommand.CommandText = String.Format("UPDATE " & TableNames.Configurations & " SET " &
                                                                            ConfigurationColumns.ClientName & " = @" & ConfigurationColumns.ClientName & ", " &
                                                                            ConfigurationColumns.ClientAddress & " = @" & ConfigurationColumns.ClientAddress & ", " &
                                                                            ConfigurationColumns.CompanyName & " = @" & ConfigurationColumns.CompanyName & ", " &
                                                                            ConfigurationColumns.ImageName & " = @" & ConfigurationColumns.ImageName & ", " &
                                                                            ConfigurationColumns.SmtpServer & " = @" & ConfigurationColumns.SmtpServer & ", " &
                                                                            ConfigurationColumns.SmtpPort & " = @" & ConfigurationColumns.SmtpPort & ", " &
                                                                            ConfigurationColumns.SmtpLogin & " = @" & ConfigurationColumns.SmtpLogin & ", " &
                                                                            ConfigurationColumns.SmtpPassword & " = @" & ConfigurationColumns.SmtpPassword & ", " &
                                                                            ConfigurationColumns.AdminEmail & " = @" & ConfigurationColumns.AdminEmail & ", " &
                                                                            ConfigurationColumns.BackupNotification & " = @" & ConfigurationColumns.BackupNotification & ", " &
                                                                            ConfigurationColumns.BackupDays & " = @" & ConfigurationColumns.BackupDays & ", " &
                                                                            ConfigurationColumns.BackupDirectory & " = @" & ConfigurationColumns.BackupDirectory & ", " &
                                                                            ConfigurationColumns.BackupFrecuency & " = @" & ConfigurationColumns.BackupFrecuency & ", " &
                                                                            ConfigurationColumns.SmtpSSL & " = @" & ConfigurationColumns.SmtpSSL & ", " &
                                                                            ConfigurationColumns.LogoFileName & " = @" & ConfigurationColumns.LogoFileName & ", " &
                                                                            ConfigurationColumns.IsProxy & " = @" & ConfigurationColumns.IsProxy & ", " &
                                                                            ConfigurationColumns.ProxyServer & " = @" & ConfigurationColumns.ProxyServer & ", " &
                                                                            ConfigurationColumns.ProxyPort & " = @" & ConfigurationColumns.ProxyPort & ", " &
                                                                            ConfigurationColumns.ProxyDomain & " = @" & ConfigurationColumns.ProxyDomain & ", " &
                                                                            ConfigurationColumns.ProxyLogin & " = @" & ConfigurationColumns.ProxyLogin & ", " &
                                                                            ConfigurationColumns.ProxyPassword & " = @" & ConfigurationColumns.ProxyPassword & ", " &
                                                                            ConfigurationColumns.IsTraining & " = @" & ConfigurationColumns.IsTraining & ", " &
                                                                            ConfigurationColumns.LastProductionProjectId & " = @" & ConfigurationColumns.LastProductionProjectId & ", " &
                                                                            ConfigurationColumns.OptionTypeId & " = @" & ConfigurationColumns.OptionTypeId & ", " &
                                                                            ConfigurationColumns.UserName & " = @" & ConfigurationColumns.UserName & ", " &
                                                                            ConfigurationColumns.CultureFormat & " = @" & ConfigurationColumns.CultureFormat & ", " &
                                                                            ConfigurationColumns.Theme & " = @" & ConfigurationColumns.Theme &
                                                                            "{0}{1}{2}{3} WHERE " & ConfigurationColumns.Id & " = {4}",
                                                                            IIf(ConfigurationInfo.Image IsNot Nothing, ", " & ConfigurationColumns.ImageBytes & " = @" & ConfigurationColumns.ImageBytes, String.Empty),
                                                                            IIf(ConfigurationInfo.LogoFileData IsNot Nothing, ", " & ConfigurationColumns.LogoFileData & " = @" & ConfigurationColumns.LogoFileData, String.Empty),
                                                                            If(ConfigurationInfo.BitacoraDays >= 0, ", " & ConfigurationColumns.BitacoraDays & " = @" & ConfigurationColumns.BitacoraDays, String.Empty),
                                                                            If(ConfigurationInfo.BitacoraStorage >= 0, ", " & ConfigurationColumns.BitacoraStorage & " = @" & ConfigurationColumns.BitacoraStorage, String.Empty),
                                                                            ConfigurationInfo.Id
                                                                            )

                ' These declarations mirror Insert one for one, so a column added to the SET list
                ' needs a matching declaration and value here.
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ClientName), SqlDbType.NVarChar, 150, ConfigurationColumns.ClientName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ClientAddress), SqlDbType.NVarChar, 150, ConfigurationColumns.ClientAddress))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.CompanyName), SqlDbType.NVarChar, 150, ConfigurationColumns.CompanyName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ImageName), SqlDbType.NVarChar, 150, ConfigurationColumns.ImageName))
                ' Declared under the same Image test as the first optional SET clause, so the text
                ' and the collection agree.
                If ConfigurationInfo.Image IsNot Nothing Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ImageBytes), SqlDbType.VarBinary, Integer.MaxValue, ConfigurationColumns.ImageBytes))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpServer), SqlDbType.NVarChar, 100, ConfigurationColumns.SmtpServer))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpPort), SqlDbType.Int, 100, ConfigurationColumns.SmtpPort))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpLogin), SqlDbType.NVarChar, 50, ConfigurationColumns.SmtpLogin))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpPassword), SqlDbType.NVarChar, 50, ConfigurationColumns.SmtpPassword))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.AdminEmail), SqlDbType.NVarChar, 300, ConfigurationColumns.AdminEmail))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupNotification), SqlDbType.Int, 100, ConfigurationColumns.BackupNotification))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupDays), SqlDbType.Int, 100, ConfigurationColumns.BackupDays))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupDirectory), SqlDbType.NVarChar, 100, ConfigurationColumns.BackupDirectory))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BackupFrecuency), SqlDbType.Int, 100, ConfigurationColumns.BackupFrecuency))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.SmtpSSL), SqlDbType.Bit, 100, ConfigurationColumns.SmtpSSL))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LogoFileName), SqlDbType.NVarChar, 500, ConfigurationColumns.LogoFileName))
                If ConfigurationInfo.LogoFileData IsNot Nothing Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LogoFileData), SqlDbType.VarBinary, Integer.MaxValue, ConfigurationColumns.LogoFileData))
                'Proxy
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.IsProxy), SqlDbType.Bit, 100, ConfigurationColumns.IsProxy))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyServer), SqlDbType.NVarChar, 100, ConfigurationColumns.ProxyServer))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyPort), SqlDbType.Int, 100, ConfigurationColumns.ProxyPort))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyDomain), SqlDbType.NVarChar, 100, ConfigurationColumns.ProxyDomain))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyLogin), SqlDbType.NVarChar, 50, ConfigurationColumns.ProxyLogin))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.ProxyPassword), SqlDbType.NVarChar, 50, ConfigurationColumns.ProxyPassword))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.IsTraining), SqlDbType.Bit, 100, ConfigurationColumns.IsTraining))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.LastProductionProjectId), SqlDbType.Int, 100, ConfigurationColumns.LastProductionProjectId))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.OptionTypeId), SqlDbType.Int, 100, ConfigurationColumns.OptionTypeId))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.UserName), SqlDbType.NVarChar, 50, ConfigurationColumns.UserName))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.CultureFormat), SqlDbType.NVarChar, 50, ConfigurationColumns.CultureFormat))
                configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.Theme), SqlDbType.NVarChar, 100, ConfigurationColumns.Theme))
                ' Uses the same >= 0 test as the SET text. A value of -1 keeps the stored Bitacora
                ' value instead of overwriting it.
                If ConfigurationInfo.BitacoraDays >= 0 Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BitacoraDays), SqlDbType.Int, 100, ConfigurationColumns.BitacoraDays))
                If ConfigurationInfo.BitacoraStorage >= 0 Then configurationCommand.Parameters.Add(New SqlParameter(String.Format("@{0}", ConfigurationColumns.BitacoraStorage), SqlDbType.Int, 100, ConfigurationColumns.BitacoraStorage))

                ' Set by name as in Insert. Every string property written here must be non-Nothing
                ' for the command to run.
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ClientName)).Value = ConfigurationInfo.ClientName
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ClientAddress)).Value = ConfigurationInfo.ClientAddress
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.CompanyName)).Value = ConfigurationInfo.RazonSocial
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ImageName)).Value = ConfigurationInfo.ImageName
                If ConfigurationInfo.Image IsNot Nothing Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ImageBytes)).Value = ConfigurationInfo.Image
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpServer)).Value = ConfigurationInfo.SmtpServer
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpPort)).Value = ConfigurationInfo.SmtpPort
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpLogin)).Value = ConfigurationInfo.SmtpLogin
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpPassword)).Value = ConfigurationInfo.SmtpPass
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.AdminEmail)).Value = ConfigurationInfo.AdministratorEmail
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupNotification)).Value = IIf(ConfigurationInfo.BackupNotification, 1, 0)
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupDays)).Value = ConfigurationInfo.BackupNotificationDays
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupDirectory)).Value = ConfigurationInfo.BackupDirectory
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BackupFrecuency)).Value = ConfigurationInfo.BackupFrecuency
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.SmtpSSL)).Value = ConfigurationInfo.SmtpSSL
                'Proxy
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.IsProxy)).Value = ConfigurationInfo.IsProxy
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyServer)).Value = ConfigurationInfo.ProxyServer
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyPort)).Value = ConfigurationInfo.ProxyPort
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyDomain)).Value = ConfigurationInfo.ProxyDomain
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyLogin)).Value = ConfigurationInfo.ProxyLogin
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.ProxyPassword)).Value = ConfigurationInfo.ProxyPass
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.IsTraining)).Value = ConfigurationInfo.IsTraining
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LastProductionProjectId)).Value = ConfigurationInfo.LastProductionProjectId
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.OptionTypeId)).Value = ConfigurationInfo.OptionTypeId
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.UserName)).Value = ConfigurationInfo.UserName
                ' Only Update replaces an empty CultureFormat with "en-US", so a row that Insert
                ' stored with an empty culture gets "en-US" on its first update.
                If String.IsNullOrEmpty(ConfigurationInfo.CultureFormat) Then
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.CultureFormat)).Value = "en-US"
                Else
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.CultureFormat)).Value = ConfigurationInfo.CultureFormat
                End If
                If String.IsNullOrEmpty(ConfigurationInfo.Theme) Then
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.Theme)).Value = "Default"
                Else
                    configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.Theme)).Value = ConfigurationInfo.Theme
                End If
                configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LogoFileName)).Value = ConfigurationInfo.LogoFileName
                If ConfigurationInfo.LogoFileData IsNot Nothing Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.LogoFileData)).Value = ConfigurationInfo.LogoFileData

                If ConfigurationInfo.BitacoraDays >= 0 Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BitacoraDays)).Value = ConfigurationInfo.BitacoraDays
                If ConfigurationInfo.BitacoraStorage >= 0 Then configurationCommand.Parameters(String.Format("@{0}", ConfigurationColumns.BitacoraStorage)).Value = ConfigurationInfo.BitacoraStorage

                configurationCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' Wrapped under the DbWelravia.Update prefix with only the message, as in Insert.
                Throw New Exception(String.Format("DbWelravia.Update. ConfigurationInfo ERROR: {0}", ex.Message))
            Finally
                ' Follows the same ownership rule as Insert: a borrowed connection is left open
                ' for whoever holds it.
                If Not connectionCloseFlag Then
                    configurationConnection?.Close()
                    configurationCommand?.Dispose()
                    configurationConnection?.Dispose()
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reads the image bytes from the row that TOP(1) returns, with no WHERE, so when there is
        ''' one row per user it need not be the row GetConfig(UserName) chose. Returns Nothing when
        ''' there is no table, no rows, or a null column.
        ''' </summary>
        Public Function GetImageData() As Byte()
            Dim result As Byte() = Nothing
            Try
                Dim table = SqlHelper.ExecuteDatatable("SELECT TOP(1) " & ConfigurationColumns.ImageBytes & " FROM " & TableNames.Configurations, Me.ConnectionString)
                If table IsNot Nothing Then
                    If table.Rows.Count > 0 Then
                        If Not IsDBNull(table.Rows(0)(ConfigurationColumns.ImageBytes)) Then
                            ' The varbinary column arrives as a Byte array, so CType succeeds. A
                            ' column of another type would throw here and be rethrown by the
                            ' Catch.
                            Dim imageData = CType(table.Rows(0)(ConfigurationColumns.ImageBytes), Byte())
                            result = imageData
                        End If
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("DbWelravia.GetImage. ERROR: {0}", ex.Message))
                ' Rethrows the same object and keeps its type, unlike GetLogoFileData below.
                Throw ex
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Performs the same single-row read as GetImageData, for the logo column. Failures are
        ''' rethrown as a new Exception carrying the prefixed message, so the original type is lost.
        ''' </summary>
        Public Function GetLogoFileData() As Byte()
            Dim result As Byte() = Nothing
            Try
                ' The column name goes in through {0} while the table name is concatenated. Both
                ' come from constants, not from callers.
                Dim table = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP(1) {0} FROM " & TableNames.Configurations, ConfigurationColumns.LogoFileData), Me.ConnectionString)
                If table IsNot Nothing Then
                    If table.Rows.Count > 0 Then
                        If Not IsDBNull(table.Rows(0)(ConfigurationColumns.LogoFileData)) Then
                            Dim imageData = CType(table.Rows(0)(ConfigurationColumns.LogoFileData), Byte())
                            result = imageData
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim message = String.Format("DbWelravia.GetLogoFileData. ERROR: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Sets IsTraining to 'N' and records the given project id on every row of the table, since
        ''' the statement has no WHERE. GetConfig(Row) then reads IsTraining as False.
        ''' </summary>
        Public Function UpdateTrainingProject(LastProductionProjectId As Integer) As Boolean
            Dim result As Boolean = False
            ' The Integer is formatted as its decimal text, so 42 gives ... SET IsTraining='N',
            ' LastProductionProjectId=42. An Integer can add only digits and a minus sign to the
            ' SQL.
            Dim query = String.Format("UPDATE " & TableNames.Configurations & " SET IsTraining='N', LastProductionProjectId={0}", LastProductionProjectId)
            ' There is no Try here, so SqlHelper errors reach the caller unwrapped and unlogged.
            Dim rowsAffected = SqlHelper.ExecuteNonQuery(query, Me.ConnectionString)
            Return result
        End Function
        ''' <summary>
        ''' Reads OptionTypeId through ExecuteScalar, which yields the first column of the first
        ''' row. There is no WHERE, so with several rows the server picks which one.
        ''' </summary>
        Public Function GetOptionType() As Integer
            Try
                ' In Visual Basic, CInt(Nothing) is 0 and CInt of DBNull throws. A Nothing result
                ' therefore reads as 0, while a null column ends in the Catch.
                Dim optionTypeId As Integer = CInt(SqlHelper.ExecuteScalar("SELECT " & ConfigurationColumns.OptionTypeId & " FROM " & TableNames.Configurations, Me.ConnectionString))
                Return optionTypeId
            Catch ex As Exception
                Dim message = ex.Message
                Console.WriteLine(String.Format("{0}", message))
                ' Rethrown as a new Exception with the bare message and no method prefix, unlike
                ' the other methods.
                Throw New Exception(message)
            End Try
        End Function
        ''' <summary>
        ''' Writes CONFIG.LicenseType into OptionTypeId on every row of the table, because no WHERE
        ''' limits it. GetOptionType reads the value back.
        ''' </summary>
        Public Function UpdateOptionTypeId() As Integer
            Try
                ' CONFIG must be set: a Nothing CONFIG throws inside the Try and comes back as a
                ' new Exception with only its message. LicenseType is formatted into the SQL as
                ' text, so it must render as a valid value for the column.
                Dim optionTypeId = CInt(SqlHelper.ExecuteScalar(String.Format("UPDATE {0} SET {1} = {2}", TableNames.Configurations, ConfigurationColumns.OptionTypeId, CONFIG.LicenseType), Me.ConnectionString))
                Return optionTypeId
            Catch ex As Exception
                Dim message = ex.Message
                Console.WriteLine(String.Format("{0}", message))
                Throw New Exception(message)
            End Try
        End Function
    End Class
End Namespace
