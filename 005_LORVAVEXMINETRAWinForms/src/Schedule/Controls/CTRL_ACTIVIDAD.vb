' Shows one scheduled activity as a small clickable block: a description label, a coloured bar for
' its duration, a context menu for its status and a hidden date picker. Appearance comes from
' properties that must be set before Load, which reads them once. Mouse input from the control and
' its children is funnelled through shared handlers and passed on as the control's own events.
' Status requests from the menu and new dates from the picker are only raised as events, so the
' owner decides what to store.
Namespace Schedule.Controls
Public Class CTRL_ACTIVIDAD
    Inherits System.Windows.Forms.UserControl

#Region " Eventos "

    Public Event ActividadDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MouseSobreActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseDownActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseUpActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Raised in two cases: when Status is assigned, with the stored value, and when a menu item is
    ''' picked, with the requested value while Status stays unchanged.
    ''' </summary>
    Public Event CambioStatusActividad(ByVal sender As Object, ByVal Status As Integer)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)

#End Region

#Region " Atributos "

    Private _ColorFondo As Color
    Private _ColorTexto As Color
    Private _ColorDuracion As Color
    Private _Fecha As Date
    Private _HraInicio As String
    Private _HraFin As String
    Private _Descripcion As String
    Private _Documento As Integer
    Private _Status As Integer
    Private _Usuario As String
    Private _Duracion As Integer
    Private _IniDuracion As Integer
    Private _Bloque As Integer
    Private _IdDET As Integer
    Private _DiferenciaX As Integer
    Private _DiferenciaY As Integer
    Private _Id As Integer
    Private _IsModify As Boolean = False
    ''' <summary>
    ''' An empty string means normal weight and any other text means bold, checked once in Load.
    ''' </summary>
    Private _HighPriority As String = ""
    Private _ActType As String

#End Region

    ''' <summary>
    ''' Toggled by quick press-and-release pairs in Control_MouseUp; set back to False on Load and
    ''' on any slow release.
    ''' </summary>
    Private YaSeHizoDoubleClick As Boolean
    ''' <summary>
    ''' Time of the last mouse down that was not turned into the context menu; Control_MouseUp
    ''' measures the press length from it.
    ''' </summary>
    Private tiempo_Click As Date

    Public Sub New()

        MyBase.New()
        InitializeComponent()

    End Sub

#Region "Propiedades "

    Public Property ActType() As String
        Get
            Return _ActType
        End Get
        Set(ByVal Value As String)
            _ActType = Value
        End Set
    End Property

    Public Property HighPriority() As String
        Get
            Return _HighPriority
        End Get
        Set(ByVal Value As String)
            _HighPriority = Value
        End Set
    End Property

    Public Property ColorFondo() As Color
        Get
            Return _ColorFondo
        End Get
        Set(ByVal Value As Color)
            _ColorFondo = Value
        End Set
    End Property

    Public Property ColorTexto() As Color
        Get
            Return _ColorTexto
        End Get
        Set(ByVal Value As Color)
            _ColorTexto = Value
        End Set
    End Property

    Public Property ColorDuracion() As Color
        Get
            Return _ColorDuracion
        End Get
        Set(ByVal Value As Color)
            _ColorDuracion = Value
        End Set
    End Property

    Public Property Fecha() As Date
        Get
            Return _Fecha
        End Get
        Set(ByVal Value As Date)
            _Fecha = Value
        End Set
    End Property

    Public Property HraInicio() As String
        Get
            Return _HraInicio
        End Get
        Set(ByVal Value As String)
            _HraInicio = Value
        End Set
    End Property

    Public Property HraFin() As String
        Get
            Return _HraFin
        End Get
        Set(ByVal Value As String)
            _HraFin = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return _Descripcion
        End Get
        Set(ByVal Value As String)
            _Descripcion = Value
            ' Every assignment re-truncates the label text, so the label width should already be
            ' final when Descripcion is set.
            AjustaTexto_()
        End Set
    End Property

    Public Property Documento() As Integer
        Get
            Return _Documento
        End Get
        Set(ByVal Value As Integer)
            _Documento = Value
        End Set
    End Property

    Public Property Status() As Integer
        Get
            Return _Status
        End Get
        Set(ByVal Value As Integer)
            _Status = Value
            ' Raised on every assignment, even when the value is unchanged.
            RaiseEvent CambioStatusActividad(Me, Value)
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal Value As String)
            _Usuario = Value
        End Set
    End Property

    Public Property Duracion() As Integer
        Get
            Return _Duracion
        End Get
        Set(ByVal Value As Integer)
            _Duracion = Value
        End Set
    End Property

    Public Property IniDuracion() As Integer
        Get
            Return _IniDuracion
        End Get
        Set(ByVal Value As Integer)
            _IniDuracion = Value
        End Set
    End Property

    Public Property Bloque() As Integer
        Get
            Return _Bloque
        End Get
        Set(ByVal Value As Integer)
            _Bloque = Value
        End Set
    End Property

    Public Property IdDET() As Integer
        Get
            Return _IdDET
        End Get
        Set(ByVal Value As Integer)
            _IdDET = Value
        End Set
    End Property

    Public Property DiferenciaX() As Integer
        Get
            Return _DiferenciaX
        End Get
        Set(ByVal Value As Integer)
            _DiferenciaX = Value
        End Set
    End Property

    Public Property DiferenciaY() As Integer
        Get
            Return _DiferenciaY
        End Get
        Set(ByVal Value As Integer)
            _DiferenciaY = Value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal Value As Integer)
            _Id = Value
        End Set
    End Property

    Public Property IsModify() As Boolean
        Get
            Return _IsModify
        End Get
        Set(ByVal Value As Boolean)
            _IsModify = Value
        End Set
    End Property

#End Region

#Region " Despachadores de Eventos Internos "

    ''' <summary>
    ''' In WinForms, DoubleClick arrives before the second MouseUp, so setting DobleClicYaEjecutado_
    ''' here lets that MouseUp swallow its MouseUpActividad. Removing the tooltips keeps a stale one
    ''' from covering whatever the double click opens.
    ''' </summary>
    Private Sub Control_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, Panel1.DoubleClick, lbDescripcion.DoubleClick, lbColorDuracion.DoubleClick
        ToolTip1.RemoveAll()
        DobleClicYaEjecutado_ = True
        RaiseEvent ActividadDoubleClick(Me, New EventArgs)
    End Sub

    Private Sub CTRL_ACTIVIDAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Colours, fonts and the duration bar are applied only here, so later changes to
        ' ColorFondo, ColorTexto, Duracion or HighPriority are not redrawn.
        MostrarConfigActividadesDT()
        lbDescripcion.BackColor = ColorFondo
        lbDescripcion.ForeColor = ColorTexto
        Panel1.BackColor = ColorFondo
        Dim FontBold As New Font(lbDescripcion.Font, FontStyle.Bold)
        Dim FontNormal As New Font(lbDescripcion.Font, FontStyle.Regular)

        If _HighPriority = "" Then
            lbDescripcion.Font = FontNormal
        Else
            lbDescripcion.Font = FontBold
        End If
        YaSeHizoDoubleClick = False
    End Sub

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Panel1.MouseDown, lbDescripcion.MouseDown, lbColorDuracion.MouseDown
        ' Status values of 3 and above get no menu: a right click on them goes to the else branch
        ' and is reported as a normal mouse down.
        If e.Button = System.Windows.Forms.MouseButtons.Right And Status < 3 Then
            'Mostrar menú contextual
            ContextMenu1.Show(Me, Me.PointToClient(MousePosition))
        Else
            tiempo_Click = Now()
            RaiseEvent MouseDownActividad(Me, e)
        End If
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Panel1.MouseMove, lbDescripcion.MouseMove, lbColorDuracion.MouseMove
        ' Drag-style move notifications are only raised for activities with Status below 3.
        If e.Button <> System.Windows.Forms.MouseButtons.Right And Status < 3 Then
            RaiseEvent MouseSobreActividad(Me, e)
        End If
    End Sub

    Private Sub Control_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover, Panel1.MouseHover, lbDescripcion.MouseHover, lbColorDuracion.MouseHover
        ' Shows the full text on whichever child the pointer is over, because the label may be cut
        ' off by AjustaTexto_.
        ToolTip1.SetToolTip(CType(sender, Control), _Descripcion)
    End Sub

    ''' <summary>
    ''' Set by Control_DoubleClick and cleared by the next qualifying MouseUp, which then raises
    ''' nothing.
    ''' </summary>
    Dim DobleClicYaEjecutado_ As Boolean
    Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Panel1.MouseUp, lbDescripcion.MouseUp, lbColorDuracion.MouseUp
        If e.Button <> System.Windows.Forms.MouseButtons.Right And Status < 3 Then
            ' Ticks are 100 ns units, so the threshold of 1,400,000 ticks is 0.14 s between mouse
            ' down and this mouse up.
            Dim DiferenciaTiempo As Long = Now().Ticks - tiempo_Click.Ticks

            ' In every branch below, MouseUpActividad is raised exactly when DobleClicYaEjecutado_
            ' is False, and the flag is cleared otherwise; the timing only changes
            ' YaSeHizoDoubleClick.
            If DiferenciaTiempo < 1400000 Then
                'Click Anterior fue lo suficientemente rapido como para considerarse un DobleClick
                If YaSeHizoDoubleClick Then
                    'YaSeHizoDoubleClick indica que ya se promovio el evento DobleClick y este click es el segundo del doble click que 
                    'no debe ser considerado como click simple
                    YaSeHizoDoubleClick = False
                    ' ActividadDoubleClick is raised only by Control_DoubleClick.

                    If DobleClicYaEjecutado_ = False Then
                        RaiseEvent MouseUpActividad(Me, e)
                    Else
                        DobleClicYaEjecutado_ = False
                        Exit Sub
                    End If
                Else
                    'No ha promovido un DobleClick, entonces falta el segundo click
                    YaSeHizoDoubleClick = True
                    If DobleClicYaEjecutado_ = False Then
                        RaiseEvent MouseUpActividad(Me, e)
                    Else
                        DobleClicYaEjecutado_ = False
                    End If
                End If
            Else
                'El click anterior fue lento. El usuario no intenta un DobleClick, sino que selecciona una actividad
                YaSeHizoDoubleClick = False
                If DobleClicYaEjecutado_ = False Then
                    RaiseEvent MouseUpActividad(Me, e)
                Else
                    DobleClicYaEjecutado_ = False
                End If
            End If
        End If

    End Sub

