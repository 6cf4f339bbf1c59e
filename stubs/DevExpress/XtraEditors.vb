' Stand-in for DevExpress (DevExpress.XtraEditors): plain WinForms controls under DevExpress's names.
' Editors keep DevExpress's own family (BaseEdit → TextEdit → ButtonEdit → PopupBaseEdit → ...) and each hosts the
' WinForms control it stands for (TextBox, ComboBox, CheckBox, DateTimePicker, ...); EditValue, Text and the events
' the code handles follow what the user does in that control. Buttons, labels, panels and forms derive directly
' from Button, Label, Panel, GroupBox and Form.
Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum LineOrientation
        [Default] = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum ImageLocation
        [Default] = 0
        TopCenter = 1
        TopLeft = 2
        TopRight = 3
        MiddleCenter = 4
        MiddleLeft = 5
        MiddleRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
    End Enum

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum FormBorderEffect
        [Default] = 0
        None = 1
        Shadow = 2
        Glow = 3
    End Enum

    Public Enum CheckMode
        [Single] = 0
        Multiple = 1
    End Enum

    Public Enum PaintStyles
        [Default] = 0
        Light = 1
    End Enum

    ''' <summary>Image settings of buttons and labels; kept as set.</summary>
    Public Class BaseButtonImageOptions
        Public Event Changed As EventHandler
        Private fImage As Image
        Public Property Image As Image
            Get
                Return fImage
            End Get
            Set(value As Image)
                fImage = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property ImageIndex As Integer = -1
        Public Property ImageList As Object
        Public Property Images As Object
        Public Property ImageUri As Object
        Public Property SvgImage As Object
        Public Property Location As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class SimpleButtonImageOptions
        Inherits BaseButtonImageOptions
    End Class

    Public Class FormIconOptions
        Public Property Icon As Icon
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property ShowIcon As Boolean = True
    End Class

    ''' <summary>A component whose appearance controls copy (a LayoutControl or StyleController).</summary>
    Public Interface IStyleController
    End Interface

    Public Class StyleController
        Inherits Component
        Implements IStyleController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property BorderStyle As BorderStyles
        Public Property ButtonsStyle As BorderStyles
    End Class

    ''' <summary>The base of the stand-in's editors: a plain control with DevExpress's common settings.</summary>
    Public Class BaseControl
        Inherits Control
        Public Property StyleController As IStyleController
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTip As String = String.Empty
        Public Property ToolTipTitle As String = String.Empty
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property ShowToolTips As Boolean = True
        Public Overridable Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property MenuManager As Object
        Public Function CalcBestSize() As Size
            Return GetPreferredSize(Size.Empty)
        End Function
        Public Overridable Function GetViewInfo() As Object
            Return Me
        End Function
    End Class

    ''' <summary>An editor: holds EditValue and its Properties, and shows the value in the WinForms control it hosts.</summary>
    Public Class BaseEdit
        Inherits BaseControl

        Private ReadOnly fProperties As RepositoryItem
        Protected fInner As Control
        Private fEditValue As Object
        Private fOldEditValue As Object
        ''' <summary>True while the stand-in writes a value into the hosted control.</summary>
        Protected fSyncing As Boolean

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler

        Public Sub New()
            fProperties = CreateRepositoryItem()
            fProperties.OwnerEdit = Me
            fInner = CreateInnerControl()
            If fInner IsNot Nothing Then
                fInner.Dock = DockStyle.Fill
                Controls.Add(fInner)
                HookInner(fInner)
            End If
            AddHandler fProperties.Appearance.Changed, Sub(s, e) fProperties.Appearance.ApplyTo(fInner)
            OnPropertiesChanged()
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem
        End Function

        Protected Overridable Function CreateInnerControl() As Control
            Return Nothing
        End Function

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 20)
            End Get
        End Property

        ''' <summary>Passes the user's keys, clicks and focus on the hosted control to this editor's own events.</summary>
        Private Sub HookInner(c As Control)
            AddHandler c.KeyDown, Sub(s, e)
                                      OnKeyDown(e)
                                      fProperties.RaiseKeyDown(Me, e)
                                  End Sub
            AddHandler c.KeyUp, Sub(s, e)
                                    OnKeyUp(e)
                                    fProperties.RaiseKeyUp(Me, e)
                                End Sub
            AddHandler c.KeyPress, Sub(s, e)
                                       OnKeyPress(e)
                                       fProperties.RaiseKeyPress(Me, e)
                                   End Sub
            AddHandler c.Click, Sub(s, e)
                                    OnClick(e)
                                    fProperties.RaiseClick(Me, e)
                                End Sub
            AddHandler c.DoubleClick, Sub(s, e)
                                          OnDoubleClick(e)
                                          fProperties.RaiseDoubleClick(Me, e)
                                      End Sub
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler c.Enter, Sub(s, e) fProperties.RaiseEnter(Me, e)
            AddHandler c.Leave, Sub(s, e) fProperties.RaiseLeave(Me, e)
            AddHandler c.TextChanged, Sub(s, e)
                                          OnTextChanged(e)
                                          If Not fSyncing Then OnInnerChanged()
                                      End Sub
        End Sub

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return fProperties
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return fEditValue
            End Get
            Set(value As Object)
                SetEditValue(value, True)
            End Set
        End Property

        ''' <summary>Stores a value, raises EditValueChanging/EditValueChanged, and shows it when it came from code.</summary>
        Protected Sub SetEditValue(value As Object, fromCode As Boolean)
            If Object.Equals(fEditValue, value) Then
                If fromCode Then ShowValue()
                Return
            End If
            Dim ce As New ChangingEventArgs(fEditValue, value)
            RaiseEvent EditValueChanging(Me, ce)
            fProperties.RaiseEditValueChanging(Me, ce)
            If ce.Cancel Then
                ShowValue()
                Return
            End If
            fOldEditValue = fEditValue
            fEditValue = ce.NewValue
            If fromCode Then
                ShowValue()
            Else
                IsModified = True
                RaiseEvent Modified(Me, EventArgs.Empty)
            End If
            OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            fProperties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowValue()
            Dim was As Boolean = fSyncing
            fSyncing = True
            Try
                UpdateInner()
            Finally
                fSyncing = was
            End Try
        End Sub

        ''' <summary>Shows EditValue in the hosted control.</summary>
        Protected Overridable Sub UpdateInner()
            If fInner IsNot Nothing Then fInner.Text = DisplayText
        End Sub

        ''' <summary>Reads the value the user put into the hosted control.</summary>
        Protected Overridable Sub OnInnerChanged()
        End Sub

        ''' <summary>Called when a setting of Properties that the editor acts on changes.</summary>
        Protected Friend Overridable Sub OnPropertiesChanged()
            If fInner IsNot Nothing Then fInner.Enabled = Not fProperties.ReadOnly OrElse TypeOf fInner Is TextBoxBase
        End Sub

        ''' <summary>Lets a derived editor store what the user entered.</summary>
        Protected Sub SetValueFromUser(value As Object)
            SetEditValue(fProperties.RaiseParseEditValue(Me, value), False)
        End Sub

        Public Overridable ReadOnly Property DisplayText As String
            Get
                Return fProperties.GetDisplayText(fEditValue)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                If fInner Is Nothing Then Return MyBase.Text
                Return fInner.Text
            End Get
            Set(value As String)
                If fInner Is Nothing Then
                    MyBase.Text = value
                Else
                    SetText(value)
                End If
            End Set
        End Property

        Protected Overridable Sub SetText(value As String)
            EditValue = value
        End Sub

        Public ReadOnly Property OldEditValue As Object
            Get
                Return fOldEditValue
            End Get
        End Property

        Public Property IsModified As Boolean

        Public Property [ReadOnly] As Boolean
            Get
                Return fProperties.ReadOnly
            End Get
            Set(value As Boolean)
                fProperties.ReadOnly = value
            End Set
        End Property

        Public Property ErrorText As String = String.Empty
        Public Property EnterMoveNextControl As Boolean

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        Public ReadOnly Property InnerControl As Control
            Get
                Return fInner
            End Get
        End Property

        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Public ReadOnly Property EditorContainsFocus As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Public Function DoValidate() As Boolean
            Dim e As New CancelEventArgs
            OnValidating(e)
            fProperties.RaiseValidating(Me, e)
            If Not e.Cancel Then OnValidated(EventArgs.Empty)
            Return Not e.Cancel
        End Function

        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub

        Public Sub SelectAll()
            If TypeOf fInner Is TextBoxBase Then DirectCast(fInner, TextBoxBase).SelectAll()
            If TypeOf fInner Is ComboBox Then DirectCast(fInner, ComboBox).SelectAll()
        End Sub

        Public Sub DeselectAll()
            If TypeOf fInner Is TextBoxBase Then DirectCast(fInner, TextBoxBase).DeselectAll()
        End Sub

        Public Overloads Sub Refresh(refreshData As Boolean)
            MyBase.Refresh()
        End Sub

        Public Sub SendKey(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If fInner IsNot Nothing AndAlso fInner.CanFocus Then fInner.Focus()
        End Sub
    End Class

    ''' <summary>A one-line text editor over a TextBox; EditValue is the text (a number or date under such a mask).</summary>
    Public Class TextEdit
        Inherits BaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Return New TextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected ReadOnly Property TextBox As TextBox
            Get
                Return TryCast(fInner, TextBox)
            End Get
        End Property

        Protected Overrides Sub OnInnerChanged()
            SetValueFromUser(ParseText(fInner.Text))
        End Sub

        Protected Overrides Sub SetText(value As String)
            EditValue = ParseText(value)
        End Sub

        ''' <summary>The value of a typed text: the text, or a number or date under such a mask.</summary>
        Protected Overridable Function ParseText(text As String) As Object
            Select Case Properties.Mask.MaskType
                Case DevExpress.XtraEditors.Mask.MaskType.Numeric
                    Return ParseNumber(text)
                Case DevExpress.XtraEditors.Mask.MaskType.DateTime, DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                    Dim d As DateTime
                    If DateTime.TryParse(text, d) Then Return d
                    Return Nothing
            End Select
            Return text
        End Function

        Protected Shared Function ParseNumber(text As String) As Object
            Dim d As Decimal
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            If Decimal.TryParse(text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return d
            Return Nothing
        End Function

        Public Overrides ReadOnly Property DisplayText As String
            Get
                Dim v As Object = EditValue
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return String.Empty
                If Properties.Mask.UseMaskAsDisplayFormat AndAlso TypeOf v Is IFormattable AndAlso Properties.Mask.EditMask <> "" AndAlso Properties.DisplayFormat.FormatString = "" Then
                    Try
                        Return DirectCast(v, IFormattable).ToString(Properties.Mask.EditMask, Nothing)
                    Catch ex As FormatException
                    End Try
                End If
                Return Properties.GetDisplayText(v)
            End Get
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Dim tb As TextBox = TextBox
            If tb Is Nothing Then Return
            tb.ReadOnly = Properties.ReadOnly
            tb.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
            tb.CharacterCasing = Properties.CharacterCasing
            tb.PasswordChar = Properties.PasswordChar
            tb.UseSystemPasswordChar = Properties.UseSystemPasswordChar
        End Sub

        Public Property SelectionStart As Integer
            Get
                If TextBox Is Nothing Then Return 0
                Return TextBox.SelectionStart
            End Get
            Set(value As Integer)
                If TextBox IsNot Nothing Then TextBox.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                If TextBox Is Nothing Then Return 0
                Return TextBox.SelectionLength
            End Get
            Set(value As Integer)
                If TextBox IsNot Nothing Then TextBox.SelectionLength = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                If TextBox Is Nothing Then Return String.Empty
                Return TextBox.SelectedText
            End Get
            Set(value As String)
                If TextBox IsNot Nothing Then TextBox.SelectedText = value
            End Set
        End Property

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return TextBox IsNot Nothing AndAlso TextBox.CanUndo
            End Get
        End Property

        Public Sub Undo()
            If TextBox IsNot Nothing Then TextBox.Undo()
        End Sub
        Public Sub Copy()
            If TextBox IsNot Nothing Then TextBox.Copy()
        End Sub
        Public Sub Cut()
            If TextBox IsNot Nothing Then TextBox.Cut()
        End Sub
        Public Sub Paste()
            If TextBox IsNot Nothing Then TextBox.Paste()
        End Sub
        Public Sub ScrollToCaret()
            If TextBox IsNot Nothing Then TextBox.ScrollToCaret()
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 96)
            End Get
        End Property
        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If TextBox Is Nothing Then Return
            TextBox.ScrollBars = Properties.ScrollBars
            TextBox.WordWrap = Properties.WordWrap
            TextBox.AcceptsReturn = Properties.AcceptsReturn
            TextBox.AcceptsTab = Properties.AcceptsTab
        End Sub
        Public ReadOnly Property Lines As String()
            Get
                Return TextBox.Lines
            End Get
        End Property
    End Class

    ''' <summary>A text editor with buttons beside it; a click on one raises ButtonClick and ButtonPressed.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Private fStrip As Panel
        Private fShown As List(Of EditorButton)

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>Whether a button gets its own WinForms button (a combo's arrow is the hosted combo's own).</summary>
        Protected Overridable Function ShowsButton(b As EditorButton) As Boolean
            Return b.Visible
        End Function

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If Properties Is Nothing OrElse fInner Is Nothing Then Return
            Dim wanted As New List(Of EditorButton)
            For Each b As EditorButton In Properties.Buttons
                If ShowsButton(b) Then wanted.Add(b)
            Next
            If fShown IsNot Nothing AndAlso wanted.SequenceEqual(fShown) Then Return
            fShown = wanted
            If fStrip IsNot Nothing Then
                Controls.Remove(fStrip)
                fStrip.Dispose()
                fStrip = Nothing
            End If
            If wanted.Count = 0 Then Return
            fStrip = New Panel With {.Dock = DockStyle.Right, .Width = 22 * wanted.Count}
            For i As Integer = wanted.Count - 1 To 0 Step -1
                Dim eb As EditorButton = wanted(i)
                Dim btn As New Button With {.Dock = DockStyle.Left, .Width = 22, .Text = ButtonText(eb), .Enabled = eb.Enabled, .TabStop = False, .Tag = eb}
                AddHandler btn.Click, Sub(s, e) PerformClick(DirectCast(DirectCast(s, Button).Tag, EditorButton))
                fStrip.Controls.Add(btn)
            Next
            Controls.Add(fStrip)
            fInner.BringToFront()
        End Sub

        Private Shared Function ButtonText(b As EditorButton) As String
            If Not String.IsNullOrEmpty(b.Caption) Then Return b.Caption
            Select Case b.Kind
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "x"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.Search : Return "?"
                Case ButtonPredefines.OK : Return "ok"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "^"
                Case ButtonPredefines.Down, ButtonPredefines.SpinDown, ButtonPredefines.Combo, ButtonPredefines.DropDown : Return "v"
            End Select
            Return String.Empty
        End Function

        ''' <summary>Acts as a click on one of the editor's buttons.</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing OrElse Not Enabled Then Return
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>An editor with a drop-down list; it hosts a ComboBox unless a derived editor hosts something else.</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit

        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .IntegralHeight = False}
            AddHandler cb.DropDown, Sub(s, e) OnDropDown()
            AddHandler cb.DropDownClosed, Sub(s, e)
                                              Dim ce As New CloseUpEventArgs(EditValue, True)
                                              RaiseEvent CloseUp(Me, ce)
                                              RaiseEvent Closed(Me, New ClosedEventArgs)
                                              Properties.RaiseCloseUp(Me, ce)
                                          End Sub
            AddHandler cb.SelectedIndexChanged, Sub(s, e) If Not fSyncing Then OnInnerChanged()
            Return cb
        End Function

        Protected Overridable Sub OnDropDown()
            RaiseEvent QueryPopUp(Me, New CancelEventArgs)
            RaiseEvent Popup(Me, EventArgs.Empty)
            Properties.RaisePopup(Me)
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property

        Protected ReadOnly Property ComboBox As ComboBox
            Get
                Return TryCast(fInner, ComboBox)
            End Get
        End Property

        Protected Overrides Function ShowsButton(b As EditorButton) As Boolean
            If ComboBox IsNot Nothing AndAlso (b.Kind = ButtonPredefines.Combo OrElse b.Kind = ButtonPredefines.DropDown) Then Return False
            Return MyBase.ShowsButton(b)
        End Function

        Public Sub ShowPopup()
            If ComboBox IsNot Nothing Then ComboBox.DroppedDown = True
        End Sub

        Public Sub ClosePopup()
            If ComboBox IsNot Nothing Then ComboBox.DroppedDown = False
        End Sub

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return ComboBox IsNot Nothing AndAlso ComboBox.DroppedDown
            End Get
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If ComboBox Is Nothing Then Return
            ComboBox.Enabled = Not Properties.ReadOnly
        End Sub
    End Class

    ''' <summary>A combo over Properties.Items; EditValue is the chosen item or the typed text.</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Private fItemsShown As Object()

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overridable ReadOnly Property ItemList As IList
            Get
                Return Properties.Items
            End Get
        End Property

        ''' <summary>The value an item stands for.</summary>
        Protected Overridable Function ItemValue(item As Object) As Object
            Return item
        End Function

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If ComboBox Is Nothing OrElse Properties Is Nothing Then Return
            ComboBox.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            ComboBox.MaxDropDownItems = Math.Max(1, Math.Min(100, Properties.DropDownRows))
            Dim items As Object() = ItemList.Cast(Of Object)().ToArray()
            If fItemsShown IsNot Nothing AndAlso items.SequenceEqual(fItemsShown) Then Return
            fItemsShown = items
            Dim was As Boolean = fSyncing
            fSyncing = True
            Try
                ComboBox.Items.Clear()
                ComboBox.Items.AddRange(items)
                UpdateInner()
            Finally
                fSyncing = was
            End Try
        End Sub

        Protected Overrides Sub UpdateInner()
            Dim cb As ComboBox = ComboBox
            If cb Is Nothing Then Return
            Dim v As Object = EditValue
            Dim idx As Integer = -1
            For i As Integer = 0 To cb.Items.Count - 1
                If DevExpress.Data.ValuesEqual(ItemValue(cb.Items(i)), v) Then
                    idx = i
                    Exit For
                End If
            Next
            cb.SelectedIndex = idx
            If idx < 0 AndAlso cb.DropDownStyle = ComboBoxStyle.DropDown Then cb.Text = DisplayText
        End Sub

        Protected Overrides Sub OnInnerChanged()
            Dim cb As ComboBox = ComboBox
            If cb.SelectedIndex >= 0 AndAlso cb.Text = cb.GetItemText(cb.SelectedItem) Then
                SetValueFromUser(ItemValue(cb.SelectedItem))
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me)
            ElseIf cb.DropDownStyle = ComboBoxStyle.DropDown Then
                SetValueFromUser(cb.Text)
            End If
        End Sub

        Public Property SelectedIndex As Integer
            Get
                If ComboBox Is Nothing Then Return -1
                Return ComboBox.SelectedIndex
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= ComboBox.Items.Count Then
                    EditValue = Nothing
                Else
                    EditValue = ItemValue(ComboBox.Items(value))
                End If
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me)
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                If ComboBox Is Nothing OrElse ComboBox.SelectedIndex < 0 Then Return EditValue
                Return ComboBox.SelectedItem
            End Get
            Set(value As Object)
                SelectedIndex = ComboBox.Items.IndexOf(value)
            End Set
        End Property
    End Class

    ''' <summary>A combo whose items carry a value and a description; EditValue is the chosen item's value.</summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemImageComboBox
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides ReadOnly Property ItemList As IList
            Get
                Return Properties.Items
            End Get
        End Property
        Protected Overrides Function ItemValue(item As Object) As Object
            If TypeOf item Is ImageComboBoxItem Then Return DirectCast(item, ImageComboBoxItem).Value
            Return item
        End Function
    End Class

    ''' <summary>One row of a lookup's list as the hosted combo shows it.</summary>
    Friend Class LookUpRow
        Public Row As Object
        Public Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A lookup over Properties.DataSource: shows DisplayMember, keeps ValueMember as EditValue.</summary>
    Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Private fShownSource As Object
        Private fShownCount As Integer
        Private fShownDisplay As String
        Private fShownValue As String

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEditBase
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Dim cb As ComboBox = DirectCast(MyBase.CreateInnerControl(), ComboBox)
            cb.DropDownStyle = ComboBoxStyle.DropDownList
            Return cb
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        ''' <summary>Fills the combo from the list source when the source, its size or the members changed.</summary>
        Protected Sub RefreshRows()
            Dim cb As ComboBox = ComboBox
            If cb Is Nothing OrElse Properties Is Nothing Then Return
            Dim rows As IList = Properties.GetRows()
            If fShownSource Is Properties.DataSource AndAlso fShownCount = rows.Count AndAlso fShownDisplay = Properties.DisplayMember AndAlso fShownValue = Properties.ValueMember Then Return
            fShownSource = Properties.DataSource
            fShownCount = rows.Count
            fShownDisplay = Properties.DisplayMember
            fShownValue = Properties.ValueMember
            Dim was As Boolean = fSyncing
            fSyncing = True
            Try
                cb.Items.Clear()
                For Each r As Object In rows
                    cb.Items.Add(New LookUpRow With {.Row = r, .Text = Convert.ToString(DevExpress.Data.GetValue(r, Properties.DisplayMember))})
                Next
                UpdateInner()
            Finally
                fSyncing = was
            End Try
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            RefreshRows()
        End Sub

        Protected Overrides Sub OnDropDown()
            RefreshRows()
            MyBase.OnDropDown()
        End Sub

        Protected Overrides Sub UpdateInner()
            Dim cb As ComboBox = ComboBox
            If cb Is Nothing Then Return
            Dim idx As Integer = -1
            Dim v As Object = EditValue
            If v IsNot Nothing Then
                For i As Integer = 0 To cb.Items.Count - 1
                    If DevExpress.Data.ValuesEqual(DevExpress.Data.GetValue(DirectCast(cb.Items(i), LookUpRow).Row, Properties.ValueMember), v) Then
                        idx = i
                        Exit For
                    End If
                Next
            End If
            If cb.SelectedIndex <> idx Then cb.SelectedIndex = idx
        End Sub

        Protected Overrides Sub OnInnerChanged()
            Dim cb As ComboBox = ComboBox
            If cb.SelectedIndex < 0 Then Return
            SetValueFromUser(DevExpress.Data.GetValue(DirectCast(cb.SelectedItem, LookUpRow).Row, Properties.ValueMember))
        End Sub

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                RefreshRows()
                MyBase.EditValue = value
            End Set
        End Property

        Protected Overrides Sub SetText(value As String)
            Dim row As Object = Properties.GetDataSourceRowByDisplayValue(value)
            If row IsNot Nothing Then EditValue = DevExpress.Data.GetValue(row, Properties.ValueMember)
        End Sub

        Public Overrides ReadOnly Property DisplayText As String
            Get
                Return Properties.GetDisplayText(EditValue)
            End Get
        End Property

        ''' <summary>The index in the list of the chosen row, -1 when none.</summary>
        Public Property ItemIndex As Integer
            Get
                RefreshRows()
                Return Properties.GetIndexByKeyValue(EditValue)
            End Get
            Set(value As Integer)
                RefreshRows()
                Dim rows As IList = Properties.GetRows()
                If value < 0 OrElse value >= rows.Count Then
                    EditValue = Nothing
                Else
                    EditValue = DevExpress.Data.GetValue(rows(value), Properties.ValueMember)
                End If
            End Set
        End Property

        ''' <summary>The chosen row of the list source (a DataRowView for a table), or Nothing.</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetDataSourceRowByKeyValue(EditValue)
        End Function

        Public Function GetColumnValue(fieldName As String) As Object
            Return DevExpress.Data.GetValue(GetSelectedDataRow(), fieldName)
        End Function

        Public Function GetColumnValue(column As LookUpColumnInfo) As Object
            Return GetColumnValue(column.FieldName)
        End Function
    End Class

    Public Class LookUpEdit
        Inherits LookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>A numeric editor; EditValue is a Decimal (Nothing once cleared), arrow keys step it.</summary>
    Public Class BaseSpinEdit
        Inherits ButtonEdit
        Protected Overrides Function ShowsButton(b As EditorButton) As Boolean
            Return False
        End Function
    End Class

    Public Class SpinEdit
        Inherits BaseSpinEdit

        Public Event ValueChanged As EventHandler

        Public Sub New()
            EditValue = 0D
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Protected Overrides Function ParseText(text As String) As Object
            Return ParseNumber(text)
        End Function

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Value As Decimal
            Get
                Dim v As Object = EditValue
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0D
                Return Convert.ToDecimal(v)
            End Get
            Set(value As Decimal)
                If Properties.MaxValue > Properties.MinValue Then value = Math.Max(Properties.MinValue, Math.Min(Properties.MaxValue, value))
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Properties.ReadOnly Then Return
            If e.KeyCode = Keys.Up Then
                SetValueFromUser(Math.Min(If(Properties.MaxValue > Properties.MinValue, Properties.MaxValue, Decimal.MaxValue), Value + Properties.Increment))
                e.Handled = True
                UpdateInnerNow()
            ElseIf e.KeyCode = Keys.Down Then
                SetValueFromUser(Math.Max(If(Properties.MaxValue > Properties.MinValue, Properties.MinValue, Decimal.MinValue), Value - Properties.Increment))
                e.Handled = True
                UpdateInnerNow()
            End If
        End Sub

        Private Sub UpdateInnerNow()
            fSyncing = True
            Try
                UpdateInner()
            Finally
                fSyncing = False
            End Try
        End Sub
    End Class

    ''' <summary>A number editor with a calculator drop-down (here a text box); EditValue is a Decimal.</summary>
    Public Class CalcEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCalcEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New TextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCalcEdit)
            End Get
        End Property
        Protected Overrides Function ParseText(text As String) As Object
            Return ParseNumber(text)
        End Function
        Public Property Value As Decimal
            Get
                If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then Return 0D
                Return Convert.ToDecimal(EditValue)
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>A multi-line text editor shown in one line with a drop-down (here a text box).</summary>
    Public Class MemoExEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoExEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New TextBox With {.Multiline = True, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoExEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoExEdit)
            End Get
        End Property
    End Class

    Public Class HyperLinkEdit
        Inherits ButtonEdit
        Public Event OpenLink As EventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent OpenLink(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A date editor over a DateTimePicker; EditValue is the chosen DateTime (Nothing until one is set).</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Dim p As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
            AddHandler p.ValueChanged, Sub(s, e) If Not fSyncing Then SetValueFromUser(PickerValue(p.Value))
            AddHandler p.DropDown, Sub(s, e) OnDropDown()
            Return p
        End Function

        Protected Overridable Function PickerValue(v As DateTime) As DateTime
            Return v.Date
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides Sub OnInnerChanged()
        End Sub

        Protected Overrides Sub UpdateInner()
            Dim p As DateTimePicker = TryCast(fInner, DateTimePicker)
            If p Is Nothing Then Return
            Dim v As Object = EditValue
            If TypeOf v Is DateTime Then
                Dim d As DateTime = DirectCast(v, DateTime)
                If d < p.MinDate Then d = p.MinDate
                If d > p.MaxDate Then d = p.MaxDate
                p.Value = d
            ElseIf TypeOf v Is String Then
                Dim d As DateTime
                If DateTime.TryParse(DirectCast(v, String), d) Then p.Value = d
            End If
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Dim p As DateTimePicker = TryCast(fInner, DateTimePicker)
            If p Is Nothing OrElse Properties Is Nothing Then Return
            p.Enabled = Not Properties.ReadOnly
            Dim fmt As String = Properties.DisplayFormat.FormatString
            If String.IsNullOrEmpty(fmt) Then fmt = Properties.Mask.EditMask
            If Not String.IsNullOrEmpty(fmt) AndAlso fmt.Length > 1 AndAlso Not fmt.Contains("{") Then
                p.Format = DateTimePickerFormat.Custom
                p.CustomFormat = fmt
            End If
        End Sub

        Protected Overrides Sub SetText(value As String)
            Dim d As DateTime
            If DateTime.TryParse(value, d) Then EditValue = d Else EditValue = Nothing
        End Sub

        Public Property DateTime As DateTime
            Get
                If TypeOf EditValue Is DateTime Then Return DirectCast(EditValue, DateTime)
                Dim d As DateTime
                If EditValue IsNot Nothing AndAlso DateTime.TryParse(Convert.ToString(EditValue), d) Then Return d
                Return DateTime.MinValue
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property

        Public Property DateOnly As DateTime
            Get
                Return DateTime.Date
            End Get
            Set(value As DateTime)
                EditValue = value.Date
            End Set
        End Property
    End Class

    ''' <summary>A time editor over a DateTimePicker in time format; EditValue is a DateTime.</summary>
    Public Class TimeEdit
        Inherits BaseSpinEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Dim p As New DateTimePicker With {.Format = DateTimePickerFormat.Time, .ShowUpDown = True}
            AddHandler p.ValueChanged, Sub(s, e) If Not fSyncing Then SetValueFromUser(p.Value)
            Return p
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property
        Protected Overrides Sub OnInnerChanged()
        End Sub
        Protected Overrides Sub UpdateInner()
            Dim p As DateTimePicker = TryCast(fInner, DateTimePicker)
            If p IsNot Nothing AndAlso TypeOf EditValue Is DateTime Then p.Value = DirectCast(EditValue, DateTime)
        End Sub
        Public Property Time As DateTime
            Get
                If TypeOf EditValue Is DateTime Then Return DirectCast(EditValue, DateTime)
                Return DateTime.MinValue
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>A check box; EditValue is ValueChecked or ValueUnchecked (True/False unless set).</summary>
    Public Class CheckEdit
        Inherits BaseEdit

        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Sub New()
            EditValue = False
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Dim cb As New CheckBox With {.Text = "Check"}
            AddHandler cb.CheckStateChanged, Sub(s, e) If Not fSyncing Then OnInnerChanged()
            AddHandler cb.CheckedChanged, Sub(s, e) If Not fSyncing Then OnInnerChanged()
            Return cb
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Private ReadOnly Property CheckBox As CheckBox
            Get
                Return DirectCast(fInner, CheckBox)
            End Get
        End Property

        Protected Overrides Sub OnInnerChanged()
            Select Case CheckBox.CheckState
                Case CheckState.Checked : SetValueFromUser(Properties.ValueChecked)
                Case CheckState.Unchecked : SetValueFromUser(Properties.ValueUnchecked)
                Case Else : SetValueFromUser(Properties.ValueGrayed)
            End Select
        End Sub

        Protected Overrides Sub UpdateInner()
            CheckBox.CheckState = StateOf(EditValue)
        End Sub

        Private Function StateOf(v As Object) As CheckState
            If DevExpress.Data.ValuesEqual(v, Properties.ValueChecked) Then Return CheckState.Checked
            If DevExpress.Data.ValuesEqual(v, Properties.ValueUnchecked) Then Return CheckState.Unchecked
            If Properties.AllowGrayed Then Return CheckState.Indeterminate
            Return CheckState.Unchecked
        End Function

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me)
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fInner Is Nothing OrElse Properties Is Nothing Then Return
            fSyncing = True
            Try
                CheckBox.Text = Properties.Caption
                CheckBox.ThreeState = Properties.AllowGrayed
                CheckBox.Enabled = Not Properties.ReadOnly
            Finally
                fSyncing = False
            End Try
        End Sub

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return StateOf(EditValue) = CheckState.Checked
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return StateOf(EditValue)
            End Get
            Set(value As CheckState)
                Select Case value
                    Case CheckState.Checked : EditValue = Properties.ValueChecked
                    Case CheckState.Unchecked : EditValue = Properties.ValueUnchecked
                    Case Else : EditValue = Properties.ValueGrayed
                End Select
            End Set
        End Property

        Public Sub Toggle()
            Checked = Not Checked
        End Sub
    End Class

    ''' <summary>Radio buttons over Properties.Items; EditValue is the chosen item's value.</summary>
    Public Class RadioGroup
        Inherits BaseEdit

        Public Event SelectedIndexChanged As EventHandler
        Private fShown As Object()

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Return New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown}
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fInner Is Nothing OrElse Properties Is Nothing Then Return
            Dim items As Object() = Properties.Items.Cast(Of Object)().ToArray()
            If fShown IsNot Nothing AndAlso items.SequenceEqual(fShown) Then Return
            fShown = items
            fInner.Controls.Clear()
            For Each it As RadioGroupItem In items
                Dim rb As New RadioButton With {.Text = it.Description, .Tag = it, .AutoSize = True, .Enabled = it.Enabled}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  Dim r As RadioButton = DirectCast(s, RadioButton)
                                                  If r.Checked AndAlso Not fSyncing Then
                                                      SetValueFromUser(DirectCast(r.Tag, RadioGroupItem).Value)
                                                      RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                                                      Properties.RaiseSelectedIndexChanged(Me)
                                                  End If
                                              End Sub
                fInner.Controls.Add(rb)
            Next
            fSyncing = True
            Try
                UpdateInner()
            Finally
                fSyncing = False
            End Try
        End Sub

        Protected Overrides Sub UpdateInner()
            Dim idx As Integer = Properties.Items.GetItemIndexByValue(EditValue)
            For i As Integer = 0 To fInner.Controls.Count - 1
                DirectCast(fInner.Controls(i), RadioButton).Checked = (i = idx)
            Next
        End Sub

        Public Overrides Property Text As String
            Get
                Dim i As Integer = SelectedIndex
                If i < 0 Then Return String.Empty
                Return Properties.Items(i).Description
            End Get
            Set(value As String)
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.GetItemIndexByValue(EditValue)
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Properties.Items.Count Then
                    EditValue = Nothing
                Else
                    EditValue = Properties.Items(value).Value
                End If
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me)
            End Set
        End Property
    End Class

    ''' <summary>A picture; EditValue is the Image (or its bytes, as set).</summary>
    Public Class PictureEdit
        Inherits BaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property
        Protected Overrides Sub UpdateInner()
            DirectCast(fInner, PictureBox).Image = Image
        End Sub
        Public Property Image As Image
            Get
                If TypeOf EditValue Is Image Then Return DirectCast(EditValue, Image)
                If TypeOf EditValue Is Byte() Then
                    Try
                        Return Image.FromStream(New IO.MemoryStream(DirectCast(EditValue, Byte())))
                    Catch ex As ArgumentException
                        Return Nothing
                    End Try
                End If
                Return Nothing
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>A progress bar; Position is its value.</summary>
    Public Class ProgressBarControl
        Inherits BaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New ProgressBar
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property
        Public Sub New()
            EditValue = 0
        End Sub
        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Dim pb As ProgressBar = TryCast(fInner, ProgressBar)
            If pb Is Nothing OrElse Properties Is Nothing Then Return
            pb.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
            pb.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            UpdateInner()
        End Sub
        Protected Overrides Sub UpdateInner()
            Dim pb As ProgressBar = TryCast(fInner, ProgressBar)
            If pb Is Nothing Then Return
            pb.Value = Math.Max(pb.Minimum, Math.Min(pb.Maximum, Position))
        End Sub
        Public Property Position As Integer
            Get
                If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then Return 0
                Return Convert.ToInt32(EditValue)
            End Get
            Set(value As Integer)
                EditValue = Math.Max(Properties.Minimum, Math.Min(Properties.Maximum, value))
            End Set
        End Property
        Public Sub PerformStep()
            Position += Properties.Step
        End Sub
        Public Sub Increment(value As Integer)
            Position += value
        End Sub
    End Class

    ''' <summary>A progress bar that runs without a value.</summary>
    Public Class MarqueeProgressBarControl
        Inherits BaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New ProgressBar With {.Style = ProgressBarStyle.Marquee}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property
        Protected Overrides Sub UpdateInner()
        End Sub
    End Class

    ''' <summary>A form.</summary>
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property FormBorderEffect As FormBorderEffect
        Public Property HtmlText As String
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
    End Class

    ''' <summary>A scrolling container.</summary>
    Public Class XtraScrollableControl
        Inherits Panel
        Public Sub New()
            AutoScroll = True
        End Sub
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>A text label; its Appearance's font and colours apply to it.</summary>
    Public Class LabelControl
        Inherits Label
        Public Property StyleController As IStyleController
        Private fAutoSizeMode As LabelAutoSizeMode
        Public Event HyperlinkClick As EventHandler
        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ImageOptions As New BaseButtonImageOptions
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return fAutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                fAutoSizeMode = value
                AutoSize = value <> LabelAutoSizeMode.None AndAlso value <> LabelAutoSizeMode.Vertical
            End Set
        End Property
        Public Property LineOrientation As LineOrientation
        Public Property LineStyle As System.Drawing.Drawing2D.DashStyle
        Public Property ImageAlignToText As ImageAlignToText
        Public Property AllowHtmlString As Boolean
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property ShowToolTips As DevExpress.Utils.DefaultBoolean
        Public Shadows Property BorderStyle As BorderStyles
        Protected Overridable Sub OnHyperlinkClick(e As EventArgs)
            RaiseEvent HyperlinkClick(Me, e)
        End Sub
    End Class

    Public Class HyperlinkLabelControl
        Inherits LabelControl
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            OnHyperlinkClick(e)
        End Sub
    End Class

    ''' <summary>A push button; Click and DialogResult are the Button's own.</summary>
    Public Class SimpleButton
        Inherits Button
        Public Property StyleController As IStyleController
        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            AddHandler ImageOptions.Changed, Sub(s, e) Image = ImageOptions.Image
        End Sub
        Public Shadows ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public Property ButtonStyle As BorderStyles = BorderStyles.Default
        Public Property AllowFocus As Boolean = True
        Public Property PaintStyle As PaintStyles
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
        Public Property AllowHtmlDraw As DevExpress.Utils.DefaultBoolean
        Public Property ImageLocation As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Shadows Property ImageList As Object
        Public Function CalcBestSize() As Size
            Return GetPreferredSize(Size.Empty)
        End Function
    End Class

    Public Class CheckButton
        Inherits SimpleButton
        Public Event CheckedChanged As EventHandler
        Private fChecked As Boolean
        Public Property GroupIndex As Integer = -1
        Public Property Checked As Boolean
            Get
                Return fChecked
            End Get
            Set(value As Boolean)
                If fChecked = value Then Return
                fChecked = value
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            Checked = Not Checked
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>A panel.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property StyleController As IStyleController
        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property ContentImage As Image
        Public Property ContentImageAlignment As ContentAlignment
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTip As String
    End Class

    Public Class SidePanel
        Inherits PanelControl
    End Class

    ''' <summary>A captioned group box.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property StyleController As IStyleController
        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property CaptionImageOptions As New BaseButtonImageOptions
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property ShowCaption As Boolean = True
        Public Property GroupStyle As Integer
        Public Property ContentImage As Image
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
    End Class

    ''' <summary>A split container; Horizontal puts the panels side by side.</summary>
    ''' <summary>A side of a SplitContainerControl: a panel that fills the split side and keeps an appearance.</summary>
    Public Class SplitGroupPanel
        Inherits PanelControl
        Public Property ShowCaption As Boolean
    End Class

    Public Class SplitContainerControl
        Inherits SplitContainer
        Private fHorizontal As Boolean = True
        Public Sub New()
            Panel1 = New SplitGroupPanel With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyles.NoBorder}
            Panel2 = New SplitGroupPanel With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyles.NoBorder}
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub
        ''' <summary>The first (left or top) side; controls added here fill the split's first panel.</summary>
        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
        ''' <summary>The second (right or bottom) side.</summary>
        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Horizontal As Boolean
            Get
                Return fHorizontal
            End Get
            Set(value As Boolean)
                fHorizontal = value
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                Try
                    If value > 0 Then SplitterDistance = value
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidOperationException
                End Try
            End Set
        End Property
        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return CType(MyBase.FixedPanel, SplitFixedPanel)
            End Get
            Set(value As SplitFixedPanel)
                MyBase.FixedPanel = CType(value, FixedPanel)
            End Set
        End Property
        Private fVisibility As SplitPanelVisibility
        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return fVisibility
            End Get
            Set(value As SplitPanelVisibility)
                fVisibility = value
                Panel1Collapsed = value = SplitPanelVisibility.Panel2
                Panel2Collapsed = value = SplitPanelVisibility.Panel1
            End Set
        End Property
        Public Property Collapsed As Boolean
        Public Property ShowCaption As Boolean
    End Class

    ''' <summary>A container shown as a drop-down by PopupContainerEdit.</summary>
    Public Class PopupContainerControl
        Inherits PanelControl
        Public Property OwnerEdit As PopupContainerEdit
    End Class

    Public Class PopupContainerEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupContainerEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property
    End Class

    ''' <summary>A drop-down of check boxes over Properties.Items (or its DataSource); EditValue is the checked values joined by the separator.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit
        End Function

        Protected Overrides Function CreateInnerControl() As Control
            Return New TextBox With {.ReadOnly = True, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        ''' <summary>The items: Properties.Items, or the rows of Properties.DataSource when one is set.</summary>
        Private Function Items() As CheckedListBoxItemCollection
            If Properties.DataSource IsNot Nothing AndAlso Properties.Items.Count = 0 Then
                For Each r As Object In DevExpress.Data.GetList(Properties.DataSource)
                    Properties.Items.Add(New CheckedListBoxItem(DevExpress.Data.GetValue(r, Properties.ValueMember), Convert.ToString(DevExpress.Data.GetValue(r, Properties.DisplayMember))))
                Next
            End If
            Return Properties.Items
        End Function

        Private Function Separator() As String
            Return Properties.SeparatorChar & " "
        End Function

        ''' <summary>Opens the check list.</summary>
        Protected Overrides Sub OnDropDown()
            MyBase.OnDropDown()
            Dim menu As New ContextMenuStrip
            For Each it As CheckedListBoxItem In Items()
                Dim mi As New ToolStripMenuItem(it.ToString()) With {.CheckOnClick = True, .Checked = it.CheckState = CheckState.Checked, .Tag = it}
                AddHandler mi.CheckedChanged, Sub(s, e)
                                                  Dim m As ToolStripMenuItem = DirectCast(s, ToolStripMenuItem)
                                                  DirectCast(m.Tag, CheckedListBoxItem).CheckState = If(m.Checked, CheckState.Checked, CheckState.Unchecked)
                                                  RefreshEditValue()
                                              End Sub
                menu.Items.Add(mi)
            Next
            menu.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            OnDropDown()
        End Sub

        ''' <summary>Sets EditValue from the checked items.</summary>
        Public Sub RefreshEditValue()
            Dim vals As New List(Of String)
            For Each it As CheckedListBoxItem In Items()
                If it.CheckState = CheckState.Checked Then vals.Add(Convert.ToString(it.Value))
            Next
            SetValueFromUser(String.Join(Separator(), vals))
            fSyncing = True
            Try
                UpdateInner()
            Finally
                fSyncing = False
            End Try
        End Sub

        Protected Overrides Sub OnInnerChanged()
        End Sub

        Protected Overrides Sub UpdateInner()
            Dim texts As New List(Of String)
            For Each it As CheckedListBoxItem In Items()
                If it.CheckState = CheckState.Checked Then texts.Add(it.ToString())
            Next
            fInner.Text = String.Join(Separator(), texts)
        End Sub

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                Dim parts As New List(Of String)
                If value IsNot Nothing AndAlso Not TypeOf value Is DBNull Then
                    For Each p As String In Convert.ToString(value).Split(Properties.SeparatorChar)
                        parts.Add(p.Trim())
                    Next
                End If
                For Each it As CheckedListBoxItem In Items()
                    it.CheckState = If(parts.Contains(Convert.ToString(it.Value)), CheckState.Checked, CheckState.Unchecked)
                Next
                MyBase.EditValue = value
            End Set
        End Property

        Public Overloads Sub SetEditValue(value As Object)
            EditValue = value
        End Sub

        Public Sub CheckAll()
            For Each it As CheckedListBoxItem In Items()
                it.CheckState = CheckState.Checked
            Next
            RefreshEditValue()
        End Sub

        Public Sub UnCheckAll()
            For Each it As CheckedListBoxItem In Items()
                it.CheckState = CheckState.Unchecked
            Next
            RefreshEditValue()
        End Sub
    End Class

    ''' <summary>A list box; items, data source and selection are the WinForms ListBox's own.</summary>
    Public Class BaseListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property StyleController As IStyleController
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property SortOrder As SortOrder
        Public Shadows Property BorderStyle As BorderStyles
        Public Property ToolTip As String
        Public Function GetItemValue(index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Dim it As Object = Items(index)
            If String.IsNullOrEmpty(ValueMember) Then Return it
            Return DevExpress.Data.GetValue(it, ValueMember)
        End Function
        Public Shadows Function GetItemText(index As Integer) As String
            If index < 0 OrElse index >= Items.Count Then Return String.Empty
            Return MyBase.GetItemText(Items(index))
        End Function
    End Class

    Public Class ListBoxControl
        Inherits BaseListBoxControl
    End Class

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    ''' <summary>A list of check boxes over Items (or DataSource); checks follow the user's clicks.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Shadows Event ItemCheck As ItemCheckEventHandler
        Public Property StyleController As IStyleController
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Sub New()
            CheckOnClick = True
        End Sub
        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            RaiseEvent ItemCheck(Me, New ItemCheckEventArgs(ice.Index, ice.NewValue))
        End Sub
        Public Sub CheckAll()
            For i As Integer = 0 To Items.Count - 1
                SetItemChecked(i, True)
            Next
        End Sub
        Public Sub UnCheckAll()
            For i As Integer = 0 To Items.Count - 1
                SetItemChecked(i, False)
            Next
        End Sub
        Public Function GetItemValue(index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Dim it As Object = Items(index)
            If String.IsNullOrEmpty(ValueMember) Then Return If(TypeOf it Is DevExpress.XtraEditors.Controls.CheckedListBoxItem, DirectCast(it, DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value, it)
            Return DevExpress.Data.GetValue(it, ValueMember)
        End Function
    End Class

    ''' <summary>A splitter between docked controls.</summary>
    Public Class SplitterControl
        Inherits Splitter
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    ''' <summary>An image picker; EditValue is the image.</summary>
    Public Class ImageEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemImageEdit
        End Function
        Protected Overrides Function CreateInnerControl() As Control
            Return New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageEdit)
            End Get
        End Property
        Protected Overrides Sub UpdateInner()
            DirectCast(fInner, PictureBox).Image = TryCast(EditValue, Image)
        End Sub
        Public Property Image As Image
            Get
                Return TryCast(EditValue, Image)
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>A time span editor over a text box; EditValue is a TimeSpan.</summary>
    Public Class TimeSpanEdit
        Inherits ButtonEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeSpanEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeSpanEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeSpanEdit)
            End Get
        End Property
        Protected Overrides Function ParseText(text As String) As Object
            Dim t As TimeSpan
            If TimeSpan.TryParse(text, t) Then Return t
            Return Nothing
        End Function
        Public Property TimeSpan As TimeSpan
            Get
                If TypeOf EditValue Is TimeSpan Then Return DirectCast(EditValue, TimeSpan)
                Return TimeSpan.Zero
            End Get
            Set(value As TimeSpan)
                EditValue = value
            End Set
        End Property
        ''' <summary>The value as a time of day (DateTime.MinValue plus the span), as the time editor gives it.</summary>
        Public Property Time As DateTime
            Get
                Return DateTime.MinValue.Add(TimeSpan)
            End Get
            Set(value As DateTime)
                TimeSpan = value.TimeOfDay
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Class PopupFilterEventArgs
        Inherits EventArgs
        Public Property Criteria As Object
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Enum ScrollThumbStyle
        Bar = 0
        ArrowDownRight = 1
    End Enum

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar
        Public Property Alignment As DevExpress.Utils.VertAlignment
        Public Property ScrollThumbStyle As ScrollThumbStyle
        Public Property Middle As Integer
        Public Property UseParentBackground As Boolean
    End Class

    Public Class RepositoryItemTimeSpanEdit
        Inherits RepositoryItemButtonEdit
        Public Property AllowEditDays As Boolean = True
        Public Property AllowEditHours As Boolean = True
        Public Property MaxDays As Integer
        Public Property MaxHours As Integer
        Public Property MaxMinutes As Integer
        Public Property MinValue As TimeSpan?
        Public Property MaxValue As TimeSpan?
    End Class

End Namespace

Namespace DevExpress.Data

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New()
        End Sub
        Public Sub New(action As CollectionChangeAction, controllerRow As Integer)
            Me.Action = action
            Me.ControllerRow = controllerRow
        End Sub
        Public ReadOnly Property Action As CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
    End Class

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

End Namespace
