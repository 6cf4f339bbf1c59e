Namespace BusinessLayer
Public Class CLS_EventLog
    ''' <summary>The source and the log that WriteToEventLog uses by default.</summary>
    Public Const ErrorEventSource As String = "Minetra"
    Public Const ErrorEventLogName As String = "Application"
    ''' <summary>Log names passed as WriteToEventLog's LogName; every category goes to the default log.</summary>
    Public NotInheritable Class ErrorCategories
        Public Const Critical As String = ErrorEventLogName
    End Class

    ''' <summary>
    ''' Permite escribir un nuevo evento dentro del log del sistema de Windows
    ''' </summary>
    ''' <param name="Entry">Contenido del mensaje</param>
    ''' <param name="AppName">Proceso o aplicacion que genera el log</param>
    ''' <param name="EventType">Tipo de log</param>
    ''' <param name="LogName">Tipo de log indica</param>
    ''' <returns></returns>
    Public Shared Function WriteToEventLog(ByVal Entry As String,
                                           Optional ByVal AppName As String = "Minetra",
                                           Optional ByVal EventType As EventLogEntryType = EventLogEntryType.Information,
                                           Optional ByVal LogName As String = "Application") As Boolean


        Dim objEventLog As New EventLog()

        ' Checking and registering a source needs rights to the event log registry. Any failure
        ' here returns False instead of throwing.
        Try
            'Register the App as an Event Source
            If Not EventLog.SourceExists(AppName) Then


                ' The source is tied to LogName only when it is first created.
                EventLog.CreateEventSource(AppName, LogName)

            End If

            objEventLog.Source = AppName

            'WriteEntry is overloaded; this is one
            'of 10 ways to call it
            objEventLog.WriteEntry(Entry, EventType)

            Return True
        Catch ex As System.Exception
            Return False
        Finally
            'Explicitly call Dispose when done with the component
            objEventLog.Dispose()
        End Try

    End Function

    Public Shared Sub AppendToLogFile(ByVal Message As String)

        ' The folder is relative to the current directory, which may differ from the program's
        ' folder.
        Dim oPath As String = System.IO.Path.Combine(Environment.CurrentDirectory, "Log")

        If Not System.IO.Directory.Exists(oPath) Then
            System.IO.Directory.CreateDirectory(oPath)
        End If

        ' The date in the name gives one file per day.
        Dim oFileName As String = System.IO.Path.Combine(oPath, String.Format("{0}_{1}.log", System.IO.Path.GetFileName(oPath), Date.Now.ToString("yyyyMMdd")))

        Dim oFileLog As IO.StreamWriter

        ' Each call opens the file, writes one timestamped line and closes it again.
        If Not System.IO.File.Exists(oFileName) Then
            oFileLog = System.IO.File.CreateText(oFileName)
        Else
            oFileLog = System.IO.File.AppendText(oFileName)
        End If

        oFileLog.WriteLine(String.Format("{0}:{1}", Date.Now.ToString, Message))
        oFileLog.Flush()
        oFileLog.Close()

    End Sub
    ''' <summary>
    ''' Same as above, but in the given folder, which is created if missing.
    ''' </summary>
    Public Shared Sub AppendToLogFile(ByVal Message As String, ByVal Path As String)

        Dim oPath As String = Path

        If Not System.IO.Directory.Exists(oPath) Then
            System.IO.Directory.CreateDirectory(oPath)
        End If

        Dim oFileName As String = System.IO.Path.Combine(oPath, String.Format("{0}_{1}.log", System.IO.Path.GetFileName(oPath), Date.Now.ToString("yyyyMMdd")))

        Dim oFileLog As IO.StreamWriter

        If Not System.IO.File.Exists(oFileName) Then
            oFileLog = System.IO.File.CreateText(oFileName)
        Else
            oFileLog = System.IO.File.AppendText(oFileName)
        End If

        oFileLog.WriteLine(String.Format("{0}:{1}", Date.Now.ToString, Message))
        oFileLog.Flush()
        oFileLog.Close()
    End Sub
End Class
End Namespace
