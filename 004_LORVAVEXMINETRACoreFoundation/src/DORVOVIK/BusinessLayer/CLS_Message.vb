Imports eMessageType = LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo.eMessageType
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace DORVOVIK.BusinessLayer
''' <summary>
''' Gestiona toda la logica relacionada con los mensajes
''' </summary>
Public Class CLS_Message

    Dim _DL As New DataLayer.CLS_Message
    ''' <summary> Obtiene ó establece la cadena de conexión a la base de datos</summary>
    Public Property ConnectionString() As String
        Get
            Return _DL.ConnectionString
        End Get
        Set(ByVal value As String)
            _DL.ConnectionString = value
        End Set
    End Property

    ''' <summary> Retorna la cantidad de mensajes sin leer para un usuario determinado </summary>
    '''     <returns>Retorna la cantidad de mensajes sin leer para un usuario determinado</returns>    
    Function GetNewMessageCount(UserId As Integer) As Integer
        Return _DL.GetNewMessageCount(UserId)
    End Function
    ''' <summary> Retorna la cantidad de banderas sin leer para un usuario determinado </summary>
    '''     <returns>Retorna la cantidad de banderas sin leer para un usuario determinado</returns>    
    Function GetNewFlagsCount(UserId As Integer) As Integer
        Return _DL.GetNewFlagsCount(UserId)
    End Function
    ''' <summary> Retorna la lista de banderas sin leer de un usuario </summary>
    '''     <returns>Retorna la lista de banderas sin leer de un usuario</returns>    
    Function GetNewFlags(UserId As Integer) As List(Of CLS_MessageInfo)
        Return _DL.GetNewFlags(UserId)
    End Function
    ''' <summary> Retorna el mensaje a partir del Id del mensaje </summary>
    '''     <returns>Retorna el mensaje a partir del Id del mensaje</returns>    
    Function GetMessage(Id As Integer) As CLS_MessageInfo
        Return _DL.GetMessage(Id)
    End Function
    ''' <summary> Obtiene la lista de mensajes para un usuario determinado </summary>
    '''     <returns>Obtiene la lista de mensajes para un usuario determinado</returns>    
    Function GetAllMessageByUser(UserId As Integer) As DataTable
        Return _DL.GetAllMessageByUser(UserId)
    End Function
    ''' <summary> Obtiene la lista de banderas para un usuario determinado </summary>
    '''     <returns>Obtiene la lista de Banderas para un usuario determinado</returns>    
    Function GetAllFlagsByUser(UserId As Integer) As DataTable
        Return _DL.GetAllFlagsByUser(UserId)
    End Function
    ''' <summary> Guadar la notificación </summary>
    '''     <returns>Retorna el identificador de la notificación creada</returns>    
    Function Save(ByVal MessageInfo As CLS_MessageInfo) As Integer
        If MessageInfo IsNot Nothing Then
            If ConfigurationIsValid(MessageInfo) Then
                ' Id 0 means insert; any other value, including a negative one, goes to Update.
                If MessageInfo.Id = 0 Then 'Nueva Notificacion
                    Dim id As Integer = _DL.Insert(MessageInfo)
                    ' If the insert gives no positive id, control falls out of the function and it
                    ' returns 0.
                    If id > 0 Then
                        ' The confirmation id is the row's own id, which only exists after the
                        ' insert, so a second write stores it. Id is copied back onto MessageInfo
                        ' only in this branch.
                        If MessageInfo.NeedReadConfirmation Then
                            MessageInfo.Id = id
                            MessageInfo.IdConfirmationMessage = id
                            _DL.Update(MessageInfo)
                        End If
                        Return id
                    End If
                Else
                    _DL.Update(MessageInfo)
                    Return MessageInfo.Id
                End If
            End If
        Else
            Throw New Exception("No hay entidad que salvar")
        End If
    End Function
    ''' <summary> Envía notificación por correo </summary>
    '''     <returns>Inidca si se envió o no el correo</returns>    
    Function SendNotificationEmail(ByVal FlagInfo As CLS_MessageInfo, ByVal WelraviaConfigurationInfo As CLS_WelraviaConfigurationInfo) As Boolean
        If FlagInfo Is Nothing Then Throw New ArgumentNullException("La Notificación a enviar no es Válida")
        If WelraviaConfigurationInfo Is Nothing Then Throw New Exception("No existe la configuración de la aplicación")
        If FlagInfo.DestinationId > 0 Then
            Dim UserReceiverInfo = (New CLS_User With {.ConnectionString = Me.ConnectionString}).GetEntityObject(FlagInfo.DestinationId)
            With UserReceiverInfo
                If UserReceiverInfo IsNot Nothing Then
                    If CLS_Email.IsValidEmailAddress(.Email) AndAlso .UseMail Then
                        ' SmtpLogin is passed both as the login and as the sender address.
                        CLS_Email.SendNotificationEmail(WelraviaConfigurationInfo.SmtpServer, WelraviaConfigurationInfo.SmtpPort, WelraviaConfigurationInfo.SmtpLogin, WelraviaConfigurationInfo.SmtpPass, WelraviaConfigurationInfo.SmtpSSL, WelraviaConfigurationInfo.SmtpLogin, .Email, FlagInfo.ScheduleCode, FlagInfo.Asunto, FlagInfo.Message, FlagInfo.InitialDate, FlagInfo.FinalDate, FlagInfo.Ubicacion)
                        Return True
                    End If
                End If
            End With
        End If
    End Function
    ''' <summary> Obtiene la lista de mensajes filtrado por mensaje o por usuario </summary>
    '''     <returns>Obtiene la lista de mensajes filtrado por mensaje o por usuario</returns>    
    Function FindBy(ByVal MessageInfo As CLS_MessageInfo) As List(Of CLS_MessageInfo)
        Return _DL.FindBy(MessageInfo)
    End Function
    ''' <summary> Valida que la notificación tenga los datos necesarios para enviar </summary>
    '''     <returns>Retorna verdadero si la notificación tiene los datos necesarios para enviar</returns>    
    Function ConfigurationIsValid(ByVal MessageInfo As CLS_MessageInfo) As Boolean
        Try
            If MessageInfo IsNot Nothing Then
                With MessageInfo
                    If .DestinationId <= 0 Then Throw New Exception("No hay destinatario de la notificación")
                    ' Email notifications need HTMLField and Asunto. All other types need Message
                    ' instead.
                    If .MessageType = eMessageType.Email Then
                        If String.IsNullOrEmpty(.HTMLField) Then Throw New Exception("No hay contenido para la notificación")
                        If String.IsNullOrEmpty(.Asunto) Then Throw New Exception("No hay asunto para el correo")
                    Else
                        If String.IsNullOrEmpty(.Message) Then Throw New Exception("No hay contenido para la notificación")
                    End If
                    If .SenderId <= 0 Then Throw New Exception("No hay remitente de la notificación")
                    If String.IsNullOrEmpty(.SenderName) Then Throw New Exception("No hay nombre del remitente")
                    If .MessageType = eMessageType.Flag Then
                        ' Dates before 1950-01-01, including an unset Date (year 1), count as
                        ' missing.
                        If .InitialDate < New Date(1950, 1, 1) Then Throw New Exception("No hay fecha inicial válida")
                        If .FinalDate < New Date(1950, 1, 1) Then Throw New Exception("No hay fecha final válida")
                        ' This corrects an inverted range instead of rejecting it. For example,
                        ' InitialDate 10:00 and FinalDate 09:00 become 10:00 to 10:30. It changes
                        ' the passed-in object.
                        If .InitialDate > .FinalDate Then .FinalDate = .InitialDate.AddMinutes(30)
                    End If
                End With
                Return True
            Else
                Throw New Exception("No hay Notificación para validar")
            End If
        Catch ex As Exception
            Console.WriteLine("No se puede salvar la notificación {0}", ex.Message)
            Throw New Exception(String.Format("No se puede salvar la notificación {0}", ex.Message))
        End Try
    End Function
    ''' <summary> Elimija la Notificación de la lista de Notificaciones </summary>
    '''     <returns>Retorna el identificador de la Notificación</returns>    
    Function Delete(MessageId As Integer) As Integer
        Return _DL.Delete(MessageId)
    End Function
    ''' <summary> Obtiene las Banderas creadas a un Usuario </summary>
    '''     <returns>Retorna las banderas creadas a un Usuario</returns>    
    Function GetFlagsByUser(UserId As Integer) As List(Of CLS_MessageInfo)
        Return _DL.GetFlagsByUser(UserId)
    End Function
    ''' <summary> Obtiene los correos enviados </summary>
    '''     <returns>Retorna los correos enviados</returns>    
    Function GetAllSendedMessageByUser(SenderId As Integer) As DataTable
        Return _DL.GetAllSendedMessageByUser(SenderId)
    End Function
    ''' <summary> Devulve una notificación a su estado de no leído </summary>
    '''     <returns>Retorna el identidicador de la notificación</returns>    
    Function SetNotReaded(Id As Integer) As Integer
        Return _DL.SetNotReaded(Id)
    End Function
    ''' <summary> Elimina todos los mensajes </summary>
    Sub DeleteAllMessage()
        _DL.DeleteAllMessage()
    End Sub
    ''' <summary> Elimina un mensaje enviado </summary>
    '''     <returns>Retorna el identidicador de la notificación</returns>    
    Function DeleteSendedMail(Id As Integer) As Integer
        Return _DL.DeleteSendedMail(Id)
    End Function
    ''' <summary>
    ''' SmtpPort arrives as text and CInt throws if it is not numeric. Any failure is rethrown
    ''' keeping only the message, so the call returns True or throws.
    ''' </summary>
    Function SendByMail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpLogin As String, ByVal SmtpPass As String, ByVal StrFrom As String, ByVal DisplayNameFrom As String, _
                      ByVal StrTo As List(Of String), ByVal StrSubject As String, ByVal StrMessage As String, ByVal HighPriority As Boolean, ByVal UseHTML As Boolean, _
                      ByVal AttachFileList As List(Of String), EnableSSL As Boolean) As Boolean
        Try
            CLS_Email.SendEmailMessage(SmtpServer, CInt(SmtpPort), SmtpLogin, SmtpPass, StrFrom, DisplayNameFrom, StrTo, StrSubject, StrMessage, HighPriority, UseHTML, AttachFileList, EnableSSL)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
End Namespace
