' Shows a compact menu form for messages that grows to host a side panel of options and then an
' embedded message or list control. Every constructor centres the form on the primary screen,
' shrinks it to 216 by 180 and wires the btnAdmin and btnOtro3 click handlers. On load, the
' BusqTipo value can click through a panel and a sub-option so the caller lands directly on a
' screen. Width tracks the state: 216 for the menu alone, 440 with a side panel, 664 with a hosted
' control. Escape either disposes the form or removes the first hosted control, depending on which
' buttons are enabled.
Option Explicit On
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.EVRERA.Controls

Namespace Forms

Public Class Mensajes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Event FormClosed()

    Private vUSR As CLS_USUARIO
    Private Busq As Boolean = True
    ''' <summary>
    ''' Read only on Load to choose the automatic click path; RegresarOpciones clears it.
    ''' </summary>
    Private BusqTipo As String = String.Empty
    Private BusqIdBandera As Integer = 0
    Private DefaultHeight As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        vUSR = New CLS_USUARIO

        ' Centring uses the designer's ClientSize because Height and Width are reassigned only
        ' afterwards; for a 1920-wide work area and a 200-wide client area, X = (1920 - 200) \ 2 =
        ' 860.
        Dim Pos As Point = New Point
        Pos.X = (Screen.PrimaryScreen.WorkingArea.Width - ClientSize.Width) \ 2
        Pos.Y = (Screen.PrimaryScreen.WorkingArea.Height - ClientSize.Height) \ 2
        Location = Pos

        Height = 180
        Width = 216
        AddHandler btnAdmin.Click, AddressOf btnAdmin_Click
        AddHandler btnOtro3.Click, AddressOf btnOtro3_Click
    End Sub

    Public Sub New(ByVal mUSR As CLS_USUARIO)
        MyBase.New()
        InitializeComponent()
        vUSR = mUSR

        Dim Pos As Point = New Point
        Pos.X = (Screen.PrimaryScreen.WorkingArea.Width - ClientSize.Width) \ 2
        Pos.Y = (Screen.PrimaryScreen.WorkingArea.Height - ClientSize.Height) \ 2
        Location = Pos

        Height = 180
        Width = 216
        AddHandler btnAdmin.Click, AddressOf btnAdmin_Click
        AddHandler btnOtro3.Click, AddressOf btnOtro3_Click
    End Sub

    Public Sub New(ByVal mUSR As CLS_USUARIO, ByVal Tipo As String)
        MyBase.New()
        InitializeComponent()
        vUSR = mUSR
        BusqTipo = Tipo

        Dim Pos As Point = New Point
        Pos.X = (Screen.PrimaryScreen.WorkingArea.Width - ClientSize.Width) \ 2
        Pos.Y = (Screen.PrimaryScreen.WorkingArea.Height - ClientSize.Height) \ 2
        Location = Pos

        Height = 180
        Width = 216
        AddHandler btnAdmin.Click, AddressOf btnAdmin_Click
        AddHandler btnOtro3.Click, AddressOf btnOtro3_Click
    End Sub

    Public Sub New(ByVal mUSR As CLS_USUARIO, ByVal Tipo As String, ByVal IdBandera As Integer)
        MyBase.New()
        InitializeComponent()
        vUSR = mUSR
        BusqTipo = Tipo
        BusqIdBandera = IdBandera

        Dim Pos As Point = New Point
        Pos.X = (Screen.PrimaryScreen.WorkingArea.Width - ClientSize.Width) \ 2
        Pos.Y = (Screen.PrimaryScreen.WorkingArea.Height - ClientSize.Height) \ 2
        Location = Pos

        Height = 180
        Width = 216
        AddHandler btnAdmin.Click, AddressOf btnAdmin_Click
        AddHandler btnOtro3.Click, AddressOf btnOtro3_Click
    End Sub

#End Region
    ''' <summary>
    ''' An empty or unrecognised BusqTipo leaves the plain menu. Any exception from the simulated
    ''' clicks is shown in a message box rather than stopping the load.
    ''' </summary>
    Private Sub Mensajes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The panel button must be clicked before btnAdmin, because that click is what makes
            ' PanelNuevoSubopc visible and widens the form.
            If BusqTipo = "MensajeNuevo" Then
                btnMensajeNuevo.PerformClick()
                btnAdmin.PerformClick()

            ElseIf BusqTipo = "Buscar_Predecesor" Then
                btnMensajeBuscar.PerformClick()
                btnOtro3.PerformClick()

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub Mensajes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then

            Call CerrarForm(e)

        End If
    End Sub

#Region "INICIO: Funciones de controles Clic, Mouse, etc"
    ''' <summary>
    ''' Disables the four menu buttons so only one panel is open at a time. It shows the new-message
    ''' panel at (232, 8), which fits only once the width is 440.
    ''' </summary>
    Private Sub AbrirSubopciones(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMensajeNuevo.Click
        ' clic
        Dim CBMensajeNuevo As System.Windows.Forms.Button
        CBMensajeNuevo = CType(sender, System.Windows.Forms.Button)

        Dim PuntoLocalizacion As System.Drawing.Point = New Point(232, 8)

        btnMensajeNuevo.Enabled = False
        btnMensajeBuscar.Enabled = False
        btnBuscarFolio.Enabled = False
        btnBusq.Enabled = False
        PanelNuevoSubopc.Visible = True
        Panel1.Visible = False
        PanelNuevoSubopc.Location = PuntoLocalizacion
        Me.Width = 440

    End Sub

    ''' <summary>
    ''' Mirrors AbrirSubopciones but shows Panel1 and hides PanelNuevoSubopc, so the two panels are
    ''' never visible together.
    ''' </summary>
    Private Sub AbrirSubopciones2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMensajeBuscar.Click
        ' clic
        Dim CBMensajeBuscar As System.Windows.Forms.Button
        CBMensajeBuscar = CType(sender, System.Windows.Forms.Button)

        Dim PuntoLocalizacion As System.Drawing.Point = New Point(232, 8)

        btnMensajeNuevo.Enabled = False
        btnMensajeBuscar.Enabled = False
        btnBuscarFolio.Enabled = False
        btnBusq.Enabled = False
        PanelNuevoSubopc.Visible = False
        Panel1.Visible = True
        Panel1.Location = PuntoLocalizacion
        Me.Width = 440

    End Sub

    Private Sub CerrarSubopciones(ByVal sender As System.Object, ByVal e As System.EventArgs)

        btnMensajeNuevo.Enabled = True
        btnBusq.Enabled = True
        Me.Width = 216

    End Sub

    Private Sub btnRegresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresar.Click, btnOtro2.Click
        RegresarOpciones()
    End Sub

    ''' <summary>
    ''' The hosted CTRL_MESSAGES sits below the menu at (8, 136). Its RegresarClick is routed to
    ''' btnIDPANEL_Click so the form can react when the control asks to go back.
    ''' </summary>
    Private Sub btnGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneral.Click
        Dim nMensaje As CTRL_MENSAJES
        Dim PuntoLocalizacion As System.Drawing.Point = New Point(8, 136)

        btnGeneral.Enabled = False
        btnAdmin.Enabled = False
        btnRegresar.Enabled = False

        nMensaje = New CTRL_MENSAJES(vUSR, True)
        nMensaje.Location = PuntoLocalizacion
        AddHandler nMensaje.RegresarClick, AddressOf btnIDPANEL_Click
        Me.Controls.Add(nMensaje)
        nMensaje.BringToFront()

        Me.Height = 470
        Me.Width = 664

    End Sub

    ''' <summary>
    ''' Builds the same list as btnGeneral3_Click except for the second constructor argument, 0 here
    ''' and 1 there.
    ''' </summary>
    Private Sub btnAdmin3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdmin3.Click
        ' Mostrar Bandeja a Administración
        Dim nFORM As CTRL_LISTA
        Dim PuntoLocalizacion As System.Drawing.Point = New Point(8, 136)

        btnOtro3.Enabled = False
        btnAdmin3.Enabled = False
        btnOtro2.Enabled = False
        btnGeneral3.Enabled = False

        nFORM = New CTRL_LISTA(vUSR, 0)
        nFORM.Location = PuntoLocalizacion
        AddHandler nFORM.RegresarClick, AddressOf btnIDPANEL_Click
        AddHandler nFORM.SelectedClicked, AddressOf btnOtro3_SelectedClick


        Me.Controls.Add(nFORM)
        nFORM.BringToFront()

        Me.Height = 448
        Me.Width = 664
    End Sub

    ''' <summary>
    ''' Disposing the form closes it, so the search button acts as the exit from the menu.
    ''' </summary>
    Private Sub btnBusq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusq.Click
        Dispose(True)
    End Sub

    Private Sub btnGeneral3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneral3.Click
        ' Mostrar Bandeja General
        Dim nFORM As CTRL_LISTA
        Dim PuntoLocalizacion As System.Drawing.Point = New Point(8, 136)

        btnOtro3.Enabled = False
        btnAdmin3.Enabled = False
        btnOtro2.Enabled = False
        btnGeneral3.Enabled = False

        nFORM = New CTRL_LISTA(vUSR, 1)
        nFORM.Location = PuntoLocalizacion
        AddHandler nFORM.RegresarClick, AddressOf btnIDPANEL_Click
        AddHandler nFORM.SelectedClicked, AddressOf btnOtro3_SelectedClick

        Me.Controls.Add(nFORM)
        nFORM.BringToFront()

        Me.Height = 448
        Me.Width = 664
    End Sub
