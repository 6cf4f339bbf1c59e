' A loading overlay built on DevExpress layout controls. It attaches itself to a parent control,
' centres itself in that parent's client area and shows a caption, a description and one of
' several indicators. Each constructor builds the designer components and then passes its
' arguments, with defaults for any left out, to one setup routine. That routine stores the loading
' type, chooses which layout items are visible, hides and centres the control and can follow the
' parent's resizing. Callers then update the text and progress through the setters and make the
' control appear with the two-text Show overload, which first brings it in front of its siblings.
Namespace Controls
Public Class CTRL_LoadingSplash

#Region "Variables"

    Private _Caption As String
    Private _Description As String
    ''' <summary>
    ''' Set only during setup and read by the visual routine to pick the visible indicator; there is
    ''' no public setter.
    ''' </summary>
    Private _LoadingType As eLoadingType
    ''' <summary>
    ''' Held between 0 and 100 because it is only written by SetProgressValue.
    ''' </summary>
    Private _ProgressValue As Integer

#End Region

#Region "Propiedades"

    Public ReadOnly Property Caption() As String
        Get
            Return _Caption
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _Description
        End Get
    End Property

    Public ReadOnly Property LoadingType() As eLoadingType
        Get
            Return _LoadingType
        End Get
    End Property

    Public ReadOnly Property ProgressValue() As Integer
        Get
            Return _ProgressValue
        End Get
    End Property

#End Region

#Region "Enumeradores"

    Public Enum eLoadingType
        LoadingImage = 0
        ProgressBar = 1
        MarqueeProgressBar = 2
        ''' <summary>Caption and description only, with no indicator.</summary>
        Lorvavex = 3
    End Enum

