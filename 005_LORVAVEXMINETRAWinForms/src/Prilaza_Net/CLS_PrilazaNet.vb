Imports System.IO
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer

Namespace Prilaza_Net
''' <summary>
''' Launchers for Prilaza.Net.exe. The utility must sit beside this application's executable. It runs in
''' the current directory, which can differ from the startup path.
''' </summary>
Public Class CLS_PrilazaNet

    Public Sub ExecutePrilazaNet()
        Try

            Dim Si3 As ProcessStartInfo = New ProcessStartInfo  'contenedor de info necesiarion para iniciar el proceso
            Using ProcessRef As Process = New Process
            Dim WorkingDirectory As String = Application.StartupPath
            Si3 = New ProcessStartInfo(Path.Combine(WorkingDirectory, "Prilaza.Net.exe"))
            Si3.WorkingDirectory = Environment.CurrentDirectory
            ' The only argument is the signed-in user's login, or "ADMIN" when no user has been
            ' set.
            Si3.Arguments = If(LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing, "ADMIN", LORVAVEX.EVRERA.GLOBAL.gUsuario.Login)
            ProcessRef.StartInfo = Si3
            ProcessRef.Start()
            ' WaitForExit blocks the calling thread, so the caller's UI freezes until the utility
            ' closes.
            ProcessRef.WaitForExit()
            End Using
        Catch ex As Exception
            ' Start failures are shown to the user and are not rethrown. The caller cannot tell
            ' that the launch failed.
            MessageBox.Show(String.Format("No se puede ejecutar la aplicación automáticamente: " & vbCrLf & "{0}", ex.Message))
        End Try
    End Sub

    Public Sub ExecuteSatelliteManagmentForm()
        Try
            Dim Si3 As ProcessStartInfo = New ProcessStartInfo  'contenedor de info necesiarion para iniciar el proceso
            Using ProcessRef As Process = New Process
            Dim WorkingDirectory As String = Application.StartupPath
            Si3 = New ProcessStartInfo(Path.Combine(WorkingDirectory, "Prilaza.Net.exe"))
            Si3.WorkingDirectory = Environment.CurrentDirectory
            ' The command is passed without permissions. Compare the ";{0}" form in the next
            ' method.
            Si3.Arguments = "SATELLITE_MANAGEMENT_FORM"
            ProcessRef.StartInfo = Si3
            ProcessRef.Start()
            ProcessRef.WaitForExit()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("No se puede ejecutar la aplicación automáticamente: " & vbCrLf & "{0}", ex.Message))
        End Try
    End Sub

    Public Sub ExecuteSatelliteManagmentFormWithPermissions(ByVal Administrator As Integer)
        Try
            Dim Si3 As ProcessStartInfo = New ProcessStartInfo  'contenedor de info necesiarion para iniciar el proceso
            Using ProcessRef As Process = New Process
            Dim WorkingDirectory As String = Application.StartupPath
            Si3 = New ProcessStartInfo(Path.Combine(WorkingDirectory, "Prilaza.Net.exe"))
            Si3.WorkingDirectory = Environment.CurrentDirectory
            ' The command and value are separated by ';', so 1 becomes
            ' "SATELLITE_MANAGEMENT_FORM;1".
            Si3.Arguments = String.Format("SATELLITE_MANAGEMENT_FORM;{0}", Administrator)
            ProcessRef.StartInfo = Si3
            ProcessRef.Start()
            ProcessRef.WaitForExit()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("Se ocasionó errores al intentar ejecutar la creación de un nuevo proyecto:" & vbNewLine & "{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' This method is Shared, so it can be called without a CLS_PrilazaNet instance. Like the others,
    ''' it blocks until the utility exits.
    ''' </summary>
    Public Shared Sub PrilazaNetVerifyTables()
        Try
            Dim Si3 As ProcessStartInfo = New ProcessStartInfo  'contenedor de info necesiarion para iniciar el proceso
            Using ProcessRef As Process = New Process
            Dim WorkingDirectory As String = Application.StartupPath
            Si3 = New ProcessStartInfo(Path.Combine(WorkingDirectory, "Prilaza.Net.exe"))
            Si3.WorkingDirectory = Environment.CurrentDirectory
            Si3.Arguments = "VERIFY_TABLES;TRUE"
            ProcessRef.StartInfo = Si3
            ProcessRef.Start()
            ProcessRef.WaitForExit()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("Se ocasionó un error al intentar verificar las tablas personalizadas:" & vbNewLine & "{0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
