' Stand-in for DevExpress (DevExpress.XtraEditors.Controls and .Mask): editor buttons, lookup columns, list items,
' event arguments and option kinds of the editors. Plain holders; the editors in XtraEditors.vb act on them.
Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ellipsis = 6
        Combo = 7
        Plus = 8
        Minus = 9
        Delete = 10
        OK = 11
        Undo = 12
        Redo = 13
        Search = 14
        Clear = 15
        SpinUp = 16
        SpinDown = 17
        SpinLeft = 18
        SpinRight = 19
        DropDown = 20
        [Default] = 21
    End Enum

    Public Enum BorderStyles
        NoBorder = 0
        Simple = 1
        Flat = 2
        HotFlat = 3
        UltraFlat = 4
        Style3D = 5
        Office2003 = 6
        [Default] = 7
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
        UserDefined = 2
        Style16 = 16
    End Enum

    Public Enum ShowDropDown
        SingleClick = 0
        DoubleClick = 1
        Never = 2
    End Enum

    Public Enum BestFitMode
        None = 0
        BestFit = 1
        BestFitResizePopup = 2
    End Enum

    Public Enum SearchMode
        OnlyInPopup = 0
        AutoComplete = 1
        AutoFilter = 2
        AutoSearch = 3
    End Enum

    Public Enum PopupFilterMode
        [Default] = 0
        StartsWith = 1
        Contains = 2
    End Enum

    Public Enum ExceptionMode
        DisplayError = 0
        ThrowException = 1
        NoAction = 2
        Ignore = 3
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        StretchHorizontal = 3
        StretchVertical = 4
        Squeeze = 5
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum

    Public Enum PictureStoreMode
        [Default] = 0
        [Object] = 1
        ByteArray = 2
        Image = 3
    End Enum

    Public Enum ProgressViewStyle
        [Default] = 0
        Solid = 1
        Broken = 2
    End Enum

    ''' <summary>One button of a ButtonEdit-based editor.</summary>
    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind
            Me.Caption = caption
        End Sub
        ' The designer's long form; the arguments that matter here are kind, caption, visible, tag and tool tip.
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As Object, image As Image, shortcut As Object, appearance As DevExpress.Utils.AppearanceObject, toolTip As String, tag As Object, superTip As DevExpress.Utils.SuperToolTip, enableImageTransparency As Boolean)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.Image = image
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub
        ' The designer's newer long form: kind, caption, width, enabled, visible, isLeft, image options, shortcut,
        ' four appearances (normal, hovered, pressed, disabled), tool tip, tag, super tip and tool tip anchor.
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut, appearance As DevExpress.Utils.AppearanceObject, appearanceHovered As DevExpress.Utils.AppearanceObject, appearancePressed As DevExpress.Utils.AppearanceObject, appearanceDisabled As DevExpress.Utils.AppearanceObject, toolTip As String, tag As Object, superTip As DevExpress.Utils.SuperToolTip, toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            Me.New(kind, caption, width, enabled, visible, isLeft, Nothing, Nothing, shortcut, appearance, toolTip, tag, superTip, False)
            If imageOptions IsNot Nothing Then _ImageOptions = imageOptions
            Me.Shortcut = shortcut
        End Sub
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = String.Empty
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Image As Image
        Public Property ToolTip As String = String.Empty
        Public Property Tag As Object
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As New EditorButtonImageOptions
        Friend Property Collection As EditorButtonCollection
        Public ReadOnly Property Index As Integer
            Get
                If Collection Is Nothing Then Return -1
                Return Collection.IndexOf(Me)
            End Get
        End Property
    End Class

    Public Class EditorButtonImageOptions
        Inherits DevExpress.XtraEditors.SimpleButtonImageOptions
    End Class

    ''' <summary>An item of a combo that carries a value.</summary>
    Public Class ComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits CollectionBase
        Public Event CollectionChanged As CollectionChangeEventHandler
        Default Public ReadOnly Property Item(index As Integer) As EditorButton
            Get
                Return DirectCast(List(index), EditorButton)
            End Get
        End Property
        Public Function Add(button As EditorButton) As Integer
            Return List.Add(button)
        End Function
        Public Sub AddRange(buttons As EditorButton())
            For Each b As EditorButton In buttons
                List.Add(b)
            Next
        End Sub
        Public Function IndexOf(button As EditorButton) As Integer
            Return List.IndexOf(button)
        End Function
        Public Sub Insert(index As Integer, button As EditorButton)
            List.Insert(index, button)
        End Sub
        Public Sub Remove(button As EditorButton)
            List.Remove(button)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, EditorButton).Collection = Me
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, value))
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, value))
        End Sub
        Protected Overrides Sub OnClearComplete()
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class ConvertEditValueEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub ConvertEditValueEventHandler(sender As Object, e As ConvertEditValueEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)

    Public Class ProcessNewValueEventArgs
        Inherits EventArgs
        Public Sub New(displayValue As Object)
            Me.DisplayValue = displayValue
        End Sub
        Public Property DisplayValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub ProcessNewValueEventHandler(sender As Object, e As ProcessNewValueEventArgs)

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, accept As Boolean)
            Me.Value = value
            Me.AcceptValue = accept
        End Sub
        Public Property Value As Object
        Public Property AcceptValue As Boolean
    End Class

    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Class ClosedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)

    ''' <summary>One column shown in a lookup's list.</summary>
    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
            Me.Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, width As Integer)
            Me.FieldName = fieldName
            Me.Caption = fieldName
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, width As Integer, caption As String)
            Me.New(fieldName, caption, width)
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType, formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType, formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType, formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment, sortOrder As DevExpress.Data.ColumnSortOrder, allowSort As DevExpress.Utils.DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub
        Public Property FieldName As String = String.Empty
        Public Property Caption As String = String.Empty
        Public Property Width As Integer = 20
        Public Property FormatType As DevExpress.Utils.FormatType
        Public Property FormatString As String = String.Empty
        Public Property Visible As Boolean = True
        Public Property Alignment As DevExpress.Utils.HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As LookUpColumnInfo
            Get
                Return DirectCast(List(index), LookUpColumnInfo)
            End Get
        End Property
        Default Public ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                For Each c As LookUpColumnInfo In List
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(column As LookUpColumnInfo) As Integer
            Return List.Add(column)
        End Function
        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c As LookUpColumnInfo In columns
                List.Add(c)
            Next
        End Sub
        Public Sub Remove(column As LookUpColumnInfo)
            List.Remove(column)
        End Sub
        Public ReadOnly Property VisibleCount As Integer
            Get
                Return List.Cast(Of LookUpColumnInfo)().Count(Function(c) c.Visible)
            End Get
        End Property
    End Class

    ''' <summary>The items of a ComboBoxEdit; tells its owner when they change.</summary>
    Public Class ComboBoxItemCollection
        Inherits CollectionBase
        Friend Event Changed As EventHandler
        Private fUpdating As Integer
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
        End Sub
        Default Public Property Item(index As Integer) As Object
            Get
                Return List(index)
            End Get
            Set(value As Object)
                List(index) = value
            End Set
        End Property
        Public Function Add(item As Object) As Integer
            Return List.Add(item)
        End Function
        Public Sub AddRange(items As Object())
            BeginUpdate()
            For Each o As Object In items
                List.Add(o)
            Next
            EndUpdate()
        End Sub
        Public Sub AddRange(items As ICollection)
            BeginUpdate()
            For Each o As Object In items
                List.Add(o)
            Next
            EndUpdate()
        End Sub
        Public Sub Insert(index As Integer, item As Object)
            List.Insert(index, item)
        End Sub
        Public Sub Remove(item As Object)
            List.Remove(item)
        End Sub
        Public Function IndexOf(item As Object) As Integer
            Return List.IndexOf(item)
        End Function
        Public Function Contains(item As Object) As Boolean
            Return List.Contains(item)
        End Function
        Public Sub BeginUpdate()
            fUpdating += 1
        End Sub
        Public Sub EndUpdate()
            fUpdating -= 1
            If fUpdating <= 0 Then
                fUpdating = 0
                RaiseEvent Changed(Me, EventArgs.Empty)
            End If
        End Sub
        Public Sub CancelUpdate()
            EndUpdate()
        End Sub
        Private Sub Notify()
            If fUpdating = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            Notify()
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            Notify()
        End Sub
        Protected Overrides Sub OnSetComplete(index As Integer, oldValue As Object, newValue As Object)
            Notify()
        End Sub
        Protected Overrides Sub OnClearComplete()
            Notify()
        End Sub
    End Class

    ''' <summary>An item with a value, a description and an image index.</summary>
    Public Class ImageComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(description As String)
            Me.Description = description
            Me.Value = description
        End Sub
        Public Sub New(description As String, value As Object)
            Me.Description = description
            Me.Value = value
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String, imageIndex As Integer)
            Me.Description = description
            Me.Value = description
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String = String.Empty
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits ComboBoxItemCollection
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
        End Sub
        Public Overloads Sub AddRange(items As ImageComboBoxItem())
            MyBase.AddRange(DirectCast(items, Object()))
        End Sub
        Public Overloads Function Add(description As String, value As Object, imageIndex As Integer) As Integer
            Return MyBase.Add(New ImageComboBoxItem(description, value, imageIndex))
        End Function
        Public Function GetItem(value As Object) As ImageComboBoxItem
            For Each it As ImageComboBoxItem In List
                If DevExpress.Data.ValuesEqual(it.Value, value) Then Return it
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>One radio button of a RadioGroup.</summary>
    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, enabled As Boolean)
            Me.Value = value
            Me.Description = description
            Me.Enabled = enabled
        End Sub
        Public Property Value As Object
        Public Property Description As String = String.Empty
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class RadioGroupItemCollection
        Inherits ComboBoxItemCollection
        Default Public Shadows Property Item(index As Integer) As RadioGroupItem
            Get
                Return DirectCast(List(index), RadioGroupItem)
            End Get
            Set(value As RadioGroupItem)
                List(index) = value
            End Set
        End Property
        Public Overloads Sub AddRange(items As RadioGroupItem())
            MyBase.AddRange(DirectCast(items, Object()))
        End Sub
        Public Function GetItemIndexByValue(value As Object) As Integer
            For i As Integer = 0 To List.Count - 1
                If DevExpress.Data.ValuesEqual(DirectCast(List(i), RadioGroupItem).Value, value) Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>An item of a checked list (CheckedComboBoxEdit, CheckedListBoxControl).</summary>
    Public Class CheckedListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value
            Me.CheckState = If(isChecked, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, state As CheckState)
            Me.Value = value
            Me.Description = description
            Me.CheckState = state
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            If Description IsNot Nothing Then Return Description
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits ComboBoxItemCollection
        Default Public Shadows Property Item(index As Integer) As CheckedListBoxItem
            Get
                Return DirectCast(List(index), CheckedListBoxItem)
            End Get
            Set(value As CheckedListBoxItem)
                List(index) = value
            End Set
        End Property
        Public Overloads Sub AddRange(items As CheckedListBoxItem())
            MyBase.AddRange(DirectCast(items, Object()))
        End Sub
        Public Overloads Function Add(value As Object, isChecked As Boolean) As Integer
            Return MyBase.Add(New CheckedListBoxItem(value, isChecked))
        End Function
        Public Overloads Function Add(value As Object, description As String) As Integer
            Return MyBase.Add(New CheckedListBoxItem(value, description))
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
        TimeSpan = 8
    End Enum

    Public Enum AutoCompleteType
        [Default] = 0
        None = 1
        Strong = 2
        Optimistic = 3
    End Enum

    ''' <summary>An editor's input mask; kept as set (the mask type decides the type of a typed value).</summary>
    Public Class MaskProperties
        Public Property EditMask As String = String.Empty
        Public Property MaskType As MaskType
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property SaveLiteral As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property BeepOnError As Boolean
        Public Property AutoComplete As AutoCompleteType
        Public Property Culture As Globalization.CultureInfo
    End Class

End Namespace
