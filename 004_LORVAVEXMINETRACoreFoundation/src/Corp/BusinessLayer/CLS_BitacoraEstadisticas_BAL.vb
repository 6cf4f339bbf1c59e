' Keeps a local log of usage events and uploads them in batches to a statistics web service.
' PushBitacora stores one entry through the shared data-layer object gw, and the ConnectionString
' property reads and writes gw's connection string. SendStatistics takes a batch from
' gw.GetTopBitacora, turns it into a compressed Base64 string with ParseToString, sends it, and
' records the reply with UpdateBitacoras. It repeats this until no batch is left or the fetch step
' has failed three times, then CleanSentData asks gw to remove sent entries. Every step uses the
' same gw, so its connection string must be set before any call.
Imports System.Text
Imports System.ServiceModel
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Corp.BusinessLayer
    Public Class CLS_BitacoraEstadisticas_BAL

        ''' gestor de bitácora local
        Dim gw As New CLS_BitacoraEstadisticas_DAL

        ''' <summary>
        ''' Passes straight through to gw, so setting it changes the database used by every later
        ''' call on this instance.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return gw.ConnectionString
            End Get
            Set(value As String)
                gw.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Guarda nuevo bitacora en la soft
        ''' </summary>
        ''' <param name="User">usuario que ejecutar ' GLOBAL.User</param>
        ''' <param name="LogType">tipo de bitácora (error, warning, danger, info, etc...)</param>
        ''' <param name="LogMessage">mensaje a bitácorar</param>
        ''' <param name="formName">formulario donde se guarda la bitácora</param>
        ''' <param name="element">elemento del CFR -- documento, norma, aulasiles, capítulo, sección</param>
        ''' <returns>identificador del nuevo bitacora</returns>
        Public Function PushBitacora(User As CLS_USUARIO, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String, ByVal formName As String, ByVal element As CLS_OptionTypeInfo.eMinetraElement, ProjectId As Integer) As Integer
            ' Adds the machine name, product name, the fixed module name "minetra_corp" and the
            ' license serial, so callers pass only the user and the context.
            Return gw.PushBitacora(User, LogType, LogMessage, System.Windows.Forms.SystemInformation.ComputerName, [GLOBAL].SateliteProductName, formName, element, ProjectId, "minetra_corp", [GLOBAL].CONFIG.LicenseSerial)
        End Function

        ''' <summary>
        ''' Runs synchronously and can block for many minutes, because each failed attempt waits 60
        ''' seconds and a single send may take up to 14 minutes. Any exception that escapes is
        ''' rethrown with a Spanish message and the original as inner exception.
        ''' </summary>
        Public Sub SendStatistics()

            Try
                Dim _WsER As CLS_SupportServiceModel = New CLS_SupportServiceModel("WSHttpBinding_")
                ' Send and close may take up to 14 minutes each, while opening the channel is
                ' limited to one minute.
                _WsER.WSHttpBinding_.SendTimeout = TimeSpan.Parse("00:14:00")
                _WsER.WSHttpBinding_.CloseTimeout = TimeSpan.Parse("00:14:00")
                _WsER.WSHttpBinding_.OpenTimeout = TimeSpan.Parse("00:01:00")
                Dim _bit As New EncryptedSettings.ChunkBase
                Dim _client As New StatisticalService.ServiceClient(_WsER.WSHttpBinding_, _WsER.EndpointAddress_)
                ' The service user name comes from GetHost and the password from GetPort of the
                ' ChunkBase object.
                _client.ClientCredentials.UserName.UserName = _bit.GetHost()
                _client.ClientCredentials.UserName.Password = _bit.GetPort()
                Try

                    Dim trycount As Integer = 3
                    ' trycount drops only when GetTopBitacora or ParseToString throws, not after a
                    ' successful batch. The loop therefore keeps sending batches until no rows
                    ' come back or three such failures occur.
                    While trycount > 0

                        Try
                            Dim _BitacoraSummary As DataTable = gw.GetTopBitacora()

                            ' An empty or missing batch is the normal way out, and it leads on to
                            ' CleanSentData.
                            If IsNothing(_BitacoraSummary) OrElse _BitacoraSummary.Rows.Count = 0 Then
                                Exit While
                            End If

                            Dim _str As String = ParseToString(_BitacoraSummary)
                            'consumir el servicio para pasar los datos
                            Dim _numTries As Integer = 3
                            ' Up to three sends of the same string. Errors thrown by
                            ' UpdateBitacoras are also caught here, so the same batch is sent
                            ' again.
                            While _numTries > 0
                                Try
                                    Dim _lIds As Integer() = _client.SaveStatistics(_str)
                                    UpdateBitacoras(_BitacoraSummary, _lIds)
                                    Exit While
                                Catch _InnerException As Exception
                                    _numTries -= 1
                                    ' The check reads the inner exception's message, trimmed and
                                    ' upper-cased. A fault carrying that text stops the whole
                                    ' upload at once: Return skips CleanSentData, while Finally
                                    ' still closes the client.
                                    If Not IsNothing(_InnerException.InnerException) _
                                        AndAlso _InnerException.InnerException.Message.ToUpper().Trim() = "BITÁCORA DESHABILITADA" Then

                                        Return ' esta funcionalidad está desactivada, no continuar

                                    ElseIf _numTries > 0 Then
                                        Threading.Thread.Sleep(60 * 1000)

                                        Continue While ' al menos de no reintentalo una vez más
                                    Else
                                        ' After the third failed send the method returns without
                                        ' calling CleanSentData.
                                        Return
                                    End If

                                End Try
                            End While

                        Catch ex As Exception
                            trycount -= 1

                            ' There is no wait after the third failure; the loop ends and
                            ' CleanSentData still runs.
                            If trycount > 0 Then
                                Threading.Thread.Sleep(60 * 1000)
                            End If
                        End Try
                    End While


                    CleanSentData()

                Finally
                    ' The client is closed when it is Opened; in any other state it is aborted.
                    If _client.State = CommunicationState.Opened Then
                        _client.Close()
                    Else
                        _client.Abort()
                    End If
                End Try
            Catch ex As Exception
                Throw New Exception($"Ocurrió un error al guardar las estadísticas. {ex.Message}", ex)
            End Try

        End Sub

        ''' <summary>
        ''' Starts the text with the word bitacora and adds one &lt;bitacora&gt; group per row, each
        ''' row mapped to an entity by gw.GetBitacora. It then gzips the text and encodes it as
        ''' Base64. A null or empty table gives String.Empty.
        ''' </summary>
        Private Function ParseToString(Summary As DataTable) As String
            Try

                Dim result As String = String.Empty

                If Not IsNothing(Summary) Then
                    If Summary.Rows.Count > 0 Then
                        Dim _text As New StringBuilder("bitacora")

                        For Each _row As DataRow In Summary.Rows
                            Dim _obj As CLS_BitacoraEstadisticas_Info = gw.GetBitacora(_row)
                            _text.Append("<bitacora>")
                            _text.AppendFormat("<id>{0}</id>", _obj.Id)
                            ' In .NET custom formats the / and : characters are the culture's date
                            ' and time separators, so this text can differ between cultures.
                            _text.AppendFormat("<creationdate>{0}</creationdate>", _obj.CreationDate.ToString("dd/MM/yyyy HH:mm:ss"))
                            ' LogType is parsed as Int32, so a non-numeric value throws and aborts
                            ' the batch. For example, "3" is written as <logtype>3</logtype>.
                            _text.AppendFormat("<logtype>{0}</logtype>", System.Int32.Parse(_obj.LogType))
                            _text.AppendFormat("<message>{0}</message>", _obj.Message)
                            _text.AppendFormat("<modubita>{0}</modubita>", _obj.ModuBita)
                            _text.AppendFormat("<formbita>{0}</formbita>", _obj.FormBita)
                            _text.AppendFormat("<elmtbita>{0}</elmtbita>", _obj.ElmtBita)
                            _text.AppendFormat("<version>{0}</version>", _obj.Version)
                            _text.AppendFormat("<usrname>{0}</usrname>", _obj.UsrNameBita)
                            _text.AppendFormat("<projectid>{0}</projectid>", _obj.ProjectId)
                            _text.AppendFormat("<license>{0}</license>", _obj.License)
                        Next

                        'comprimir y convertir en cadena base 64
                        result = Convert.ToBase64String(CLS_GZip.CompressString(_text.ToString()))
                    End If
                End If

                Return result

            Catch ex As Exception
                Throw New Exception($"Ocurrió un error al analizar el resumen. {ex.Message}", ex)
            End Try
        End Function

        ''' <summary>
        ''' Rows whose Id the service did not return get Attempts set to 1; returned rows keep their
        ''' current Attempts. gw.UpdateSentAttempt then writes the whole table. For example, with
        ''' batch Ids 5, 6 and 7 and a reply of {5, 7}, only row 6 gets Attempts = 1, and a Nothing
        ''' reply marks every row.
        ''' </summary>
        Private Sub UpdateBitacoras(Summary As DataTable, BitacorasIds() As Integer)
            Try
                For Each _row As DataRow In Summary.Rows
                    'se completó el intento exitosamente. Si el elemento no pertenece a los procesados
                    'entonces solo adicionarle un intento
                    If IsNothing(BitacorasIds) OrElse Not BitacorasIds.Contains(CType(_row("Id"), Integer)) Then
                        _row("Attempts") = 1
                    End If
                Next

                gw.UpdateSentAttempt(Summary)

            Catch ex As Exception
                Throw New Exception($"Ocurrió un error al actualizar los intentos. {ex.Message}", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reached only when the loop in SendStatistics ends without an early Return.
        ''' </summary>
        Private Sub CleanSentData()
            gw.CleanSent()
        End Sub

    End Class
End Namespace
