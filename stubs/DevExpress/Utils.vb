' Stand-in for DevExpress (DevExpress.Utils): a plain replacement that lets the suite's code run; it draws nothing of its own.
' Appearance, tool tips and image collections keep what is set and do nothing else.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum

    Public Enum HKeyPrefix
        [Default] = 0
        None = 1
        Show = 2
        Hide = 3
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
    End Enum

    Public Enum ToolTipType
        [Default] = 0
        Standard = 1
        SuperTip = 2
        Flyout = 3
    End Enum

    Public Enum ToolTipLocation
        [Default] = 0
        BottomLeft = 1
        BottomRight = 2
        BottomCenter = 3
        TopLeft = 4
        TopRight = 5
        TopCenter = 6
        LeftTop = 7
        LeftBottom = 8
        LeftCenter = 9
        RightTop = 10
        RightBottom = 11
        RightCenter = 12
    End Enum

    Public Enum ToolTipIconType
        None = 0
        Application = 1
        Asterisk = 2
        [Error] = 3
        Exclamation = 4
        Hand = 5
        Information = 6
        Question = 7
        Warning = 8
        WindLogo = 9
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
        Public Property HotkeyPrefix As HKeyPrefix
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    ''' <summary>Colours, font and text options; kept as set.</summary>
    Public Class AppearanceObject
        Public Event Changed As EventHandler
        Private fFont As Font
        Private fForeColor As Color = Color.Empty
        Private fBackColor As Color = Color.Empty
        Public Property Font As Font
            Get
                If fFont Is Nothing Then Return Control.DefaultFont
                Return fFont
            End Get
            Set(value As Font)
                fFont = value
                Options.UseFont = value IsNot Nothing
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return fForeColor
            End Get
            Set(value As Color)
                fForeColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return fBackColor
            End Get
            Set(value As Color)
                fBackColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property BorderColor As Color
        Public Property Image As Image
        Public Property FontStyleDelta As FontStyle
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Sub Reset()
            fFont = Nothing
            fForeColor = Color.Empty
            fBackColor = Color.Empty
        End Sub
        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            fFont = source.fFont
            fForeColor = source.fForeColor
            fBackColor = source.fBackColor
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Applies what was set to a WinForms control.</summary>
        Friend Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If fFont IsNot Nothing Then c.Font = fFont
            If Not fForeColor.IsEmpty Then c.ForeColor = fForeColor
            If Not fBackColor.IsEmpty Then
                Try
                    c.BackColor = fBackColor
                Catch ex As ArgumentException
                End Try
            End If
        End Sub
    End Class

    ''' <summary>How a value is shown as text (FormatString / FormatType).</summary>
    Public Class FormatInfo
        Public Property FormatString As String = String.Empty
        Public Property FormatType As FormatType
        Public Property Format As IFormatProvider
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            If Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Dim fs As String = FormatString
                If fs.Contains("{") Then Return String.Format(Format, fs, value)
                Return DirectCast(value, IFormattable).ToString(fs, Format)
            End If
            Return Convert.ToString(value)
        End Function
    End Class

    ''' <summary>Images held by key and index.</summary>
    Public Class ImageCollectionImages
        Inherits CollectionBase
        Private ReadOnly fKeys As New List(Of String)
        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return DirectCast(List(index), Image)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As Image
            Get
                Dim i As Integer = fKeys.IndexOf(key)
                If i < 0 OrElse i >= List.Count Then Return Nothing
                Return DirectCast(List(i), Image)
            End Get
        End Property
        Public Function Add(image As Image) As Integer
            Return List.Add(image)
        End Function
        Public Function Add(image As Image, key As String) As Integer
            Dim i As Integer = List.Add(image)
            SetKeyName(i, key)
            Return i
        End Function
        Public Sub AddRange(images As Image())
            For Each img As Image In images
                List.Add(img)
            Next
        End Sub
        Public Sub SetKeyName(index As Integer, name As String)
            While fKeys.Count <= index
                fKeys.Add(String.Empty)
            End While
            fKeys(index) = name
        End Sub
        Public ReadOnly Property Keys As List(Of String)
            Get
                Return fKeys
            End Get
        End Property
    End Class

    ''' <summary>Serialised image list as the designer stores it; holds nothing of its own.</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Images As New ImageCollectionImages
        Public Property ImageStream As ImageCollectionStreamer
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property TransparentColor As Color
        Public Sub AddImage(image As Image)
            Images.Add(image)
        End Sub
        Public Sub AddImage(image As Image, key As String)
            Images.Add(image, key)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public MustInherit Class BaseToolTipItem
        Public Property Appearance As New AppearanceObject
        Public Property Image As Image
        Public Property ImageOptions As New ToolTipItemImageOptions
    End Class

    Public Class ToolTipItemImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property Images As Object
        Public Property SvgImage As Object
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
        Public Property Text As String = String.Empty
        Public Property LeftIndent As Integer
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As BaseToolTipItem
            Get
                Return DirectCast(List(index), BaseToolTipItem)
            End Get
        End Property
        Public Function Add(item As BaseToolTipItem) As Integer
            Return List.Add(item)
        End Function
        Public Function Add(text As String) As ToolTipItem
            Dim t As New ToolTipItem With {.Text = text}
            List.Add(t)
            Return t
        End Function
        Public Function AddSeparator() As ToolTipSeparatorItem
            Dim s As New ToolTipSeparatorItem
            List.Add(s)
            Return s
        End Function
        Public Function AddTitle(text As String) As ToolTipTitleItem
            Dim t As New ToolTipTitleItem With {.Text = text}
            List.Add(t)
            Return t
        End Function
    End Class

    ''' <summary>A rich tool tip: a list of title, text and separator items.</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
        Public Property FixedTooltipWidth As Boolean
        Public Property MaxWidth As Integer
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public Property Padding As Padding
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Items.Count = 0
            End Get
        End Property
        Public Sub Setup(args As SuperToolTipSetupArgs)
            Items.Clear()
            If args Is Nothing Then Return
            If Not String.IsNullOrEmpty(args.Title.Text) Then Items.Add(args.Title)
            If Not String.IsNullOrEmpty(args.Contents.Text) Then Items.Add(args.Contents)
            If Not String.IsNullOrEmpty(args.Footer.Text) Then
                Items.AddSeparator()
                Items.Add(args.Footer)
            End If
        End Sub
    End Class

    Public Class SuperToolTipSetupArgs
        Public ReadOnly Property Title As New ToolTipTitleItem
        Public ReadOnly Property Contents As New ToolTipItem
        Public ReadOnly Property Footer As New ToolTipTitleItem
        Public Property ShowFooterSeparator As Boolean
    End Class

    ''' <summary>Shows plain tool tips through a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly fTip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ToolTipType As ToolTipType
        Public Property ToolTipLocation As ToolTipLocation
        Public Property Rounded As Boolean
        Public Property AllowHtmlText As Boolean
        Public Property Active As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler
        Public Event BeforeShow As EventHandler
        Public Sub SetToolTip(c As Control, text As String)
            fTip.SetToolTip(c, text)
        End Sub
        Public Sub SetTitle(c As Control, title As String)
        End Sub
        Public Sub ShowHint(text As String)
        End Sub
        Public Sub ShowHint(text As String, location As Point)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils

    ''' <summary>Which parts of a layout are saved or restored; a marker the stand-in keeps.</summary>
    Public Class OptionsLayoutBase
        Public Shared ReadOnly Property FullLayout As New OptionsLayoutBase
    End Class

End Namespace

Namespace DevExpress.Utils

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Class KeyShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
    End Class

    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(buttons As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(buttons, clicks, x, y, delta)
        End Sub
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace DevExpress.Utils.Menu

End Namespace

Namespace DevExpress.Utils

    Public Class ToolTipControlInfo
        Public Sub New()
        End Sub
        Public Sub New(obj As Object, text As String)
            [Object] = obj
            Me.Text = text
        End Sub
        Public Property [Object] As Object
        Public Property Text As String
        Public Property Title As String
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipType As ToolTipType
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(control As Control, pt As Point)
            SelectedControl = control
            ControlMousePosition = pt
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
        Public Property SelectedObject As Object
    End Class

    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>A vector image as the designer stores it; the stand-in draws none.</summary>
    <Serializable>
    Public Class SvgImage
    End Class

End Namespace
