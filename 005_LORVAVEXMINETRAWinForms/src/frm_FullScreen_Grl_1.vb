Imports LORVAVEX.EVRERA

''' <summary>
''' Base window that keeps the status bar clock, the unread message count and the flagged message
''' count up to date.
''' </summary>
Public Class frm_FullScreen_Grl_1
    Implements LORVAVEX.EVRERA.Interfaces.iDocumentable
    Private bFirst As Boolean = True
    Public bInicio As Boolean = True
    Public bContinua As Boolean = True
    Private thFillUnderlineDT As Threading.Thread
    Private thActualizarbarra As Threading.Thread

    Private tmrCheckNewMessage As Timer
    Private tmrCheckNewBanderas As Timer

    ' IMPLEMENTACION DE INTERFAZ DOCUMENTABLE 
    Public Property UrlDocumentation As String = String.Empty Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.UrlDocumentation
    Property ProgramadorAutor As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.ProgramadorAutor
    Property FechaCreacionFormulario As Date Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.FechaCreacionFormulario
    Property DescripcionFormulario As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.DescripcionFormulario
    Property ProgramadorUltimaModificacion As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.ProgramadorUltimaModificacion
    Property FechaModificacionFormulario As Date Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.FechaModificacionFormulario
    Sub New()
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. bFirst limits this setup to the first
    ''' activation, and bContinua stays False while it runs.
    ''' </summary>
    Private Sub frm_FullScreen_Grl_1_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        If bFirst Then
            bFirst = False
            If bContinua = True Then
                Try
                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor
                    stalblDate.Text = Now.ToShortDateString() ' USAR LO QUE VEMOS DEL SISTEMA OPERATIVO CERTIFICADO
                    tbbBanner.Text = Now.ToShortTimeString() ' USAR LO QUE VEMOS DEL SISTEMA OPERATIVO CERTIFICADO
                    MyBase.Show()

                    tmrClock.Enabled = True ' Activa el reloj ' Utiliza el evento Tick del tmrClock 

                    ' Counts are read once right away. The timers started after them give their
                    ' first refresh only minutes later.
                    Me.MostrarInformacionDelProgramaEnStatus()

                    Me.ActualizaMensajes()

                    Me.CheckNewBanderas()
                    Me.ChequearActualizaciones()
                    Me.ActualizaBanderas()
                    Application.DoEvents()
                Catch ex As Exception
                    MessageBox.Show("frm - cls_frm.vb -> Error in Sub: " + ex.TargetSite.Name + vbCrLf + ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub
    Private Sub stalblMensajes_DoubleClick(sender As Object, e As System.EventArgs) Handles stalblMensajes.DoubleClick
        Dim fMsgs As LORVAVEX.EVRERA.Forms.Mensajes
        fMsgs = New LORVAVEX.EVRERA.Forms.Mensajes(LORVAVEX.EVRERA.GLOBAL.gUsuario, "MENSAJES")
        fMsgs.ShowDialog()
        ' Reading messages in the inbox can change both counts, so both are refreshed after the
        ' dialog closes.
        Me.ActualizaMensajes()
        Me.CheckNewBanderas()
    End Sub
    ''' <summary>
    ''' Last flagged list read by CheckNewBanderas. The double-click viewer walks these rows by
    ''' index.
    ''' </summary>
    Private dtBanderas As DataTable
    ''' <summary>
    ''' Reloads the list, then steps through it one record at a time. idx is 1-based, so the row is
    ''' idx - 1. Next on the last record and previous on the first both leave idx unchanged. The
    ''' loop ends only when the viewer asks to return.
    ''' </summary>
    Private Sub stalblBanderas_DoubleClick(sender As Object, e As System.EventArgs) Handles stalblBanderas.DoubleClick
        Dim fMsgsVisor As LORVAVEX.EVRERA.Forms.mensajes_visor
        Dim idx As Integer
        Try
            Me.CheckNewBanderas()

            If Me.dtBanderas IsNot Nothing Then
                If dtBanderas.Rows.Count > 0 Then
                    idx = 1
                    ' Misma idea que la bitácora
                    Do While True
                        fMsgsVisor = New LORVAVEX.EVRERA.Forms.mensajes_visor(LORVAVEX.EVRERA.GLOBAL.gUsuario, CInt(dtBanderas.Rows(idx - 1)("IdMensaje")))

                        fMsgsVisor.firstRecord = False
                        fMsgsVisor.lastRecord = False

                        If idx = 1 Then
                            fMsgsVisor.firstRecord = True
                        End If

                        If idx = dtBanderas.Rows.Count Then
                            fMsgsVisor.lastRecord = True
                        End If

                        fMsgsVisor.ShowDialog()

                        If fMsgsVisor.ReturnRequested Then
                            Exit Do
                        Else
                            If fMsgsVisor.action = 1 Then ' Next Record
                                If idx < dtBanderas.Rows.Count Then
                                    idx = idx + 1
                                End If
                            Else
                                ' Then (Action = 0, previous) 
                                If idx > 1 Then
                                    idx = idx - 1

                                End If
                            End If
                        End If
                    Loop
                    ' Viewing may change which messages are flagged, so the label is cleared and
                    ' the list is read again.
                    Me.stalblBanderas.Text = String.Empty
                    Me.CheckNewBanderas()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al momento de actualizar las Banderas. " + ex.Message)
        End Try
    End Sub

    Private Sub tmrClock_Tick(sender As Object, e As System.EventArgs) Handles tmrClock.Tick
        Try
            stalblDate.Text = Now.ToShortDateString()
            tbbBanner.Text = Now.ToShortTimeString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The two check timers are created in code and are not in the components container, so they
    ''' are stopped here to keep their ticks from running after the form is closed.
    ''' </summary>
    Private Sub frm_Maestro_Detalle_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me.tmrCheckNewBanderas IsNot Nothing Then
                tmrCheckNewBanderas.Enabled = False
            End If
            If Me.tmrCheckNewMessage IsNot Nothing Then
                tmrCheckNewMessage.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("frm - cls_frm.vb -> Error in FormClosing: " + ex.TargetSite.Name + vbCrLf + ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    '********************************************************************************************************************
    '********************************************************************************************************************
    '********************************************************************************************************************
    '--------------------------------------------------------------------------------------------------------------------
    'Mostrar Informacion del Programa en el Status --------------------
    '--------------------------------------------------------------------------------------------------------------------
    Private Sub MostrarInformacionDelProgramaEnStatus()

        Try
            stalblProgramName.Text = Me.Name
            stalblProgramVersion.Text = Application.ProductVersion
            If LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing Then
                stalblUserName.Text = LORVAVEX.EVRERA.GLOBAL.gUsuario.Nombre
            End If
            Me.stalblProgramMessage.Text = String.Empty

        Catch ex As Exception
            MessageBox.Show("frm - cls_frm.vb -> Error in MostrarInformacionDelProgramaEnStatus: " + ex.Message)
        End Try


    End Sub

    Private Sub ChequearActualizaciones()
        Try
            '--------------------------------------------------------------------------------------------------------------------
            tmrCheckNewMessage = New Timer
            AddHandler tmrCheckNewMessage.Tick, AddressOf ActualizaMensaje_Tick
            tmrCheckNewMessage.Interval = 60000  ' Aprox 1 min
            tmrCheckNewMessage.Enabled = True
            '--------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show("frm - cls_frm.vb -> Error in ChequearActualizaciones: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the unread count only on every fifth tick. With the 60000 ms interval, ticks 1 to
    ''' 4 raise balt to 4 and tick 5 refreshes and resets it, so about once every 5 minutes. balt is
    ''' Static, so it keeps its value between ticks.
    ''' </summary>
    Private Sub ActualizaMensaje_Tick(sender As Object, e As System.EventArgs)
        Static balt As Integer
        Try
            If balt >= 4 Then
                balt = 0
                Me.ActualizaMensajes()
            Else
                balt = balt + 1
            End If

        Catch ex As Exception
            ' Stops the timer after a failure, so a lasting error does not raise a new dialog
            ' every minute.
            MessageBox.Show("Error checando mensajes " + ex.Message)
            tmrCheckNewMessage.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Runs only for a user with an ID above 0. Otherwise the label keeps its current text.
    ''' </summary>
    Private Sub ActualizaMensajes()
        Try
            Dim sNumMsgs As Integer
            If LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.gUsuario.ID > 0 Then
                sNumMsgs = Funciones.CheckNewMessage_(CStr(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID))
                If sNumMsgs > 0 Then
                    stalblMensajes.Text = "A TRABAJAR...! tienes " + sNumMsgs.ToString + " Mensajes sin leer"
                    stalblMensajes.BackColor = Color.Red
                    ' Lets the red label repaint before any further work.
                    Application.DoEvents()
                Else
                    stalblMensajes.Text = "A Trabajar"
                    stalblMensajes.BackColor = Color.Empty
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al momento de actualizar los mensajes. " + ex.ToString(), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub ActualizaBanderas()
        Try
            tmrCheckNewBanderas = New Timer
            AddHandler tmrCheckNewBanderas.Tick, AddressOf ActualizaBandera_Tick
            tmrCheckNewBanderas.Interval = 60000  ' Aprox 1 min
            tmrCheckNewBanderas.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Error actualizando banderas " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the flagged list every second tick. Tick 1 sets balt1 to 1 and tick 2 refreshes
    ''' and resets it, so about once every 2 minutes.
    ''' </summary>
    Private Sub ActualizaBandera_Tick(sender As Object, e As System.EventArgs)
        Static balt1 As Integer
        Try
            If balt1 >= 1 Then
                balt1 = 0
                Me.CheckNewBanderas()
            Else
                balt1 = balt1 + 1
            End If

        Catch ex As Exception
            MessageBox.Show("Error checando banderas " + ex.Message)
            tmrCheckNewBanderas.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' A failure is only written to the console and shows no dialog. If the query throws,
    ''' dtBanderas keeps its previous rows.
    ''' </summary>
    Private Sub CheckNewBanderas()
        Try
            Dim iNumBanderas As Integer

            Me.dtBanderas = LORVAVEX.EVRERA.Funciones.CheckNewBanderas_(CStr(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID))


            If Me.dtBanderas IsNot Nothing Then

                If Me.dtBanderas.Rows.Count > 0 Then
                    iNumBanderas = Me.dtBanderas.Rows.Count
                    Me.stalblBanderas.Text = "Tienes " + iNumBanderas.ToString + " Mensajes sin leer"
                Else
                    Me.stalblBanderas.Text = String.Empty
                End If
            Else
                Me.stalblBanderas.Text = String.Empty
            End If


        Catch ex As Exception
            Console.WriteLine("Error in Sub: " + ex.TargetSite.Name + vbCrLf + ex.Message)
        End Try
    End Sub


End Class
