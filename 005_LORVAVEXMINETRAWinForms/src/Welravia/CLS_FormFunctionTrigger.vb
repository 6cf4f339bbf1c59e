Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.MINETRA.WinForms.Prilaza_Net
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace Welravia
''' <summary>
''' Routes menu and ribbon actions to their dialogs and tools. Each method checks WelraviaMainForm
''' for Nothing before calling into it.
''' </summary>
Public Class CLS_FormFunctionTrigger

    ''' <summary>
    ''' Typed as Object, so calls such as ReloadAllconfiguration and SetConfiguracionMenu are resolved at
    ''' run time. A form without those members throws MissingMemberException, which the caller's
    ''' Catch shows in a message box.
    ''' </summary>
    Public Property WelraviaMainForm As Object
    ''' <summary>
    ''' CONSTRUCTOR
    ''' </summary>
    ''' <param name="WelraviaForm">FORMUALRIO PRINCIPAL DE WELRAVIA</param>
    Sub New(ByVal WelraviaForm As Object)
        ' Nothing is accepted here. The dialogs still open, but the main form is not refreshed.
        Me.WelraviaMainForm = WelraviaForm
    End Sub
    ''' <summary>
    ''' EJECUTA FORMULARIO PARA REALIZAR COPIA DE SEGURIDAD
    ''' </summary>
    Public Function PerformBackupProject() As Boolean
        Try
            Dim objFrmBackup As New xESP130011
            objFrmBackup.ShowDialog()
            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la carga del Formualrio de Realizar Copia de Seguridad.{0}{0}", ex.Message))
        End Try


    End Function
    ''' <summary>
    ''' MUESTRA FORMULARIO DE CONFIGURACIÓN GENERAL DE WELRAVIA
    ''' </summary>
    Function PerfomWelraviaGeneralConfiguration() As Boolean
        Try
            'ABRE FORMUALRIO DE CONFIGURACIÓN GENERAL DE WELRAVIA
            '------------------------------------------------------------------------------------------------------------
            Using _frm As New Forms.xESC320010
                ' Reloads the general configuration only on OK, so Cancel leaves the main form's
                ' settings as they were.
                If _frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso WelraviaMainForm IsNot Nothing Then
                    WelraviaMainForm.ReloadAllconfiguration()
                End If
            End Using
            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la  carga del Formulario de Configuración general.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' MUESTRA FORMULARIO DE ADMINISTRACIÓN DE DOCUMENTOS DE WELRAVIA
    ''' </summary>
    Function PerfomWelraviaDocumentationForm() As Boolean
        Try
            Using _frm As New Forms.xESC310010
                _frm.ShowDialog()
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la  carga del Formulario de Administración de documentos.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' 'MUESTRA FORMUALRIO INICIO DE PROYECTOS O SELECCION DE LICENCIA
    ''' </summary>
    Function PerformProjectOrLicenseSelection() As Boolean
        Try
            ' Only level 1 users get the choice dialog. Every other level goes straight to
            ' switching project.
            If CType(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_ELEMENTO).Nivel = 1 Then
                Using _frm As New xSPC120010
                    If _frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Select Case _frm.SelectedOption
                            ' SwithProject and LastProductionProject both end in
                            ' btnSwitchProject_Click.
                            Case xSPC120010.ePrilazaAction.SwithProject
                                If WelraviaMainForm IsNot Nothing Then
                                    WelraviaMainForm.ExecuteProjectSwitchForm()
                                End If
                            Case xSPC120010.ePrilazaAction.TrainingArea
                                If WelraviaMainForm IsNot Nothing Then
                                    WelraviaMainForm.ExecuteTrainingForm()
                                End If
                            Case xSPC120010.ePrilazaAction.LastProductionProject
                                If WelraviaMainForm IsNot Nothing Then
                                    WelraviaMainForm.ExecuteProjectSwitchForm()
                                End If
                            ' Any other option runs Prilaza_Net on this PC. It then reloads the
                            ' configuration, marks the active contract for loading and
                            ' rebuilds the menu.
                            Case Else
                                Dim _clsPrilaza As New CLS_PrilazaNet
                                _clsPrilaza.ExecutePrilazaNet()

                                If WelraviaMainForm IsNot Nothing Then
                                    WelraviaMainForm.ReloadAllconfiguration()

                                    ' Set before SetConfiguracionMenu runs below.
                                    WelraviaMainForm.load_active_Contract = True

                                    MessageBox.Show("Proceso Prilaza_Net fue ejecutado en esta PC. ", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    WelraviaMainForm.SetConfiguracionMenu()

                                End If
                        End Select
                    End If
                End Using
            Else
                If WelraviaMainForm IsNot Nothing Then
                    WelraviaMainForm.ExecuteProjectSwitchForm()
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la carga del formulario de selección de Proyecto o Licencia.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' MUESTRA EL FORMUALRIO DE MENU DE PERMISOS DE USUARIO O PUESTO
    ''' </summary>
    Function PerformMenuPermitionForm() As Boolean
        Try
            Using _frm As New xESC120011
                _frm.ShowDialog()
            End Using
            ' The menu is rebuilt whatever the dialog result, so permission changes show without a
            ' restart.
            If WelraviaMainForm IsNot Nothing Then
                WelraviaMainForm.SetConfiguracionMenu()
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la carga del formulario de Asignación de Permisos de Menú.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' EJECUTA FORMUALRIO DE CONTRASTE DE INDICES DE DORVOVIK WELRAVIA COMPARE
    ''' </summary>
    Function PerformDORVOVIKForm() As Boolean
        Try
            'LEE SU RUTA.

            Dim StartPath As String = Application.StartupPath
            ' The tool starts only if its executable is in the startup folder. Otherwise nothing
            ' happens and no message is shown.
            If System.IO.File.Exists(IO.Path.Combine(StartPath, y.a(183353042))) Then

                Dim strARG As New ProcessStartInfo
                Dim Proc As New Process

                ' registramos en bitácora.
                Dim clsBitacora As New CLS_Bitacora
                ' Logged before the process starts, so a failed start still leaves an entry.
                clsBitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.Execute, y.a(183353053))

                strARG.FileName = IO.Path.Combine(StartPath, y.a(183353042))
                strARG.WorkingDirectory = Environment.CurrentDirectory
                ' Passes the current user's login and password to the tool as arguments.
                strARG.Arguments = String.Format(y.a(183308783), gUsuario.Login, gUsuario.Password)

                Proc.StartInfo = strARG
                ' Not waited on, so DORVOVIK runs alongside this application.
                Proc.Start()

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la generación del reporte.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' EJECUTA FORMUALRIO DE EBOOK
    ''' </summary>
    Function PerformeBookForm() As Boolean
        Try
            'LEE SU RUTA.

            Dim StartPath As String = Application.StartupPath
            If System.IO.File.Exists(StartPath & y.a(183353191)) Then

                Dim strARG As New ProcessStartInfo
                Dim Proc As New Process

                ' registramos en bitácora.
                Dim clsBitacora As New CLS_Bitacora
                clsBitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.Execute, y.a(183353204))


                strARG.FileName = IO.Path.Combine(StartPath, y.a(183321212))
                strARG.WorkingDirectory = Environment.CurrentDirectory
                strARG.Arguments = String.Format(y.a(183308783), gUsuario.Login, gUsuario.Password)
                Proc.StartInfo = strARG
                Proc.Start()
                ' Blocks the UI thread until the eBook tool exits.
                Proc.WaitForExit()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la generación del reporte.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' manda a llamar el formulario de reportes automaticos para cargar datos relevantes
    ''' </summary>
    Function PerformScheduleForm() As Boolean
        ' No Try here, so exceptions from ExecuteSchedule reach the caller.
        Dim clsSchedule As New CLS_Schedule
        clsSchedule.ExecuteSchedule()
        Return True
    End Function
    ''' <summary>
    ''' MUESTRA FORMULARIO DE ACERCA DE
    ''' </summary>
    Function PerformAboutUs() As Boolean
        Try
            Dim frm As New frm_AcercaDe
            If WelraviaMainForm IsNot Nothing Then
                ' In an MDI container the About form opens as a non-modal child and is disposed
                ' when closed. Otherwise it is modal, and it is disposed explicitly because
                ' ShowDialog does not dispose it.
                If CType(WelraviaMainForm, Form).IsMdiContainer Then
                    frm.MdiParent = CType(WelraviaMainForm, Form)
                    frm.Show()
                Else
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            Else
                frm.ShowDialog()
                frm.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Falló la carga del formulario Acerca De.{0}{0}{1}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' MUESTRA FORMULARIO DE CONFIGURACION DE LA CINTA DE OPCIONES
    ''' </summary>
    Sub PerformRibbonConfigurationForm()
        Try
            Using _frm As New Forms.xESC300011
                _frm.ShowDialog()
                _frm.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show((String.Format("Falló la carga del formulario de Configuración operativa.{0}{0}{1}", ex.Message)))
            Return
        End Try
    End Sub
    ''' <summary>
    ''' 	Muestra formulario de administración de archivos
    '''  </summary>
    Sub PerformDocumentationTreeForm()
        ' Opens the same xESC310010 form as PerfomWelraviaDocumentationForm, but returns no result.
        Try
            Using _frm As New Forms.xESC310010
                _frm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show((String.Format("Administración de Archivos{0}{0}{1}", ex.Message)))
            Return
        End Try
    End Sub


End Class

End Namespace