#End Region

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Each menu item asks for a fixed status: MenuItem1 gives 1, MenuItem2 gives 4 and
        ' MenuItem3 gives 3.
        RaiseEvent CambioStatusActividad(Me, 3)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent CambioStatusActividad(Me, 2)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        RaiseEvent CambioStatusActividad(Me, 1)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        RaiseEvent CambioStatusActividad(Me, 4)
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Check marks and Enabled flags are only ever set here, never cleared, so they stay from
        ' one popup to the next. Status 3 leaves only MenuItem3 usable among the first three, and
        ' status 4 leaves only MenuItem2.
        Select Case Status
            Case 1
                MenuItem1.Checked = True
            Case 2
                MenuItem1.Checked = True
            Case 3
                MenuItem3.Checked = True
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 4
                MenuItem2.Checked = True
                MenuItem1.Enabled = False
                MenuItem3.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Allows about 6 pixels per character. Example: a width of 60 allows 10 characters, so a
    ''' 15-character description becomes its first 7 characters plus "...". If the allowance is
    ''' under 3, the full text is shown. Descripcion must not be Nothing, because its Length is
    ''' read.
    ''' </summary>
    Public Sub AjustaTexto_()
        Dim CantCarAdmitidos As Integer = Me.lbDescripcion.Width \ 6
        If _Descripcion.Length > CantCarAdmitidos Then
            If CantCarAdmitidos >= 3 Then
                lbDescripcion.Text = String.Format("{0}...", Mid(_Descripcion, 1, CantCarAdmitidos - 3))
                Exit Sub
            End If
        End If
        lbDescripcion.Text = _Descripcion
    End Sub

    ''' <summary>
    ''' IniDuracion and Duracion are used directly as pixel offset and height inside the control, so
    ''' the owner must convert times to pixels before Load.
    ''' </summary>
    Private Sub MostrarConfigActividadesDT()
        lbColorDuracion.Top = IniDuracion
        lbColorDuracion.Height = Duracion
        lbColorDuracion.BackColor = ColorDuracion
    End Sub

    Private Sub MenuItemEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemEliminar.Click
        cboTiempo.Top = lbDescripcion.Top
        ' Places the date picker's left edge at the horizontal middle of the description label,
        ' level with its top.
        cboTiempo.Left = CInt(lbDescripcion.Left + lbDescripcion.Width / 2)
        cboTiempo.Visible = True
    End Sub

    Private Sub cboTiempo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTiempo.ValueChanged
        ' The new date is only passed on through DateChanged; Fecha is not updated here.
        Dim nuevaFecha As Date = cboTiempo.Value
        cboTiempo.Visible = False
        RaiseEvent DateChanged(Me, nuevaFecha)
    End Sub

    Private Sub cboTiempo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTiempo.LostFocus
        ' Leaving the picker hides it without raising DateChanged.
        cboTiempo.Visible = False
    End Sub

    Private Sub lbDescripcion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbDescripcion.Click
        ' A click on any child hides the picker, which cancels a date choice already started.
        cboTiempo.Visible = False
    End Sub

    Private Sub lbColorDuracion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbColorDuracion.Click
        cboTiempo.Visible = False
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        cboTiempo.Visible = False
    End Sub

End Class

End Namespace
