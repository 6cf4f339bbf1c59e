' Describes one scheduled activity as a flat set of properties, with FieldName giving the
' eb_schedule_activity column for each property and eStatus naming its state. Initializers fill in
' the defaults that each new instance starts with: the current login as assigned user and
' supervisor, today's midnight as start date and the current moment as modification date. Dates
' without an initializer stay at DateTime.MinValue and several strings stay Nothing, so code that
' reads them must allow for both.
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ScheduleAppointmentInfo

#Region " Campos de la tabla eb_Schdeule_Acitvity "

        Protected m_Id As Long

        ''' <summary>
        ''' Values 0 to 4 are the English states, and PROGRAMADA, EJECUTADA, CANCELADA and Available
        ''' are aliases that share those numbers. A stored 1 therefore converts to Programmed and
        ''' PROGRAMADA alike, and ToString on a shared value may return either name, so compare by
        ''' value, not by name.
        ''' </summary>
        Public Enum eStatus
            [New] = 0
            Programmed = 1
            InCurse = 2
            Finished = 3
            Cancelled = 4
            ' The names CLS_ScheduleAppointment (004) decides by; REPROGRAMADA is a state of its own.
            PROGRAMADA = Programmed
            EJECUTADA = Finished
            CANCELADA = Cancelled
            ''' <summary>
            ''' The only alias with a number of its own, so a stored 5 falls outside any check that
            ''' covers only Programmed through Cancelled.
            ''' </summary>
            REPROGRAMADA = 5
            ' The default that the calendar window (005 xSCC130011) gives a row whose label names no activity: inferred, a new one.
            Available = [New]
        End Enum

#End Region

#Region " Propiedades mapeadas a la tabla eb_schedule_activity"

        ''' <summary>
        ''' Reads and writes m_Id, the Long stored under the column num_doc.
        ''' </summary>
        Public Property Id() As Long
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Long)
                m_Id = Value
            End Set
        End Property

        Public Property CreationDate As DateTime
        Public Property ActivityTypeName As String = String.Empty
        Public Property Comment As String = String.Empty
        ''' <summary>
        ''' gUsuario.Login is read once per instance as it is built. AssignedUser and Supervisor
        ''' therefore start with the same login and keep it even if the global user changes later.
        ''' </summary>
        Public Property AssignedUser As String = gUsuario.Login
        Public Property Supervisor As String = gUsuario.Login
        Public Property Help1 As String = String.Empty
        Public Property HelpId1 As Integer
        Public Property Help2 As String = String.Empty
        Public Property HelpId2 As Integer
        Public Property Help3 As String = String.Empty
        Public Property HelpId3 As Integer
        Public Property SubActivityTypeName As String = String.Empty
        Public Property HighPriority As String = "Normal"
        Public Property ModificationDate As DateTime = Now
        ''' <summary>
        ''' Today's date with the time cut to 00:00, unlike ModificationDate, which keeps the clock
        ''' time. Built at 14:35, StartDate reads that day at 00:00 and ModificationDate that day at
        ''' 14:35.
        ''' </summary>
        Public Property StartDate As DateTime = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
        Public Property ReprogDate As DateTime
        Public Property EstimatedDate As DateTime
        Public Property OriginalDate As DateTime
        Public Property EndDate As DateTime
        Public Property CancelationDate As DateTime
        Public Property StartHour As Integer
        Public Property StartMinute As Integer
        ''' <summary>
        ''' Defaults to 0, which is both New and Available.
        ''' </summary>
        Public Property StatusId As eStatus
        ''' <summary>
        ''' This string and those below it have no initializer and start as Nothing, unlike the
        ''' String.Empty defaults above.
        ''' </summary>
        Public Property ScheduleConfigCode As String
        Public Property Notify As Boolean
        Public Property Resultado As String
        Public Property Supervisor2 As String
        Public Property AsignadoPor As String
        Public Property Meta As String
        Public Property Enterado As String

        ' Campos Outlook para citas
        Public Property AllDay As Boolean = False
        Public Property Location As String = String.Empty
        Public Property PercentComplete As Integer = 0
        Public Property ReminderInfo As String = String.Empty
        Public Property Type As Integer = 0

#End Region

#Region " Nombre de campos en la tabla eb_schedule_activity "
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const CreationDate As String = "fha_alta"
            Public Const ActivityTypeName As String = "TipoActividad"
            Public Const Comment As String = "Comentario"
            Public Const AssignedUser As String = "UsuarioAsignado"
            Public Const Supervisor As String = "Supervisor"
            Public Const Help1 As String = "Ayuda1"
            Public Const HelpId1 As String = "IdHelp1"
            Public Const Help2 As String = "Ayuda2"
            Public Const HelpId2 As String = "IdHelp2"
            Public Const Help3 As String = "Ayuda3"
            Public Const HelpId3 As String = "IdHelp3"
            Public Const SubActivityTypeName As String = "SubTipoAct"
            Public Const HighPriority As String = "AltaPrioridad"
            Public Const ModificationDate As String = "FechaCambio"
            Public Const StartDate As String = "FechaInicio"
            Public Const ReprogDate As String = "FechaReprog"
            Public Const EstimatedDate As String = "FechaEstimada"
            Public Const OriginalDate As String = "FechaOriginal"
            Public Const EndDate As String = "FechaTerminacion"
            Public Const CancelationDate As String = "FechaCancelacion"
            Public Const StartHour As String = "HoraInicio"
            ''' <summary>
            ''' Named StartMinutes although the property is StartMinute, so look columns up by this
            ''' constant rather than by the property name.
            ''' </summary>
            Public Const StartMinutes As String = "MinutosInicio"
            Public Const StatusId As String = "Estatus"
            Public Const ScheduleConfigCode As String = "ScheduleConfigCode"
            Public Const Notify As String = "Notify"
            ''' <summary>
            ''' The Resultado property is stored in the column NoUsado1.
            ''' </summary>
            Public Const Resultado As String = "NoUsado1"
            Public Const Supervisor2 As String = "Supervisor2"
            Public Const AsignadoPor As String = "AsignadoPor"
            Public Const Meta As String = "Meta"
            Public Const Enterado As String = "Enterado"

            ' Campos Outlook para citas
            Public Const AllDay As String = "AllDay"
            Public Const Location As String = "Location"
            Public Const PercentComplete As String = "PercentComplete"
            Public Const ReminderInfo As String = "ReminderInfo"
            Public Const Type As String = "Type"
        End Class
#End Region


    End Class

End Namespace
