' Handles hotel operations for a remote integration. Lookups and the help table go straight to
' CLS_HotelDAL, while the connection check and company replication send text messages through
' CLS_Sockets.SimpleMessage to a hotel's Server and Port, and accept only an exact reply of "OK"
' followed by ChrW(20). ReplicateCompany sends two frames built by CLS_HotelCompanyBAL, first the
' est frame and then the cia frame, and runs each through AvoidInvalidCharacters before sending
' it. Progress and results are written into the caller's HotelConfig.ConnectionStatus.
' ReplicationProcessIsCorrect goes through the hotels that FindBy returns, checks each one's
' replication report for the previous day, and emails that hotel's administrators when the report
' is missing or flagged with an error.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Text

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Clase de acceso a negocio de operaciones con hoteles en la integración con procnas remoto
    ''' </summary>
    Public Class CLS_HotelBAL

        Public Const BookName As String = "CRM_Hotels"

        ''' <summary>
        ''' Busca hoteles con la configuración que sea cargada como parámetro
        ''' </summary>
        Public Shared Function FindBy(ByVal HotelConfig As CLS_HotelInfo) As List(Of CLS_HotelInfo)
            Return CLS_HotelDAL.FindBy(HotelConfig)
        End Function

        ''' <summary>
        ''' Verifica la conexión con hotel
        ''' </summary>
        Public Shared Sub VerifyConnection(ByVal HotelConfig As CLS_HotelInfo)
            ' Every failure in this method, including a missing configuration, reaches the Catch
            ' below and is rethrown with the same prefix, so callers see a single message format.
            Try
                If HotelConfig IsNot Nothing Then
                    With HotelConfig
                        ' Set before the socket call so the status shows the check in progress; if
                        ' SimpleMessage throws, the status keeps this value because the Catch does
                        ' not update it.
                        .ConnectionStatus = "Verificando conexión..."
                        ' The probe is "!", then ChrW(20), then the text; unlike the replication
                        ' frames, the ChrW(20) comes right after the "!" rather than at the end.
                        Dim CiaTabChain As String = String.Format("!{0}Verifica Conexión", ChrW(20))
                        Dim CiaTabResponse As String = String.Format("OK{0}", ChrW(20))
                        Dim ResponseChain As String = CLS_Sockets.SimpleMessage(.Server, .Port, CiaTabChain)
                        ' A failed check is reported through ConnectionStatus and does not throw;
                        ' any reply other than exactly "OK" & ChrW(20), even with extra trailing
                        ' characters, counts as a failure.
                        If Not String.IsNullOrEmpty(ResponseChain) AndAlso ResponseChain = CiaTabResponse Then
                            .ConnectionStatus = "Conexión exitosa"
                        Else
                            .ConnectionStatus = "No fue posible establecer la conexión"
                        End If

                    End With
                Else
                    Throw New Exception("No se proporciono la configuración de hotel")
                End If
            Catch ex As Exception
                Dim ErrorMessage As String = String.Format("Error al verificar la conexión con hotel --> {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                ' The new Exception carries only the message text, not the original exception or
                ' its stack trace.
                Throw New Exception(ErrorMessage)
            End Try
        End Sub

        ''' <summary>
        ''' Replica la empresa proporcionada en el hotel indicado
        ''' </summary>
        Public Shared Function ReplicateCompany(ByVal HotelConfig As CLS_HotelInfo, ByVal Company As CLS_HotelCompanyInfo) As Boolean
            Try
                If HotelConfig IsNot Nothing Then
                    With HotelConfig
                        .ConnectionStatus = "Guardando datos de Empresa..."
                        ' Frame order matters: the est frame is sent and acknowledged before the
                        ' cia frame is built, so a rejected est frame stops the method before any
                        ' cia data is sent.
                        Dim CiaTabChain As String = CLS_HotelCompanyBAL.GetTabEstChain(Company)
                        Dim CiaTabResponse As String

                        'Replicación de tablas est
                        CiaTabChain = AvoidInvalidCharacters(CiaTabChain)
                        CiaTabResponse = String.Format("OK{0}", ChrW(20))
                        Dim ResponseChain As String = CLS_Sockets.SimpleMessage(.Server, .Port, 15000, CiaTabChain)

                        ' An empty reply or any reply other than "OK" & ChrW(20) throws with the
                        ' hotel name; the Catch then adds its own prefix, so the message ends up
                        ' wrapped twice.
                        If String.IsNullOrEmpty(ResponseChain) OrElse Not ResponseChain = CiaTabResponse Then
                            Throw New Exception(String.Format("No se logró transferir los datos de la empresa al hotel --> {0}", .Name))
                        End If

                        ' Blocks the calling thread for one second between the two frames.
                        System.Threading.Thread.Sleep(1000)

                        'Replicación de tablas cia
                        CiaTabChain = CLS_HotelCompanyBAL.GetTabCiaChain(Company)
                        CiaTabChain = AvoidInvalidCharacters(CiaTabChain)
                        CiaTabResponse = String.Format("OK{0}", ChrW(20))
                        ResponseChain = CLS_Sockets.SimpleMessage(.Server, .Port, 15000, CiaTabChain)

                        If String.IsNullOrEmpty(ResponseChain) OrElse Not ResponseChain = CiaTabResponse Then
                            Throw New Exception(String.Format("No se logró transferir los datos de la empresa al hotel --> {0}", .Name))
                        End If

                        ' True is the only value this method returns; every failure is signalled
                        ' by an exception, so callers must catch rather than test for False.
                        Return True

                    End With
                Else
                    Throw New Exception("No se proporciono la configuración de hotel")
                End If
            Catch ex As Exception
                Dim ErrorMessage As String = String.Format("Error al replicar una empresa en un hotel --> {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try
        End Function

        ''' <summary>
        ''' Reemplaza los caracteres inválidos para los SP en los hoteles
        ''' </summary>
        Public Shared Function AvoidInvalidCharacters(ByVal OriginalChain As String) As String
            Try
                ' The calls are nested, so the innermost one runs first: Ñ becomes ñ, then each
                ' accented vowel loses its accent. For example "ÑANDÚ Peña" becomes "ñANDU Peña";
                ' the lowercase ñ passes through unchanged.
                Dim ValidChain As String = Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace( _
                                            Replace(OriginalChain, "Ñ", "ñ" _
                                                    ), "á", "a" _
                                                    ), "é", "e" _
                                                    ), "í", "i" _
                                                    ), "ó", "o" _
                                                    ), "ú", "u" _
                                                    ), "Á", "A" _
                                                    ), "É", "E" _
                                                    ), "Í", "I" _
                                                    ), "Ó", "O" _
                                                    ), "Ú", "U" _
                                                    ), "ü", "u" _
                                                    )
                Return ValidChain
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al tratar de limpiar el rango de caracteres inválidos en la cadena --> {0}", ex.Message))
                Throw New Exception(String.Format("Error al tratar de limpiar el rango de caracteres inválidos en la cadena --> {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Obtiene una tabla con información que puede ser utilizada para los recursos de ayuda simple
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_HotelDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Returns False if any hotel lacks a usable report for the previous day, and True
        ''' otherwise, including when FindBy returns Nothing or an empty list.
        ''' </summary>
        Public Shared Function ReplicationProcessIsCorrect() As Boolean
            Try
                Dim HotelList As List(Of CLS_HotelInfo) = FindBy(New CLS_HotelInfo)
                Dim AllCorrect As Boolean = True
                If HotelList IsNot Nothing AndAlso HotelList.Count > 0 Then
                    For Each Hotel As CLS_HotelInfo In HotelList
                        ' Para cada hotel se verificará si el último proceso de replicación se haya ejecutado en el día anterior
                        ' Si no se cuenta con un reporte o el reporte se guardó con algún error, se enviará notificación por correo electrónico
                        Dim ProcessDate As Date = DateAdd(DateInterval.Day, -1, Now)
                        Dim ReportList As List(Of CLS_ReplicationReportInfo) = CLS_ReplicationReportDAL.FindBy(New CLS_ReplicationReportInfo With {.HotelId = Hotel.Id, .ProcessDate = ProcessDate})
                        ' The notification settings are loaded once per hotel, inside the loop,
                        ' whether or not an email is needed.
                        Dim NotifyBL As New Welravia.BusinessLayer.CLS_ClientConfiguration
                        Dim NotifyConfig As Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = NotifyBL.GetConfig
                        ' Only the first report in the list is examined; for example, a list whose
                        ' first report has HasError set fails even if a later report is clean.
                        If ReportList Is Nothing OrElse ReportList.Count = 0 OrElse ReportList.Item(0).HasError Then
                            AllCorrect = False
                            Dim Subject As String = String.Format("Verificación remota de procnas --> {0}", Hotel.Name)
                            Dim Body As String = String.Format("No se logró realizar una replicación en el día {0}", ProcessDate.ToShortDateString)
                            ' Several administrator addresses may be given separated by ";". Empty
                            ' pieces, such as the one after a trailing ";", are skipped, and each
                            ' address is trimmed before it is validated and used.
                            Dim Accounts() As String = Split(Hotel.EmailHotelAdministrator, ";")
                            For Each Account As String In Accounts
                                If Not String.IsNullOrEmpty(Account) Then
                                    If CLS_Email.IsValidEmailAddress(Account.Trim) Then
                                        With NotifyConfig
                                            Try
                                                'Se envía el correo electrónico en caso de que la información sea válida
                                                CLS_Email.SendEmailMessage(.SmtpServer, .SmtpPort, .SmtpLogin, .SmtpPass, .SmtpLogin, "", Account.Trim, Subject, Body)
                                            Catch ex As Exception
                                                ' A failed send is only written to the event log,
                                                ' with the password masked. It neither stops the
                                                ' loop over the remaining addresses nor changes
                                                ' AllCorrect.
                                                Dim ExceptionBuilder As New StringBuilder("Error al tratar de enviar el correo electrónico")
                                                ExceptionBuilder.Append(String.Format(vbCrLf & "SmtpServer = '{0}' " & vbCrLf & "SmtpPort = '{1}' " & vbCrLf & "SmtpLogin = '{2}'", .SmtpServer, .SmtpPort, .SmtpLogin))
                                                ExceptionBuilder.Append(String.Format(vbCrLf & "SmtpPass = '{0}' " & vbCrLf & "FromName = '{1}' " & vbCrLf & "FromEmail = '{2}'", "********", "", .SmtpLogin))
                                                ExceptionBuilder.Append(String.Format(vbCrLf & "Subject = '{0}' " & vbCrLf & "Body = '{1}' " & vbCrLf & "ToEmail = '{2}'", Subject, Body, Account.Trim))
                                                ExceptionBuilder.Append(String.Format(vbCrLf & "ErrorMessage = '{0}' " & vbCrLf & "StackTrace = '{1}'", ex.Message, ex.StackTrace))
                                                CLS_EventLog.WriteToEventLog(ExceptionBuilder.ToString, "", EventLogEntryType.Error, "")
                                            End Try
                                        End With
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
                Return AllCorrect
            Catch ex As Exception
                Throw New Exception(String.Format("Error al tratar de verificar el proceso de replicación --> {0}", ex.Message))
            End Try
        End Function

    End Class

End Namespace
