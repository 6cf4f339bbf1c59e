' A WinForms user control for creating, editing or viewing a "Bandera" message (a CLS_MENSAJE)
' addressed to a user. The constructor arguments pick the mode used by Load. An Id of 0 starts a
' new entry, a positive Id with Bloqueo False opens it for editing, and Bloqueo True shows it
' read-only with previous and next buttons. The recipient comes from an F4 or double-click lookup,
' or from matching typed text against the user table that Load fetches. On save the fields are
' copied into the message, and getDateString moves the time and dates back by the lapse chosen in
' cmbTiempo.
Imports System.Windows


Namespace Controls
Public Class CTRL_BANDERAS

    ''' <summary>
    ''' Tells the host to leave the control. Back, Escape and a completed delete raise it, and the
    ''' Back and Escape paths then dispose the control, so the host must not show it again.
    ''' </summary>
    Public Delegate Sub RegresarClickEventHandler(sender As Object, e As System.EventArgs)
    Public Shadows Event RegresarClick As RegresarClickEventHandler

    ''' <summary>
    ''' Raised by btnLater and btnPrev's neighbour btnNests respectively, so the host can open the
    ''' adjacent record; the control disposes itself right after.
    ''' </summary>
    Public Delegate Sub NextClickEventHandler(sender As Object, e As System.EventArgs)
    Public Shadows Event NextClick As NextClickEventHandler


    Public Delegate Sub PrevClickEventHandler(sender As Object, e As System.EventArgs)
    Public Shadows Event PrevClick As PrevClickEventHandler


#Region "Ctrl de Datos"

    Private IdBandera As Integer = 0
    Private User As Classes.CLS_USUARIO
    ''' <summary>
    ''' The message being edited. CargarDatos replaces it with the stored record, so in edit and
    ''' view modes Update and Delete act on that fetched object.
    ''' </summary>
    Private bandera As CLS_MENSAJE
    Dim ds_bd As DataTable
    ''' <summary>
    ''' User table searched by the LostFocus handlers. It is loaded only in the two editable Load
    ''' branches, and those handlers do nothing when Bloqueo is True.
    ''' </summary>
    Private ds_usuario As DataTable
    ''' <summary>
    ''' Picks the save path: False calls Save, True calls Update. Load sets it True only when an
    ''' existing Id is opened for editing.
    ''' </summary>
    Private New_Register As Boolean = False
    Private Bloqueo As Boolean = False
    ''' <summary>
    ''' Cleared while an F4 lookup runs, so the LostFocus handlers skip matching the text during
    ''' that time.
    ''' </summary>
    Private ENABLE_T As Boolean = True
    ''' <summary>
    ''' Set by the host before Load. In read-only mode they disable Prev (btnNests) and Next
    ''' (btnLater) at the ends of the list.
    ''' </summary>
    Public firstRecord As Boolean = False
    Public lastRecord As Boolean = False

#End Region

#Region "Constructor"

    ''' <summary>
    ''' New entry: a blank message and an Id of 0 send Load into its first branch.
    ''' </summary>
    Public Sub New(ByVal User As Classes.CLS_USUARIO)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.User = User
        bandera = New CLS_MENSAJE()

        IdBandera = 0

    End Sub

    ''' <summary>
    ''' Opens an existing message. IdBandera picks the Load branch and gates Delete, while
    ''' CargarDatos later swaps the bandera object for the stored one.
    ''' </summary>
    Public Sub New(ByVal User As Classes.CLS_USUARIO, ByVal IdBandera As Integer, ByVal Bloqueo As Boolean)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.User = User
        Me.IdBandera = IdBandera
        bandera = New CLS_MENSAJE()
        bandera.Id = IdBandera
        Me.Bloqueo = Bloqueo
    End Sub

#End Region

#Region "Eventos Generales"
Private Sub CTRL_BANDERAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' New entry: Delete is off because nothing is stored yet, and New_Register stays False
            ' so Save inserts.
            If Not Bloqueo And IdBandera = 0 Then
            Me.ds_usuario = Classes.CLS_USUARIO.GetAllUsuario_()
            btnDelete.Enabled = False
            btnNewTOOLBARBOTONES.Enabled = False
            btnEdit.Enabled = False
            ' Index 0 gives a zero lapse in getDateString, so the entered time is stored as typed
            ' unless the user changes it.
            cmbTiempo.SelectedIndex = 0

            txtID.Focus()
            New_Register = False

        ElseIf Not Bloqueo And IdBandera > 0 Then
            Me.ds_usuario = Classes.CLS_USUARIO.GetAllUsuario_()
            btnNewTOOLBARBOTONES.Enabled = False
            btnEdit.Enabled = False

            Call CargarDatos()
            ' Reset after loading, so re-saving keeps the stored Hora, which was already shifted
            ' when first saved, without shifting it again.
            cmbTiempo.SelectedIndex = 0
            txtID.Focus()
            New_Register = True

        Else
            btnSaveTOOLBARBOTONES.Enabled = False
            btnNewTOOLBARBOTONES.Enabled = False
            btnEdit.Enabled = False
            txtID.ReadOnly = True
            txtOrigen.ReadOnly = True
            txtLinea2.ReadOnly = True
            txtUsuarioRemitente.ReadOnly = True

            dtpFechaHoraInicio.Enabled = False
            NumericUpDown1.Enabled = False
            NumericUpDown2.Enabled = False

            txtMensaje.ReadOnly = True
            PanelTOOLBARBOTONES.Visible = True

            If Me.firstRecord Then
                btnNests.Enabled = False
            End If

            If Me.lastRecord Then
                btnLater.Enabled = False
            End If
            Call CargarDatos()

            cmbTiempo.SelectedIndex = 1
        End If


        Catch ex As Exception
            MessageBox.Show("Error al procesar información " & ex.Message)
        End Try

    End Sub

''' <summary>
''' Escape works like Back: the host is notified first, then the control disposes itself.
''' </summary>
Private Sub CTRL_BANDERAS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    If e.KeyCode = Keys.Escape Then
        RaiseEvent RegresarClick(sender, New EventArgs())
        Me.Dispose(True)
    End If
