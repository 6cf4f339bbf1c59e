' Main menu form that, on its first activation, fills the status bar (date, time, form name,
' version, user name), makes sure the global gUsuario is logged in, and starts background polling.
' Two one-minute timers drive the polling: Cita_Tick calls Resend_Timer to show the count of new
' events, and evento_Tick calls GetBanderas to reload the flag table kept in tblBanderas.
' Double-clicking the event label opens the messages dialog, and double-clicking the flags label
' pages through each flag in a viewer. Both paths then refresh the labels. Closing the form
' disables both polling timers.
Imports System.ComponentModel
Imports LORVAVEX.EVRERA.[GLOBAL]

Public Class frm_Menu_Grl_1

#Region "Declaraciones"
    Public bInicio As Boolean = True
    ''' <summary>
    ''' Cleared while first-activation setup runs and restored in its Finally block, so setup cannot
    ''' be entered again while it is still running.
    ''' </summary>
    Public bContinua As Boolean = True
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits the setup to the
    ''' first activation.
    ''' </summary>
    Private Dim_First_Time As Boolean = True
    Private hilo_ As System.Threading.Thread
    Private segundoplano As System.Threading.Thread
    Private Tiempo_Cita As Timer
    Private Tiempo As Timer
#End Region

#Region "Eventos"

    ''' <summary>
    ''' The call order matters: loadUserAutenticated must come before loadUserName, Resend_Timer and
    ''' GetBanderas, because those read gUsuario and gUsuario.ID.
    ''' </summary>
    Protected Friend Overridable Sub frm_Menu_Grl_1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If Dim_First_Time Then
            Dim_First_Time = False
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    ' Bounds of -1 create zero-length arrays, which give the common tools control
                    ' empty key name and description lists.
                    Dim ckN(-1) As String
                    Dim ckD(-1) As String

                    CtrL_COMMONTOOLS1.keyNames = ckN
                    CtrL_COMMONTOOLS1.keyDescriptions = ckD

                    stalblFecha.Text = Now.ToShortDateString()
                    stalblHora.Text = Now.ToShortTimeString()

                    ' Shows the form before the login call, so the menu is already on screen while
                    ' loadUserAutenticated runs.
                    Me.Show()

                    loadUserAutenticated()

                    Timer1.Enabled = True

                    loadUserName()
                    Resend_Timer()
                    GetBanderas()
                    LoginDefaultTimer()
                    evento_Timer()

                    Application.DoEvents()
                Catch ex As Exception
                    MessageBox.Show("Error en frm_Menu_Grl_1 en [" & ex.TargetSite.Name & "] -> " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    Private Sub Leer_Mensajes(ByVal sender As Object, ByVal e As System.EventArgs) Handles stalblEvento.DoubleClick
        Dim frmMensajes As New LORVAVEX.EVRERA.Forms.Mensajes(gUsuario, "MENSAJES")
        frmMensajes.ShowDialog()

        Resend_Timer()
        GetBanderas()

    End Sub
    Private Sub VerBanderas(ByVal sender As Object, ByVal e As System.EventArgs) Handles stalblBanderas.DoubleClick
        Try
            GetBanderas()
            If Me.tblBanderas IsNot Nothing Then
                If Me.tblBanderas.Rows.Count > 0 Then
                    Dim I As Integer = 1
                    Do
                        Dim verBandera As LORVAVEX.EVRERA.Forms.mensajes_visor = _
                            New LORVAVEX.EVRERA.Forms.mensajes_visor(gUsuario, tblBanderas.Rows(I - 1).Item("BAN_ID"))

                        verBandera.firstRecord = False
                        verBandera.lastRecord = False

                        If I = 1 Then verBandera.firstRecord = True
                        If I = tblBanderas.Rows.Count Then verBandera.lastRecord = True
                        verBandera.ShowDialog()
                        If verBandera.ReturnRequested = True Then Exit Do

                        ' Action 1 moves forward and any other action moves back, clamped to the
                        ' range 1 to Rows.Count.
                        If verBandera.action = 1 Then
                            If I < tblBanderas.Rows.Count Then I += 1
                        Else
                            If I > 1 Then I -= 1
                        End If
                    Loop
                    ' The viewer may have changed the flags, so the label is cleared and the table
                    ' is queried again.
                    stalblBanderas.Text = String.Empty
                    GetBanderas()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar las banderas. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on Timer1's ticks, which are enabled during first activation. Any error here is
    ''' ignored, so the clock labels simply keep their last values.
    ''' </summary>
    Private Sub UpdateDateTime(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            stalblFecha.Text = Now.ToShortDateString()
            stalblHora.Text = Now.ToShortTimeString()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Disables both polling timers so that no Tick handler queries data while the form is closing.
    ''' </summary>
    Protected Friend Overridable Sub frm_Menu_Grl_1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            If Tiempo IsNot Nothing Then Tiempo.Enabled = False
            If Tiempo_Cita IsNot Nothing Then Tiempo_Cita.Enabled = False
        Catch ex As Exception
            MessageBox.Show("Error en frm_Menu_Grl_1 en [" & ex.TargetSite.Name & "] -> " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Metodos de Apoyo"

    ''' <summary>
    '''     loadUserName, funcion que despliega el nombre del usuario, la forma y la version
    ''' </summary>
    Private Sub loadUserName()
        Try
            stalblFormName.Text = Me.Name
            stalblVersion.Text = Application.ProductVersion
            If gUsuario IsNot Nothing Then
                ToolStripStatusLabel3.Text = gUsuario.Nombre
            End If
            stalblProgramMessage.Text = String.Empty

        Catch ex As Exception
            MessageBox.Show("Error en loadUserName " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     loadUserAutenticated, obtiene el logon con el cual se enciende la estacion
    ''' </summary>
    Private Sub loadUserAutenticated()
        Try
            ' Logs in only when there is no user yet or its Login is blank. A new CLS_USUARIO is
            ' assigned to gUsuario before login_ fills it.
            If gUsuario Is Nothing OrElse gUsuario.Login.Trim = String.Empty = True Then
                Dim Usuario As New LORVAVEX.EVRERA.Classes.CLS_USUARIO
                gUsuario = Usuario
                LORVAVEX.EVRERA.Funciones.login_(gUsuario)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en [" & ex.TargetSite.Name & "] -> " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''     LoginDefaultTimer, Timer de trabajo default
    ''' </summary>
    Private Sub LoginDefaultTimer()
        Try
            Tiempo_Cita = New Timer
            AddHandler Tiempo_Cita.Tick, AddressOf Cita_Tick
            ' 60000 ms is one minute per tick.
            Tiempo_Cita.Interval = 60000
            Tiempo_Cita.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Error en LoginDefaultTimer " & ex.Message)
        End Try
    End Sub

    Private Sub Cita_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Static keeps the count between ticks. It climbs from 0 to 4 on the first four ticks. The
        ' next tick finds 4, resets it, and calls Resend_Timer.
        Static iCounter As Integer
        Try
            If (iCounter >= 4) Then ' 4 minutos
                iCounter = 0
                Resend_Timer()
            Else
                iCounter += 1
            End If
        Catch ex As Exception
            MessageBox.Show("Error en Cita_Tick " & ex.Message)
            ' Stopping the timer after a failure keeps the same error box from reappearing every
            ' minute.
            Tiempo_Cita.Enabled = False
        End Try
    End Sub

    ''' <summary>
    '''     Resend_Timer, se encarga de buscar eventos nuevos en el email
    ''' </summary>
    Private Sub Resend_Timer()
        Try
            ' CheckNewMessage_ returns a count for the user's ID. Any positive count turns the
            ' label red with the number, for example "Hay 3 eventos nuevos".
            Dim sender As Integer = LORVAVEX.EVRERA.Funciones.CheckNewMessage_(gUsuario.ID)
            If sender > 0 Then
                stalblEvento.Text = "Hay " + sender.ToString() + " eventos nuevos"
                stalblEvento.BackColor = Drawing.Color.Red

                Application.DoEvents()
            Else
                stalblEvento.Text = "0 Eventos"
                ' Assigning Nothing to the Color property sets Color.Empty, which returns the
                ' label to its default background.
                stalblEvento.BackColor = Nothing

            End If
        Catch ex As Exception
            MessageBox.Show("Error en [" & ex.TargetSite.Name & "] -> " + ex.Message + vbCrLf + ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''     evento_Timer, Timer de trabajo que se encarga de buscar eventos nuevos en la tabla de banderas
    ''' </summary>
    Private Sub evento_Timer()
        Try
            Tiempo = New Timer
            AddHandler Tiempo.Tick, AddressOf evento_Tick
            Tiempo.Interval = 60000
            Tiempo.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Error en Evento_Timer " & ex.Message)
        End Try
    End Sub
    Private Sub evento_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The count alternates between 0 and 1, so GetBanderas runs on every second tick, roughly
        ' every two minutes.
        Static iCounter As Integer
        Try
            If (iCounter >= 1) Then
                iCounter = 0
                GetBanderas()
            Else
                iCounter += 1
            End If

        Catch ex As Exception
            MessageBox.Show("Error en Evento_Tick " & ex.Message)
            Tiempo.Enabled = False
        End Try

    End Sub

    '' Banderas

    Private tblBanderas As DataTable
    Private Sub GetBanderas()
        Try
            ' A null table and an empty table both clear the label. If CheckNewBanderas_ throws,
            ' tblBanderas keeps its previous table, and the error is written only to the console.
            tblBanderas = LORVAVEX.EVRERA.Funciones.CheckNewBanderas_(gUsuario.ID)
            If Not tblBanderas Is Nothing Then
                If Me.tblBanderas.Rows.Count > 0 Then
                    Me.stalblBanderas.Text = "Hay " & tblBanderas.Rows.Count.ToString() & " banderas nuevas"
                Else
                    stalblBanderas.Text = String.Empty
                End If
            Else
                stalblBanderas.Text = String.Empty
            End If
        Catch ex As Exception
            Console.WriteLine("Error en GetBanderas " & ex.TargetSite.Name & "] -> " & ex.Message)
        End Try
    End Sub

#End Region

End Class
