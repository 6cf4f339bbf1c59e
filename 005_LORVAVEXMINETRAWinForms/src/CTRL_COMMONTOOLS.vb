' Provides a toolbar control whose buttons open shared tool dialogs: key help, calculator,
' calendar, messages, questions and password change. Each handler shows its dialog modally inside
' a Using block, so the dialog is disposed when it closes, and reports any exception in a message
' box. The messages, questions and password handlers read the shared gUsuario user. The control
' raises MessageFormClosed after the messages dialog returns, and exposes shortcut labels and
' descriptions as parallel arrays.
Imports System.ComponentModel
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook

Public Class CTRL_COMMONTOOLS

    ''' <summary>
    ''' Raised only after the messages dialog closes without throwing; handlers run before that
    ''' dialog is disposed.
    ''' </summary>
    Public Event MessageFormClosed()

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Closes the host form; FindForm is Nothing while the control sits on no form, so the click
    ''' then does nothing.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If FindForm() Is Nothing Then Exit Sub
        FindForm().Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' The key dialog gets the host form through WelraviaMainForm before it is shown.
            Using teclas As New LORVAVEX.MINETRA.WinForms.xfrm_Teclas
                teclas.WelraviaMainForm = FindForm()
                teclas.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.STR_ERROR, ex.Message))
        End Try
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Try
            Using Calc As New LORVAVEX.EVRERA.Forms.Calculadora
                Calc.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al tratar de mostrar la Calculadora " + ex.Message)
        End Try
    End Sub

    Private Sub btnCalend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalend.Click
        Try
            Using Calend As New LORVAVEX.EVRERA.Forms.Calendario
                Calend.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al tratar de mostrar el Calendario y Bloc de Tareas " + ex.Message)
        End Try
    End Sub

    Private Sub btnMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsg.Click
        Try
            ' gUsuario is passed in when the dialog is built, so it reflects the user current at
            ' click time.
            Using EmailMsg As New LORVAVEX.EVRERA.Forms.Mensajes(gUsuario)

                EmailMsg.ShowDialog()

                'disparare el evento, si se me registraron
                RaiseEvent MessageFormClosed()

            End Using
        Catch ex As Exception
            MessageBox.Show(My.Resources.ERROR_MESSAGE_FORM & ex.Message)
        End Try
    End Sub

    Private Sub btnQues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQues.Click
        Try
            Using Preg As New LORVAVEX.EVRERA.Forms.Preguntas


                ' If gUsuario is Nothing, these reads throw, and the error is shown by the Catch
                ' below.
                Preg.userInitials = gUsuario.Iniciales

                Preg.userName = gUsuario.Nombre

                Preg.userLevel = gUsuario.Nivel

                Preg.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show(My.Resources.ERROR_QUESTOINS_DIALOG & ex.Message)
        End Try

    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
    End Sub

    Private Sub btnChPas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChPas.Click
        Try
            ChPass_(gUsuario)
        Catch ex As Exception
            MessageBox.Show(My.Resources.MessageBoxErrorMsg & ex.Message)
        End Try
    End Sub

    Private Sub StartNewEnterprice(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewSchedule.Click
        Try
            startNewAgenda()
        Catch ex As Exception
            ' Unlike the other handlers, this message also includes the stack trace.
            MessageBox.Show(My.Resources.MessageBoxErrorMsg & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Public so a host can start a schedule directly, but then it must catch exceptions itself.
    ''' </summary>
    Public Sub startNewAgenda()

        Dim eSchedule As New CLS_Schedule
        eSchedule.ExecuteSchedule()

    End Sub

    ''' <summary>
    ''' Pairs by index with keyDescriptions: both hold eight entries, so index 0 pairs MNU_ALT_N
    ''' with NEW_AGENDA. Replacing one array without the other breaks the pairing.
    ''' </summary>
    Public Property keyNames As String() = New String() {My.Resources.MNU_ALT_N, My.Resources.ALT_A, My.Resources.ALT_B, My.Resources.ALT_C, My.Resources.ALT_CTRL_P, My.Resources.ALT_D, My.Resources.ALT_E, My.Resources.ALT_M}

    Public Property keyDescriptions As String() = New String() {My.Resources.NEW_AGENDA, My.Resources.AT, My.Resources.SB, My.Resources.FORM, My.Resources.PRINT_PAGE, My.Resources.MINETRA_HELP, My.Resources.QUICK_START_GUIDE, My.Resources.Resources.MESSAGES}

End Class
