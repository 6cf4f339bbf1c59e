' Business-layer front for a log store: it writes log entries and reads reports, existence checks,
' space figures and cleanup through the data-layer object hr. The user-based PushBitacora
' overloads all funnel into the five-argument overload, which writes to hr and then to the
' statistics object b. Every write first checks for a marker file, and while that file exists
' nothing is written and 0 is returned. ConnectionString only configures hr, never b.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.EVRERA


Namespace Welravia.BusinessLayer

    Public Class CLS_Bitacora

        Private hr As New LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer.CLS_Bitacora()
        ''' <summary>
        ''' Second log sink fed only by the five-argument PushBitacora. This class never passes it a
        ''' connection string.
        ''' </summary>
        Private b As New LORVAVEX.MINETRA.CoreFoundation.Corp.BusinessLayer.CLS_BitacoraEstadisticas_BAL()

        ''' <summary>
        ''' Connection String del orígen de datos
        ''' </summary>
        ''' <value>Connection String del orígen de datos</value>
        ''' <returns>Connection String del orígen de datos</returns>
        Public Property ConnectionString As String
            Get
                Return hr.ConnectionString
            End Get
            Set(ByVal value As String)
                hr.ConnectionString = value
            End Set
        End Property

        <Obsolete("Función obsoleta")>
        Public Overloads Function PushBitacora(ByVal UserId As Integer, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String, ByVal StationName As String) As Integer
            ' A marker file turns logging off, so the call returns 0 without touching the store.
            If CheckDeactivateLog Then Return 0
            Return hr.PushBitacora(UserId, LogType, LogMessage, StationName)
        End Function

        <Obsolete("Función obsoleta")>
        Public Overloads Function PushBitacora(ByVal UserId As Integer, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String) As Integer
            If CheckDeactivateLog() Then Return 0

            ' The station name comes from the local machine's name.
            Return hr.PushBitacora(UserId, LogType, LogMessage, SystemInformation.ComputerName)

        End Function

        Public Overloads Function PushBitacora(ByVal User As LORVAVEX.EVRERA.Classes.CLS_USUARIO, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String, ByVal formName As String, ByVal element As CLS_OptionTypeInfo.eMinetraElement) As Integer
            If CheckDeactivateLog Then Return 0
            ' The result of this call is what the method returns. Whatever b.PushBitacora returns
            ' is discarded.
            Dim res As Integer = hr.PushBitacora(User, LogType, LogMessage, SystemInformation.ComputerName, LORVAVEX.EVRERA.GLOBAL.SateliteProductName, formName, element, LORVAVEX.Corp.GLOBAL.PROD_ID)
            ' A numeric project code is converted to an integer, and anything else is sent as 0.
            ' For example, "12" becomes 12 and "ABC" becomes 0.
            b.PushBitacora(User, LogType, LogMessage, formName, element, CInt(If(IsNumeric(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode), LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode, 0)))
            Return res
        End Function

        Public Overloads Function PushBitacora(ByVal User As LORVAVEX.EVRERA.Classes.CLS_USUARIO, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String, ByVal element As CLS_OptionTypeInfo.eMinetraElement) As Integer
            ' The form name is sent as an empty string.
            Return PushBitacora(User, LogType, LogMessage, String.Empty, element)
        End Function

        Public Overloads Function PushBitacora(ByVal User As LORVAVEX.EVRERA.Classes.CLS_USUARIO, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String, ByVal formName As String) As Integer
            ' Nothing becomes the default value of the element type.
            Return PushBitacora(User, LogType, LogMessage, formName, Nothing)
        End Function

        Public Overloads Function PushBitacora(ByVal User As LORVAVEX.EVRERA.Classes.CLS_USUARIO, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String) As Integer
            ' Both the form name and the element are left empty or default, and the marker-file
            ' check still applies.
            Return PushBitacora(User, LogType, LogMessage, String.Empty, Nothing)
        End Function

        Public Function GetSimpleReport(ByVal InitialDate As Date, ByVal FinalDate As Date) As DataTable
            Return hr.GetSimpleReport(InitialDate, FinalDate)
        End Function

        Public Function GetSimpleReport(ByVal InitialDate As Date, ByVal FinalDate As Date, ByVal UserId As String) As DataTable
            Return hr.GetSimpleReport(InitialDate, FinalDate, UserId)
        End Function

        Public Function ExisteEnBitacora(ByVal InitialDate As Date, ByVal FinalDate As Date, ByVal TipoBitacora As CLS_BitacoraInfo.eType) As Boolean
            Return hr.ExisteEnBitacora(InitialDate, FinalDate, TipoBitacora)
        End Function

        ''' <summary>
        ''' Obtiene los registros de la bitácora
        ''' </summary>
        ''' <param name="InitialDate">Fecha inicial a buscar (comienzo del día)</param>
        ''' <param name="FinalDate">Fecha final a buscar (fin de día)</param>
        ''' <param name="TipoBitacora">Tipo de bitácora a buscar</param>
        Public Function GetBitacora(ByVal InitialDate As Date, ByVal FinalDate As Date, ByVal TipoBitacora As CLS_BitacoraInfo.eType, ByVal Mensaje As String) As System.Collections.Generic.List(Of CLS_BitacoraInfo)
            Return hr.GetBitacora(InitialDate, FinalDate, TipoBitacora, Mensaje)
        End Function

        ''' <summary>
        ''' Dias is passed on unchanged, and the size calculation happens in hr.
        ''' </summary>
        Function SpaceUsed(ByVal Dias As Integer) As Single
            Return hr.SpaceUsed(Dias)
        End Function

        ''' <summary>
        ''' Dias is passed on unchanged, and hr decides which entries to remove.
        ''' </summary>
        Function CleanBitacora(ByVal Dias As Integer) As Boolean
            Return hr.CleanBitacora(Dias)
        End Function

        ''' <summary>
        ''' The check runs again on every write and nothing is cached. Creating or deleting the file
        ''' switches logging on or off while the program runs.
        ''' </summary>
        Private Function CheckDeactivateLog()
            Return IO.File.Exists("C:\Windows\MinetraCore.ini")
        End Function

    End Class

End Namespace