End Sub

#End Region

#Region "Generales"

Private Sub btnSave_TOOLBARBOTONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTOOLBARBOTONES.Click
    Try
        ' The recipient key is whatever the last lookup, LostFocus match or CargarDatos stored in
        ' the Tag.
        bandera.Destino = CInt(txtID.Tag)
        bandera.NombreOrigen = txtOrigen.Text
        bandera.Origen = Me.User.ID
        bandera.Sender = Me.User.Nombre
        bandera.TipoMsg = "Bandera"
        bandera.Status = "En Proceso"
        bandera.Linea2 = txtLinea2.Text
        bandera.Linea3 = txtUsuarioRemitente.Text
        bandera.Linea1 = txtMensaje.Text


        ' Start and end both take the picker value; getDateString may later move both back.
        bandera.FechaInicio = dtpFechaHoraInicio.Value
        bandera.FechaFin = dtpFechaHoraInicio.Value

        ' getDateString reads only the time of day, so the year-1 date here has no effect.
        Dim hora As DateTime = New DateTime(1, 1, 1, CInt(NumericUpDown1.Value), CInt(NumericUpDown2.Value), 0)

        ' Must run after the dates are set, because getDateString may shift FechaInicio and
        ' FechaFin back by a day.
        bandera.Hora = getDateString(hora)

        If Not New_Register Then

            bandera.Save()

            MessageBox.Show("Datos guardados correctamente", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Leaves through Back, which raises RegresarClick and disposes the control. If Save or
            ' Update throws, the catch keeps the control open.
            btnBack.PerformClick()
        Else

            bandera.Update()

            MessageBox.Show("Datos actualizados correctamente.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)

            btnBack.PerformClick()
        End If
    Catch ex As Exception
        MessageBox.Show("No se pudo guardar el mensaje: " & ex.Message)
    End Try
End Sub

Private Sub btnBack_TOOLBARBOTONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub

Private Sub btnDelete_TOOLBARBOTONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    Try
        If MessageBox.Show("¿Desea eliminar la información del mensaje?", "Borrar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Only a loaded record (positive Id) is deleted.
            If Me.IdBandera > 0 Then
                bandera.Delete()

                MessageBox.Show("Datos borrados correctamente", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)

                RaiseEvent RegresarClick(Me, New EventArgs())
            End If
            End If
    Catch ex As Exception
        MessageBox.Show("No se pudo borrar el mensaje: " & ex.Message)
    End Try
    End Sub

Private Sub btnNew_TOOLBARBOTONES(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTOOLBARBOTONES.Click
    End Sub

Private Sub btnEdit_TOOLBARBOTONES(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
    End Sub

Private Sub btnRegresar_TOOLBARBOTONES(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
    RaiseEvent RegresarClick(sender, New EventArgs())
    Me.Dispose(True)
End Sub


Private Sub btnSig_TOOLBARBOTONES(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If Me.BindingContext(ds_bd).Position < ds_bd.Rows.Count - 1 Then
        With Me.BindingContext(ds_bd)
            .Position = .Position + 1
        End With
        Dim position As Integer = Me.BindingContext(ds_bd).Position
    End If
End Sub

Private Sub btnAnt_TOOLBARBOTONES(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If Me.BindingContext(ds_bd).Position > 0 Then
        With Me.BindingContext(ds_bd)
            .Position = .Position - 1
        End With
        Dim position As Integer = Me.BindingContext(ds_bd).Position
    End If
End Sub


#End Region

#Region "Toolbar"

''' <summary>
''' Turns the chosen hour and minute into the stored HH:mm:ss string, less the lapse picked in
''' cmbTiempo, and adjusts bandera's dates when the lapse crosses a day.
''' </summary>
Private Function getDateString(ByVal dateValue As DateTime) As String
        Dim lapse_ As TimeSpan


        Select Case cmbTiempo.SelectedIndex
            Case 0
                lapse_ = New TimeSpan(0, 0, 0)
            Case 1
                lapse_ = New TimeSpan(0, 5, 0)
            Case 2
                lapse_ = New TimeSpan(0, 30, 0)
            Case 3
                lapse_ = New TimeSpan(1, 0, 0)
            Case 4
                ' For example, a start on the 10th at 16:40 becomes the 9th at 00:00, and the
                ' stored time stays 16:40:00.
                lapse_ = New TimeSpan(1, 0, 0, 0)

            ' Only the "1 dia" choice reaches these lines. It moves both dates to midnight minus
            ' one day and returns the time string. Indexes 0–3 skip this block and fall
            ' through to the time-of-day path below.
            bandera.FechaInicio = bandera.FechaInicio.Date.Subtract(lapse_)
            bandera.FechaFin = bandera.FechaFin.Date.Subtract(lapse_)

            Return Format(dateValue, "HH:mm:ss")
        End Select


        ' This subtracts the lapse from the time of day. For example, 14:20 with "30 minutos"
        ' gives "13:50:00". Index 0 ("No borrar"), the blank item and no selection all leave the
        ' lapse at zero, so the time is returned unchanged. A lapse that goes past midnight, such
        ' as 00:10 with "30 minutos", gives "23:40:00" and moves both dates back one day.
        lapse_ = dateValue.TimeOfDay.Subtract(lapse_)
        If lapse_ < TimeSpan.Zero Then
            lapse_ = lapse_.Add(New TimeSpan(1, 0, 0, 0))
            bandera.FechaInicio = bandera.FechaInicio.AddDays(-1)
            bandera.FechaFin = bandera.FechaFin.AddDays(-1)
        End If

        ' Built from the components because lapse_ is a TimeSpan, not a DateTime. After the wrap
        ' above it always lies between zero and just under one day.
        Return Format(lapse_.Hours, "00") & ":" &
              Format(lapse_.Minutes, "00") & ":" &
              Format(lapse_.Seconds, "00")
    End Function

''' <summary>
''' Replaces bandera with the stored record for IdBandera and copies its fields onto the form.
''' </summary>
Private Sub CargarDatos()

        bandera = CLS_MENSAJE.GetBanderasById_(Me.IdBandera)

        If bandera IsNot Nothing Then
            txtID.Text = bandera.ClaveDestino
            txtID.Tag = bandera.Destino

            txtOrigen.Text = bandera.NombreOrigen
            txtLinea2.Text = bandera.Linea2
            txtUsuarioRemitente.Text = bandera.Linea3

            dtpFechaHoraInicio.Value = bandera.FechaInicio

            ' Hora is parsed by joining it to the start date's short text, so it must be a time
            ' CDate can read in the current culture. Only the hour and minute reach the spinners.
            NumericUpDown1.Value = CDate(bandera.FechaInicio.ToShortDateString & " " & bandera.Hora).Hour
            NumericUpDown2.Value = CDate(bandera.FechaInicio.ToShortDateString & " " & bandera.Hora).Minute



            txtMensaje.Text = bandera.Linea1

        Else

            ' When nothing is found, bandera becomes Nothing, so a later Save or Delete throws and
            ' its catch shows the message.
            MessageBox.Show("El mensaje no se encuentra. Probablemente fue eliminado o cancelado.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

''' <summary>
''' Opens the user lookup keyed on ID, seeded with txtID's text. A chosen row fills the ID, the
''' device name and the recipient key in the Tag.
''' </summary>
Private Sub F4_()
        Try


            Dim row As DataRow = Funciones.ayudaF4x_(Classes.CLS_USUARIO.GetAllUsuario_(), txtID.Text, "Datos de Usuario", "ID", "Usuario", "Dispositivo", "Nombre", String.Empty, String.Empty, String.Empty, String.Empty)

            If row IsNot Nothing Then

                txtID.Text = row.Item("ID")
                txtOrigen.Text = row.Item("Dispositivo")

                txtID.Tag = row.Item("CDESTINO_")

            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al operar la información" & ex.Message)
        End Try
    End Sub

''' <summary>
''' Same lookup keyed on Dispositivo and seeded with txtOrigen's text, so either box can drive the
''' choice; both write the same three values.
''' </summary>
Private Sub F4_1()
        Try
            Dim rowAux As DataRow = Funciones.ayudaF4x_(Classes.CLS_USUARIO.GetAllUsuario_(), txtOrigen.Text, "Datos de Usuario", "Dispositivo", "Nombre", "ID", "Usuario", String.Empty, String.Empty, String.Empty, String.Empty)

            If rowAux IsNot Nothing Then

                txtID.Text = rowAux.Item("ID")
                txtOrigen.Text = rowAux.Item("Dispositivo")

                txtID.Tag = rowAux.Item("CDESTINO_")

            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al operar la información" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Eventos"

#Region "KeyDown"

''' <summary>
''' F4 runs the lookup with ENABLE_T cleared, so the LostFocus match is skipped while it is open.
''' </summary>
Private Sub txtDestinoClave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
    If e.KeyCode = Keys.F4 Then
        ENABLE_T = False
        F4_()
        ENABLE_T = True
    End If
End Sub

Private Sub txtOrigenDescr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrigen.KeyDown
    If e.KeyCode = Keys.F4 Then
        ENABLE_T = False
        F4_1()
        ENABLE_T = True
    End If
End Sub


#End Region

#Region "DobleClick"

''' <summary>
''' Double-click gives the same lookup as F4, with the same ENABLE_T guard.
''' </summary>
Private Sub ctrl_u_Dobleclick_F4_RemitadoDescr(sender As Object, e As EventArgs) Handles txtID.DoubleClick
    ENABLE_T = False
    F4_()
    ENABLE_T = True
End Sub

Private Sub ctrl_u_Dobleclick_F4_Origen(sender As Object, e As EventArgs) Handles txtOrigen.DoubleClick
    ENABLE_T = False
    F4_1()
    ENABLE_T = True
End Sub

#End Region

#Region "LostFocus"

''' <summary>
''' Matches the typed ID against ds_usuario when the box loses focus.
''' </summary>
Private Sub txtRemitenteClave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.LostFocus
    Try

        If ENABLE_T = True Then


            If Not Bloqueo Then

                If Not txtID.Text.Trim = String.Empty Then
                    ' No wildcards are added, so LIKE acts as an exact match unless the user types
                    ' * or %. Doubling quotes keeps the text inside the filter literal.
                    Dim ColSearch() As DataRow = ds_usuario.Select("ID LIKE '" & txtID.Text.Trim.Replace("'", "''") & "'")

                    If Not ColSearch Is Nothing Then

                        If ColSearch.Length > 0 Then

                            ' With several matches, the first row wins.
                            Dim row As DataRow = ColSearch(0)
                            txtOrigen.Text = row.Item("Dispositivo")

                            txtID.Tag = row.Item("CDESTINO_")

                        Else

                            ' With no match, the old Tag is kept and focus returns to the box for
                            ' correction.
                            MessageBox.Show("Valor no establecido", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            txtID.Focus()

                        End If

                    End If

                End If

            End If

        End If
    Catch ex As Exception
        MessageBox.Show("Ocurrió un error al operar la información" & ex.Message)
    End Try

End Sub

''' <summary>
''' Mirror of the ID check: it matches on Dispositivo and fills the ID and the Tag.
''' </summary>
Private Sub txtRemitenteCorreo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigen.LostFocus
    Try
        If ENABLE_T = True Then


            If Not Bloqueo Then


                If Not txtOrigen.Text.Trim = String.Empty Then
                    Dim ColSearch() As DataRow = ds_usuario.Select("Dispositivo LIKE '" & txtOrigen.Text.Trim.Replace("'", "''") & "'")

                    If Not ColSearch Is Nothing Then

                        If ColSearch.Length > 0 Then

                            Dim row As DataRow = ColSearch(0)
                            txtID.Text = row.Item("ID")

                            txtID.Tag = row.Item("CDESTINO_")

                        Else

                            MessageBox.Show("Valor no establecido", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            txtOrigen.Focus()

                        End If

                    End If

                End If

            End If

        End If
    Catch ex As Exception
        MessageBox.Show("Ocurrió un error al operar la información" & ex.Message)
    End Try
End Sub

#End Region

#End Region

    ''' <summary>
    ''' Raises the event for the host, then disposes this control.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLater.Click
        RaiseEvent NextClick(sender, New EventArgs())
        Me.Dispose(True)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNests.Click
        RaiseEvent PrevClick(sender, New EventArgs())
        Me.Dispose(True)
    End Sub

    Private Sub CTRLFORMAINFO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CTRLFORMAINFO.Paint

    End Sub
End Class
End Namespace