#End Region

    ''' <summary>
    ''' Re-enables the menu buttons and sets the width back to 216. An open panel at x = 232 then
    ''' lies outside the client area.
    ''' </summary>
    Private Sub RegresarOpciones()
        ' Regresar Opciones

        btnMensajeNuevo.Enabled = True
        btnMensajeBuscar.Enabled = True
        btnBusq.Enabled = True

        BusqTipo = String.Empty
        Me.Width = 216

    End Sub

    ''' <summary>
    ''' With btnBusq enabled, meaning no panel is open, Escape disposes the form. Otherwise, when a
    ''' panel is visible, Escape removes one hosted control or, if there is none, returns to the
    ''' menu.
    ''' </summary>
    Private Sub CerrarForm(ByRef e As System.Windows.Forms.KeyEventArgs)

        If btnBusq.Enabled = True Then
            MyBase.Dispose()
        End If

        If PanelNuevoSubopc.Visible = True Or Panel1.Visible = True Then

            ' Indexes with V - 1 and leaves on the first match, so one Escape removes at most one
            ' hosted control.
            For V = 1 To Controls.Count

                Dim TipoControl As String = Controls(V - 1).GetType().ToString()

                ' Compares full type-name strings, so only these exact types match; a derived type
                ' would not.
                If TipoControl = "LORVAVEX.EVRERA.Controls.CTRL_MENSAJES" Or
                    TipoControl = "LORVAVEX.EVRERA.Controls.CTRL_LISTA" Or
                    TipoControl = "LORVAVEX.EVRERA.Controls.CTRL_DETALLE" Or
                    TipoControl = "LORVAVEX.EVRERA.Controls.BuscarForm_New" Then

                    e.Handled = False

                    Controls(V - 1).Dispose()
                    btnIDPANEL_Click(Me, e)

                    Exit Sub
                End If

            Next

            ' Reached only when no hosted control was found, so Escape then closes the side panel
            ' instead.
            RegresarOpciones()
        End If
    End Sub

#Region "METODO PURO"

#End Region
#Region "METODO PINTA"
    Private Sub PanelNuevoSubopc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelNuevoSubopc.Paint

    End Sub

#End Region

    Private Structure MSG
        Dim NoMsgInforme As String
        Dim Depende As String
    End Structure

End Class

End Namespace
