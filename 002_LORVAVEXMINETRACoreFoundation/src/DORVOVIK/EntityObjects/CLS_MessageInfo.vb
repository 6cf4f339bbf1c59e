' Holds one message record as plain properties, with enums for its kind and read state and a
' nested FieldName class of string constants. No logic runs here; each constant pairs with a
' property only by sharing its name. Several enum members are aliases of others, so two names can
' stand for one stored value.
Namespace DORVOVIK.EntityObjects
    Public Class CLS_MessageInfo
#Region "Enums"
        ''' <summary>
        ''' Message is 0, Flag 1 and Email 2; Notification also takes 0, so once a value is set the
        ''' two cannot be told apart, and turning 0 into text may give either name.
        ''' </summary>
        Public Enum eMessageType
            Message
            Flag
            Email
            ''' <summary>A schedule notice (CLS_ScheduleAppointment) is a plain message; inferred from its use.</summary>
            Notification = Message
        End Enum
        ''' <summary>
        ''' Only two values exist: 0 for Read, Readed, Cancelado and Unknow, and 1 for New,
        ''' NeedReadConfirmation and Creado, so a test against any one name matches all of its
        ''' aliases.
        ''' </summary>
        Public Enum eStatus
            Read
            [New]
            ''' <summary>Names the data layer (DORVOVIK CLS_Message) stores the two states under.</summary>
            Readed = Read
            NeedReadConfirmation = [New]
            ''' <summary>Schedule notices: created ones wait to be read, cancelled ones count as read. Inferred from CLS_ScheduleAppointment.</summary>
            Creado = [New]
            Cancelado = Read
            ''' <summary>The read state as 005's message viewer (xPWC260010, MarkMessageAsRead) names it.</summary>
            Unknow = Read
        End Enum
#End Region
        ''' <summary>
        ''' Constants match property names, with two exceptions: NeedReadConfirmation pairs with
        ''' RequireConfirmation, and Message has no single constant.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Type As String = "MTIPO__77"
            Public Const Status As String = "MSTATUS77"
            Public Const DestinationId As String = "MCVEDES77"
            Public Const SenderName As String = "MNOMORI77"
            Public Const CreationDate As String = "MFHACAP77"
            Public Const CreationHour As String = "MHRACAP77"
            Public Const InitialDate As String = "MFHAINI77"
            Public Const FinalDate As String = "MFHAFIN77"
            ''' <summary>
            ''' Five line fields stand against one Message property, and nothing in this class
            ''' splits or joins them.
            ''' </summary>
            Public Const MessageLine1 As String = "MLINEA177"
            Public Const MessageLine2 As String = "MLINEA277"
            Public Const MessageLine3 As String = "MLINEA377"
            Public Const MessageLine4 As String = "MLINEA477"
            Public Const MessageLine5 As String = "MLINEA577"
            Public Const SenderId As String = "MSENDER77"
            Public Const RequireConfirmation As String = "MCONFIRM77"
            Public Const Asunto As String = "mAsunto"
            Public Const Ubicacion As String = "mUbicacion"
            Public Const ScheduleCode As String = "ScheduleCode"
            Public Const ActivityId As String = "ActivityId"
            Public Const HTMLField As String = "HTMLField"
            Public Const IdConfirmationMessage As String = "MCIDCONFIRM77"
            Public Const DestinoMails As String = "DestinoMails"
            Public Const IdHelp1 As String = "IdHelp1"
            Public Const IdHelp2 As String = "IdHelp2"
            Public Const IdHelp3 As String = "IdHelp3"
            Public Const Ayuda1 As String = "Ayuda1"
            Public Const Ayuda2 As String = "Ayuda2"
            Public Const Ayuda3 As String = "Ayuda3"
            Public Const InitialHour As String = "MHORAINI"
        End Class
        Public Property Id As Integer
        Public Property MessageType As eMessageType
        ''' <summary>
        ''' Left unset, Status is 0 and so reads as Read rather than New.
        ''' </summary>
        Public Property Status As eStatus
        Public Property DestinationId As Integer
        Public Property SenderName As String
        ''' <summary>
        ''' Unset dates stay DateTime.MinValue; the creation and start times are kept apart as
        ''' strings in CreationHour and InitialHour.
        ''' </summary>
        Public Property CreationDate As DateTime
        Public Property CreationHour As String
        Public Property InitialDate As DateTime
        Public Property FinalDate As DateTime
        ''' <summary>
        ''' String properties here have no initializer and start as Nothing.
        ''' </summary>
        Public Property Message As String
        Public Property SenderId As Integer
        Public Property NeedReadConfirmation As Boolean
        Public Property Asunto As String
        Public Property Ubicacion As String
        Public Property ScheduleCode As String
        Public Property ActivityId As Integer
        Public Property HTMLField As String
        Public Property IdConfirmationMessage As Integer
        Public Property DestinoMails As String
        Public Property IdHelp1 As Integer
        Public Property IdHelp2 As Integer
        Public Property IdHelp3 As Integer
        Public Property Ayuda1 As String
        Public Property Ayuda2 As String
        Public Property Ayuda3 As String
        Public Property InitialHour As String
    End Class
End Namespace