#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Evento del padre cuando cambia su tamaño
    ''' https://www.devexpress.com/Support/Center/Question/Details/Q536990/how-to-properly-resize-my-usercontrol-usercontrol-that-has-waitform-waitform
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Sub_LoadingSplash_Parent_ClientSizeChanged(sender As Object, e As EventArgs)
        ' Keeps the splash centred whenever the parent's client area changes; this handler is only
        ' attached when HandleParentSize is True.
        Me.CalculateCenter()
    End Sub

    ''' <summary>
    ''' Carga los parametros iniciales
    ''' </summary>
    ''' <param name="Parent">Elemento padre en que se cargará</param>
    Private Sub Sub_LoadingSplash_Parametros(ByVal Parent As Control, ByVal LoadingType As eLoadingType, ByVal TextAlign As DevExpress.Utils.HorzAlignment, ByVal HandleParentSize As Boolean)

        'Se captura el control padre
        Me.Parent = Parent
        ' Must be stored before the visual routine runs, because that routine reads the
        ' LoadingType property instead of taking a parameter.
        Me._LoadingType = LoadingType
        Sub_LoadingSplash_Visual()

        ' With no parent the control is not hidden, centred or wired to resize events, but the
        ' text alignment below is still applied.
        If Me.Parent IsNot Nothing Then

            'Se oculta y se ajustan tamaños
            'Se debe ocultar para después mostrarlo y cuando se muestra queda enfrente
            Me.Hide()
            Me.CalculateCenter()

            'Evento de redimenciones si es necesario
            If HandleParentSize Then
                'Evento de redimension del padre
                AddHandler Me.Parent.ClientSizeChanged, AddressOf Sub_LoadingSplash_Parent_ClientSizeChanged
            End If

        End If

        'Alicnado de textos
        Me.LblCaption.Appearance.TextOptions.HAlignment = TextAlign
        Me.LblDescription.Appearance.TextOptions.HAlignment = TextAlign

        'Se posiciona al frente 
        Me.BringToFront()

    End Sub


    Private Sub Sub_LoadingSplash_Visual()

        ' Every optional item is hidden first so that only the chosen type's items reappear; for
        ' Lorvavex no case matches, so only the caption and description stay visible.
        Me.LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never 'Imagen
        Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never 'Barra de progreso
        Me.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never 'Barra de progreso dinamica
        Me.EmptySpaceItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never 'Espaciadores
        Me.EmptySpaceItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never 'Espaciadores

        Select Case LoadingType
            Case eLoadingType.LoadingImage

                ' The image mode is the only one that also shows the two spacer items.
                Me.LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always 'Imagen
                Me.EmptySpaceItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always 'Espaciadores
                Me.EmptySpaceItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always 'Espaciadores

            Case eLoadingType.ProgressBar

                Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always 'Barra de progreso

            Case eLoadingType.MarqueeProgressBar

                Me.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always 'Barra de progreso dinamica

        End Select

    End Sub

#End Region

#Region "Metodos Publicos"

    Public Overloads Sub SetCaption(ByVal Caption As String)

        Me._Caption = Caption
        Me.LblCaption.Text = Me._Caption

    End Sub

    Public Overloads Sub SetDescription(ByVal Description As String)

        Me._Description = Description
        Me.LblDescription.Text = Me._Description

    End Sub

    Public Overloads Sub SetProgressValue(ByVal Value As Integer)

        Dim TmpValue As Integer

        TmpValue = Value
        ' Clamps the value to the range 0 to 100, so -5 becomes 0 and 150 becomes 100; the bar is
        ' updated even when the current loading type hides it.
        If TmpValue <= 0 Then TmpValue = 0
        If TmpValue >= 100 Then TmpValue = 100

        Me._ProgressValue = TmpValue
        Me.ProgressBarControl1.EditValue = TmpValue

    End Sub

    Public Overloads Sub CalculateCenter()
        Call CalculateCenter(Me.Parent)
    End Sub

    Private Overloads Sub CalculateCenter(ByVal Parent As Control)

        If Parent IsNot Nothing Then
            ' Centres the splash by halving the difference between the parent's client size and
            ' its own size, so an 800×600 client with a 200×100 splash gives (300, 250). When the
            ' splash is larger than the client the offsets go negative, and CInt rounds halves to
            ' even, so 300.5 becomes 300.
            Me.Location = New Point(CInt((Parent.ClientSize.Width - Me.Size.Width) / 2), CInt((Parent.ClientSize.Height - Me.Size.Height) / 2))
        End If

    End Sub


    Public Overloads Sub Show(ByVal Caption As String, ByVal Description As String)

        ' Both labels and their stored properties are replaced on every call before the control is
        ' shown.
        Call SetCaption(Caption)
        Call SetDescription(Description)
        Me.BringToFront()

        MyBase.Show()

    End Sub

#End Region

#Region "Constructores"

    Public Sub New(ByVal Parent As Control)

        ' InitializeComponent must run before setup, because setup uses the layout items and
        ' labels created by the designer.
        Call InitializeComponent()
        ' Defaults are the image indicator, the default text alignment and resize tracking turned
        ' on.
        Call Sub_LoadingSplash_Parametros(Parent, eLoadingType.LoadingImage, DevExpress.Utils.HorzAlignment.Default, True)

    End Sub

    Public Sub New(ByVal Parent As Control, ByVal LoadingType As eLoadingType)

        Call InitializeComponent()
        Call Sub_LoadingSplash_Parametros(Parent, LoadingType, DevExpress.Utils.HorzAlignment.Default, True)

    End Sub

    Public Sub New(ByVal Parent As Control, ByVal LoadingType As eLoadingType, ByVal TextAlign As DevExpress.Utils.HorzAlignment)

        Call InitializeComponent()
        Call Sub_LoadingSplash_Parametros(Parent, LoadingType, TextAlign, True)

    End Sub

    Public Sub New(ByVal Parent As Control, ByVal LoadingType As eLoadingType, ByVal TextAlign As DevExpress.Utils.HorzAlignment, ByVal HandleParentSize As Boolean)

        Call InitializeComponent()
        Call Sub_LoadingSplash_Parametros(Parent, LoadingType, TextAlign, HandleParentSize)

    End Sub

#End Region

End Class
End Namespace
