' Provides a toolbar control whose button clicks open modal helper dialogs, change the user's
' password, launch an external agenda program or close the hosting form. The second constructor
' stores the user in the shared [GLOBAL].gUsuario, and the click handler and helpers read it from
' there, so it must be set before any button that uses it is clicked. Any exception raised while
' handling a click is shown in a message box instead of being rethrown.
Imports Evrera
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Forms
Imports System.Windows.Forms

Namespace Controls
Public Class CTRL_TOOLHERRAMIENTAS


    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        keyNames = {
            "GC_CALCULATE",
            "GC_CALENDAR",
            "GC_FEEDBACK",
            "GC_RECEIVEDMSG",
            "GC_DIRECTORY",
            "GC_EXIT",
            "GC_QUESTIONS"
        }

        keyDescriptions = {
            "Confirmar",
            "Calculadora",
            "Calendario",
            "Mensajes",
            "Libreta de Direcciones",
            "Salir",
            "Central de Preguntas"
        }
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, but it also makes Usuario the shared current
    ''' user. FormaPrincipal is not used.
    ''' </summary>
    Sub New(Usuario As CLS_USUARIO, FormaPrincipal As Form)
        InitializeComponent()
        keyNames = {
            "GC_CALCULATE",
            "GC_CALENDAR",
            "GC_FEEDBACK",
            "GC_RECEIVEDMSG",
            "GC_DIRECTORY",
            "GC_EXIT",
            "GC_QUESTIONS"
        }

        keyDescriptions = {
            "Confirmar",
            "Calculadora",
            "Calendario",
            "Mensajes",
            "Libreta de Direcciones",
            "Salir",
            "Central de Preguntas"
        }
        [GLOBAL].gUsuario = Usuario
    End Sub

    ''' <summary>
    ''' Raised only after the messages dialog closes and new messages have been checked, so the host
    ''' can refresh.
    ''' </summary>
    Public Event MessageFormClosed()
    Public Property keyNames As String()
    Public Property keyDescriptions As String()

    Private Sub AccionesToolBars(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarHerramientas.ButtonClick
        Dim FormaLlamante As System.Windows.Forms.Form = Nothing
        Try
            ' The button's position in the toolbar picks the action, so reordering the buttons
            ' changes what each one does.
            Select Case ToolBarHerramientas.Buttons.IndexOf(e.Button)
                Case 0 '* consulta las ayudas del sistema
                    ' Only level 1 users get the dialog built from keyNames and keyDescriptions;
                    ' everyone else gets the parameterless version.
                    If [GLOBAL].gUsuario.Nivel = 1 Then
                        FormaLlamante = New Teclas(Me.keyNames, Me.keyDescriptions)
                        FormaLlamante.ShowDialog()
                    Else
                        FormaLlamante = New Teclas
                        FormaLlamante.ShowDialog()
                    End If
                    Exit Select
                Case 1 'calculadora
                    FormaLlamante = New Calculadora
                    FormaLlamante.ShowDialog()
                Case 2 'calendario
                    FormaLlamante = New Calendario
                    FormaLlamante.ShowDialog()
                Case 3 'comunicaciones_personales - CORRESPONDENCIS
                    FormaLlamante = New Forms.Mensajes([GLOBAL].gUsuario)
                    FormaLlamante.ShowDialog()
                    chechkForNewMessages()
                    RaiseEvent MessageFormClosed()
                Case 4 ' agenda
                    FormaLlamante = New Agenda
                    FormaLlamante.ShowDialog()
                Case 5 '  preguntas
                    Dim frmPreguntas As New Preguntas
                    FormaLlamante = frmPreguntas
                    ' The level is passed as text, so level 2 becomes "2".
                    frmPreguntas.userInitials = [GLOBAL].gUsuario.Iniciales
                    frmPreguntas.userName = [GLOBAL].gUsuario.Nombre
                    frmPreguntas.userLevel = CStr([GLOBAL].gUsuario.Nivel)
                    frmPreguntas.ShowDialog()
                Case 6
                    Call Funciones.ChPass_([GLOBAL].gUsuario)
                Case 7
                    startNewAgenda()
                Case 8
                    ' Closes the containing form only when the control is hosted in one; on its
                    ' own, nothing happens.
                    If Not Me.FindForm() Is Nothing Then
                        Me.FindForm.Close()
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show("Error en: " & ex.Message)
        Finally
            ' Disposes whichever dialog was created. Cases 6 to 8 leave it Nothing, so they skip
            ' this step.
            If FormaLlamante IsNot Nothing Then FormaLlamante.Dispose()
        End Try
    End Sub

    Private Sub chechkForNewMessages()
        ' The user ID is sent as a string.
        Call Funciones.CheckNewMessage_(CStr([GLOBAL].gUsuario.ID))
    End Sub


    Sub startNewAgenda()
        Dim strsOutputDirectory As String = System.Windows.Forms.Application.StartupPath
        Dim llamador As New System.Diagnostics.ProcessStartInfo

        ' Looks for the executable in the folder built by mod_path_ from the application's startup
        ' folder.
        If System.IO.File.Exists(String.Concat(Funciones.mod_path_(strsOutputDirectory),
                           "INASA_AGENDA.exe")) Then

            Using psiBatFile As New System.Diagnostics.Process
            Call Funciones.push_bitacora_([GLOBAL].gUsuario, "Consulta la Agenda de manera Independiente", 3, String.Empty, 0)
            llamador.FileName = String.Concat(Funciones.mod_path_(strsOutputDirectory),
                                             "INASA_AGENDA.exe")
            ' Uses the process's current directory, which can differ from the startup folder that
            ' holds the executable.
            llamador.WorkingDirectory = System.Environment.CurrentDirectory
            ' Joins the ID and login with a hyphen, so ID 12 and login "ana" become "12-ana".
            llamador.Arguments = CStr([GLOBAL].gUsuario.ID) & "-" & [GLOBAL].gUsuario.Login
            psiBatFile.StartInfo = llamador
            psiBatFile.Start()
            ' Blocks the UI thread until the agenda program exits, and the Using block then
            ' releases the process object.
            psiBatFile.WaitForExit()
            End Using
        Else
            MessageBox.Show("La Aplicación para AGENDA no esta instalado en esta computadora.", "Información")
            Exit Sub
        End If
    End Sub

End Class
End Namespace
