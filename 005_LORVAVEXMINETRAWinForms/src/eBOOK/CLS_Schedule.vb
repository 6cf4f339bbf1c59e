Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Namespace eBook
Public Class CLS_Schedule

    Public Sub ExecuteSchedule()

        Dim StrPath As String = Application.StartupPath

        If File.Exists(LORVAVEX.EVRERA.Funciones.mod_path_(StrPath) & "xBook.exe") Then

            Dim MyProcessStartInfo As New System.Diagnostics.ProcessStartInfo
            Dim MyProcess As New System.Diagnostics.Process
            Dim bitaco_ As New CLS_Bitacora


            ' The log entry is pushed before the process starts, so it is recorded even if the
            ' launch then fails.
            bitaco_.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_BitacoraInfo.eType.Process, "Carga Programación CDF")


            MyProcessStartInfo.FileName = LORVAVEX.EVRERA.Funciones.mod_path_(StrPath) & "xBook.exe"
            MyProcessStartInfo.WorkingDirectory = System.Environment.CurrentDirectory
            ' The arguments are the user ID and login joined by a comma, so ID 12 with login admin
            ' gives "12,admin".
            MyProcessStartInfo.Arguments = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID & "," & LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
            MyProcess.StartInfo = MyProcessStartInfo
            MyProcess.Start()
            ' Blocks the calling thread until the external program closes.
            MyProcess.WaitForExit()
            MyProcess.Dispose()

        Else
            MessageBox.Show("No existe el archivoxBook.exe", "Ayuda")
        End If
    End Sub

    Public Sub ExecuteSchedule(ScheduleConfigurationId As Integer)
        Dim ScheduleConfigurationInfo As CLS_ScheduleConfigInfo = New CLS_ScheduleConfigBAL().GetScheduleConfig(ScheduleConfigurationId)
        ExecuteSchedule(ScheduleConfigurationInfo)
    End Sub

    Public Sub ExecuteSchedule(ScheduleConfigurationCode As String)
        Dim ScheduleConfigurationInfo As CLS_ScheduleConfigInfo = New CLS_ScheduleConfigBAL().GetScheduleConfig(ScheduleConfigurationCode)
        ExecuteSchedule(ScheduleConfigurationInfo)
    End Sub

    Public Sub ExecuteSchedule(ScheduleConfigurationInfo As CLS_ScheduleConfigInfo)
        Dim ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo) = New List(Of CLS_ScheduleConfigInfo)
        ScheduleConfigurationList.Add(ScheduleConfigurationInfo)
        ' The configuration is wrapped in a one-item list for the form, and Using disposes the
        ' form once the modal dialog returns.
        Using frmSchedule As xSCC130011 = New xSCC130011 With {.ScheduleConfigurationList = ScheduleConfigurationList, .UserId = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID}
            frmSchedule.ShowDialog()
        End Using
    End Sub

End Class
End Namespace
