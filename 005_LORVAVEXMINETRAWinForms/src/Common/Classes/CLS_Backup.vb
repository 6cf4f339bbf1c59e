' Runs database backups and restores through CLS_Project, reading the server, credentials and
' database names from CONFIG. A backup goes ahead only when BackupCanBeDone approves it, and then
' either after the user confirms or silently, depending on the overload. Every method catches its
' own exceptions, writes them to the event log as Error entries and shows them in a message box,
' so callers see only the Boolean result.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Common.Classes
Public Class CLS_Backup
    ''' <summary>
    ''' Returns True only when the check passes, the user answers Yes and BackupProject returns; a
    ''' No or a failed check leaves the default False.
    ''' </summary>
    Public Function ExecuteBackUp() As Boolean
        Try
            ' The same six values, in the same order, go to both the check and the backup.
            Dim Server As String = CONFIG.Server
            Dim User As String = CONFIG.Username
            Dim Pass As String = CONFIG.Password

            Dim Pass_FULL1 = CONFIG.DbPass
            Dim DbName = CONFIG.DbWelravia
            Dim CoreFoundation = CONFIG.DbSystem

            Dim objCLS_Project As New CLS_Project()
            ' The check comes before the prompt, so the user is not asked about a backup that
            ' cannot run.
            If objCLS_Project.BackupCanBeDone(Server, User, Pass, CoreFoundation, Pass_FULL1, DbName) Then
                If MessageBox.Show("¿ Desea respaldar la base de datos del sistema ?", "BDD System", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    objCLS_Project.BackupProject(Server, User, Pass, CoreFoundation, Pass_FULL1, DbName)
                    ' The result is set before the client configuration is read, so an error in
                    ' GetConfig or in the message still returns True.
                    ExecuteBackUp = True
                    Dim ClientConfig = New CLS_ClientConfiguration().GetConfig()
                    MessageBox.Show(String.Format("Si desea copiar los archivos re, fensan, dts y /o pp1 debe seleccionar ir al directorio de respaldos:{0}Abrir el Directorio de " &
                          "Respaldos del sistema:{0}Pulsar CTRL + C{0}Pegarlo en su destino", ClientConfig.BackupDirectory), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            ' If BackupCanBeDone or BackupProject throws, the result is still unset and the
            ' function returns False.
            Dim exMessage = String.Format("Ocurrió un error al intentar respaldar la base de datos de cada proyecto en el sistema: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(exMessage, CLS_EventLog.ErrorEventSource, EventLogEntryType.Error, CLS_EventLog.ErrorEventLogName)
            MessageBox.Show(exMessage)
        End Try
    End Function

    ''' <summary>
    ''' With Ask True this behaves like the parameterless overload; with Ask False it backs up
    ''' without any dialog.
    ''' </summary>
    Public Function ExecuteBackUp(Ask As Boolean) As Boolean
        Try
            Dim Server As String = CONFIG.Server
            Dim User As String = CONFIG.Username
            Dim Pass As String = CONFIG.Password

            Dim Pass_FULL1 = CONFIG.DbPass
            Dim DbName = CONFIG.DbWelravia
            Dim CoreFoundation = CONFIG.DbSystem

            Dim objCLS_Project As New CLS_Project()
            If objCLS_Project.BackupCanBeDone(Server, User, Pass, CoreFoundation, Pass_FULL1, DbName) Then
                If Ask Then
                    If MessageBox.Show("¿ Desea respaldar la base de datos del sistema ?", "BDD System", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        objCLS_Project.BackupProject(Server, User, Pass, CoreFoundation, Pass_FULL1, DbName)
                        ExecuteBackUp = True
                        Dim ClientConfig = New CLS_ClientConfiguration().GetConfig()
                        MessageBox.Show(String.Format("Si desea copiar los archivos re, fensan, dts y /o pp1 debe seleccionar ir al directorio de respaldos:{0}Abrir el Directorio de " &
                              "Respaldos del sistema:{0}Pulsar CTRL + C{0}Pegarlo en su destino", ClientConfig.BackupDirectory), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ' This path shows no confirmation and no backup-directory message.
                    objCLS_Project.BackupProject(Server, User, Pass, CoreFoundation, Pass_FULL1, DbName)
                    ExecuteBackUp = True
                    ' A silent backup leaves its only trace in the event log. The Information
                    ' entry goes to the same source and log as the errors and names the system
                    ' database and the Welravia database.
                    CLS_EventLog.WriteToEventLog("El Core Foundation " &
                                                 CoreFoundation &
                                                 ", " & DbName, CLS_EventLog.ErrorEventSource,
                                                 EventLogEntryType.Information, CLS_EventLog.ErrorEventLogName)
                End If

            End If
        Catch ex As Exception
            Dim exMessage = String.Format("Ocurrió un error al intentar respaldar la base de datos de cada proyecto en el sistema: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(exMessage, CLS_EventLog.ErrorEventSource, EventLogEntryType.Error, CLS_EventLog.ErrorEventLogName)
            MessageBox.Show(exMessage)
        End Try
    End Function

    ''' <summary>
    ''' Passes the database name, backup file and restore directory straight to RestoreBDD_SQL; True
    ''' means that call returned without throwing.
    ''' </summary>
    Public Function ExecuteRestore(ByVal nombreBase As String, ByVal archivoBAK As String, ByVal directRestauro As String) As Boolean
        Try
            Dim objCLS_Project As New CLS_Project()

            objCLS_Project.RestoreBDD_SQL(nombreBase, archivoBAK, directRestauro)
            Return True
        Catch ex As Exception
            Dim exMessage = String.Format("Ocurrió un error al intentar respaldar la base de datos de cada proyecto en el sistema: {0}", ex.Message)
            ' On failure the error is logged and shown like a backup error, and the function
            ' returns False.
            CLS_EventLog.WriteToEventLog(exMessage, CLS_EventLog.ErrorEventSource, EventLogEntryType.Error, CLS_EventLog.ErrorEventLogName)
            MessageBox.Show(exMessage)
        End Try
    End Function

End Class
End Namespace
