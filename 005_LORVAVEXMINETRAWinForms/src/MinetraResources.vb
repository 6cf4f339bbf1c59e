''' <summary>
''' The suite's text constants (LORVAVEX.MINETRA.Resources) that the CRM forms name: captions,
''' program messages and the event-log source and log they write to. Only the names the files use;
''' the log names are WriteToEventLog's own defaults.
''' </summary>
Namespace Global.LORVAVEX.MINETRA.Resources
    Public Module MinetraResources
        Public Const Text_CRC130010 As String = "Campañas"
        Public Const Message_Loading As String = "Cargando información..."
        Public Const MessageEventLogCombo As String = "Error al cargar la información: {0}"
        Public Const EventLogToProcesoWinEvent_ProcesoWing20CRM As String = "Minetra"
        Public Const EventLogNameWingMBM As String = "Application"
    End Module
End Namespace
