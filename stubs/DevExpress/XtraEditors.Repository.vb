' Stand-in for DevExpress (DevExpress.XtraEditors.Repository): the settings objects of the editors ("Properties")
' and of grid cells. They keep what is set; the few that change what an editor does tell their editor.

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Friend OwnerEdit As BaseEdit
        Private fInit As Integer

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event Validating As CancelEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event ParseEditValue As ConvertEditValueEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property AccessibleName As String
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property ExportMode As Integer
        Public Property EditValueChangedFiringMode As DevExpress.XtraEditors.Controls.EditValueChangedFiringMode
        Public Property AllowHtmlDraw As DevExpress.Utils.DefaultBoolean
        Public Property UseReadOnlyAppearance As Boolean = True
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo

        Private fReadOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return fReadOnly
            End Get
            Set(value As Boolean)
                fReadOnly = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property OwnerEditBase As BaseEdit
            Get
                Return OwnerEdit
            End Get
        End Property

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return Me.GetType().Name.Replace("RepositoryItem", "")
            End Get
        End Property

        ''' <summary>Tells the owning editor that a setting it acts on has changed.</summary>
        Protected Friend Sub Changed()
            If fInit = 0 AndAlso OwnerEdit IsNot Nothing Then OwnerEdit.OnPropertiesChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fInit > 0 Then fInit -= 1
            Changed()
        End Sub

        Public Sub BeginUpdate()
            fInit += 1
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            fReadOnly = item.fReadOnly
            Appearance.Assign(item.Appearance)
        End Sub

        Public Overridable Function CreateEditor() As BaseEdit
            Return New TextEdit
        End Function

        Public Overridable Function GetDisplayText(editValue As Object) As String
            Dim text As String = DisplayFormat.GetDisplayText(editValue)
            Dim e As New CustomDisplayTextEventArgs(editValue, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Public Function Clone() As RepositoryItem
            Dim c As RepositoryItem = DirectCast(Activator.CreateInstance(Me.GetType()), RepositoryItem)
            c.Assign(Me)
            Return c
        End Function

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Friend Sub RaiseDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub
        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Friend Sub RaiseEnter(sender As Object, e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Friend Sub RaiseValidating(sender As Object, e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
        Friend Function RaiseParseEditValue(sender As Object, value As Object) As Object
            Dim e As New ConvertEditValueEventArgs(value)
            RaiseEvent ParseEditValue(sender, e)
            Return e.Value
        End Function
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private fMaxLength As Integer
        Private fCasing As CharacterCasing = CharacterCasing.Normal
        Private fPasswordChar As Char = ChrW(0)
        Private fUseSystemPasswordChar As Boolean
        Public Property NullText As String = String.Empty
        Public Property NullValuePrompt As String = String.Empty
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property HideSelection As Boolean = True
        Public Property ValidateOnEnterKey As Boolean
        Public Property AutoComplete As Boolean
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property MaxLength As Integer
            Get
                Return fMaxLength
            End Get
            Set(value As Integer)
                fMaxLength = value
                Changed()
            End Set
        End Property
        Public Property CharacterCasing As CharacterCasing
            Get
                Return fCasing
            End Get
            Set(value As CharacterCasing)
                fCasing = value
                Changed()
            End Set
        End Property
        Public Property PasswordChar As Char
            Get
                Return fPasswordChar
            End Get
            Set(value As Char)
                fPasswordChar = value
                Changed()
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return fUseSystemPasswordChar
            End Get
            Set(value As Boolean)
                fUseSystemPasswordChar = value
                Changed()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New TextEdit
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Private fTextEditStyle As TextEditStyles
        Public Property TextEditStyle As TextEditStyles
            Get
                Return fTextEditStyle
            End Get
            Set(value As TextEditStyles)
                fTextEditStyle = value
                Changed()
            End Set
        End Property
        Public Property ButtonsStyle As BorderStyles = BorderStyles.Default
        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub(s, e) Changed()
        End Sub
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ButtonEdit
        End Function
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Public Property ShowDropDown As ShowDropDown
        Friend Sub RaisePopup(sender As Object)
            RaiseEvent Popup(sender, EventArgs.Empty)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
            RaiseEvent Closed(sender, New ClosedEventArgs)
        End Sub
        Friend Function RaiseQueryPopUp(sender As Object) As Boolean
            Dim e As New CancelEventArgs
            RaiseEvent QueryPopUp(sender, e)
            Return Not e.Cancel
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
        Public Sub New()
            AddHandler Items.Changed, Sub(s, e) Changed()
        End Sub
        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ComboBoxEdit
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Shadows ReadOnly Property Items As New ImageComboBoxItemCollection
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Sub New()
            AddHandler Items.Changed, Sub(s, e) Changed()
        End Sub
        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim it As ImageComboBoxItem = Items.GetItem(editValue)
            If it IsNot Nothing Then Return it.Description
            Return MyBase.GetDisplayText(editValue)
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ImageComboBoxEdit
        End Function
    End Class

    ''' <summary>Settings shared by the lookups: the list source and which fields are shown and kept.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private fDataSource As Object
        Private fDisplayMember As String = String.Empty
        Private fValueMember As String = String.Empty
        Public Event ProcessNewValue As ProcessNewValueEventHandler
        Public Property DataSource As Object
            Get
                Return fDataSource
            End Get
            Set(value As Object)
                fDataSource = value
                Changed()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return fDisplayMember
            End Get
            Set(value As String)
                fDisplayMember = If(value, String.Empty)
                Changed()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return fValueMember
            End Get
            Set(value As String)
                fValueMember = If(value, String.Empty)
                Changed()
            End Set
        End Property
        Public Property ShowFooter As Boolean = True
        Public Property ShowHeader As Boolean = True
        Public Property PopupFilterMode As PopupFilterMode

        ''' <summary>The rows of the list source.</summary>
        Public Function GetRows() As IList
            Return DevExpress.Data.GetList(fDataSource)
        End Function

        Public Function GetIndexByKeyValue(keyValue As Object) As Integer
            Dim rows As IList = GetRows()
            For i As Integer = 0 To rows.Count - 1
                If DevExpress.Data.ValuesEqual(DevExpress.Data.GetValue(rows(i), fValueMember), keyValue) Then Return i
            Next
            Return -1
        End Function

        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Dim i As Integer = GetIndexByKeyValue(keyValue)
            If i < 0 Then Return Nothing
            Return GetRows()(i)
        End Function

        Public Function GetDataSourceValue(fieldName As String, rowIndex As Integer) As Object
            Dim rows As IList = GetRows()
            If rowIndex < 0 OrElse rowIndex >= rows.Count Then Return Nothing
            Return DevExpress.Data.GetValue(rows(rowIndex), fieldName)
        End Function

        Public Function GetDataSourceValue(column As LookUpColumnInfo, rowIndex As Integer) As Object
            Return GetDataSourceValue(column.FieldName, rowIndex)
        End Function

        Public Function GetDataSourceRowByDisplayValue(displayValue As Object) As Object
            For Each r As Object In GetRows()
                If DevExpress.Data.ValuesEqual(DevExpress.Data.GetValue(r, fDisplayMember), displayValue) Then Return r
            Next
            Return Nothing
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim row As Object = GetDataSourceRowByKeyValue(editValue)
            If row Is Nothing Then
                If editValue Is Nothing OrElse TypeOf editValue Is DBNull Then Return NullText
                Return MyBase.GetDisplayText(editValue)
            End If
            Return Convert.ToString(DevExpress.Data.GetValue(row, fDisplayMember))
        End Function

        Friend Function RaiseProcessNewValue(sender As Object, text As Object) As Boolean
            Dim e As New ProcessNewValueEventArgs(text)
            RaiseEvent ProcessNewValue(sender, e)
            Return e.Handled
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property DropDownRows As Integer = 7
        Public Property BestFitMode As BestFitMode
        Public Property SearchMode As SearchMode
        Public Sub PopulateColumns()
            Columns.Clear()
            For Each n As String In DevExpress.Data.GetFieldNames(DataSource)
                Columns.Add(New LookUpColumnInfo(n))
            Next
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New LookUpEdit
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property IsFloatValue As Boolean = True
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
        Public Overrides Function CreateEditor() As BaseEdit
            Return New SpinEdit
        End Function
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
        Public Property ShowCloseButton As Boolean
        Public Overrides Function CreateEditor() As BaseEdit
            Return New CalcEdit
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoEdit
        End Function
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property ShowIcon As Boolean = True
        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoExEdit
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Private fCaption As String = "Check"
        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = value
                Changed()
            End Set
        End Property
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property DisplayValueChecked As String
        Public Property DisplayValueUnchecked As String
        Public Property PictureChecked As Image
        Public Property AutoWidth As Boolean
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.Controls.EditorButtonImageOptions
        Friend Sub RaiseCheckedChanged(sender As Object)
            RaiseEvent CheckedChanged(sender, EventArgs.Empty)
            RaiseEvent CheckStateChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Property MinValue As DateTime
        Public Property MaxValue As DateTime
        Public Property FirstDayOfWeek As DayOfWeek
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Overrides Function CreateEditor() As BaseEdit
            Return New DateEdit
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Overrides Function CreateEditor() As BaseEdit
            Return New TimeEdit
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode
        Public Property PictureAlignment As ContentAlignment
        Public Property ShowMenu As Boolean = True
        Public Property NullText As String = String.Empty
        Public Property PictureStoreMode As DevExpress.XtraEditors.Controls.PictureStoreMode
        Public Property ZoomPercent As Double = 100
        Public Overrides Function CreateEditor() As BaseEdit
            Return New PictureEdit
        End Function
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        Public Event OpenLink As EventHandler
        Public Property SingleClick As Boolean
        Public Property Caption As String
        Public Property LinkColor As Color
        Public Property Image As Image
        Public Overrides Function CreateEditor() As BaseEdit
            Return New HyperLinkEdit
        End Function
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property UseParentBackground As Boolean
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        Public Property ShowTitle As Boolean
        Public Property ProgressViewStyle As DevExpress.XtraEditors.Controls.ProgressViewStyle
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Public Property ShowTitle As Boolean
        Public Property ProgressViewStyle As DevExpress.XtraEditors.Controls.ProgressViewStyle
        Public Property Stopped As Boolean
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Sub New()
            AddHandler Items.Changed, Sub(s, e) Changed()
        End Sub
        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New RadioGroup
        End Function
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property DataSource As Object
        Public Property DisplayMember As String = String.Empty
        Public Property ValueMember As String = String.Empty
        Public Property SeparatorChar As Char = ","c
        Public Property DropDownRows As Integer = 7
        Public Sub New()
            AddHandler Items.Changed, Sub(s, e) Changed()
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckedComboBoxEdit
        End Function
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
        Public Property Orientation As Orientation
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase
        Public Property SizeMode As PictureSizeMode
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
        Public Property PopupControl As PopupContainerControl
        Public Property ShowPopupCloseButton As Boolean = True
    End Class

    ''' <summary>Repository items kept by a grid or a persistent repository.</summary>
    Public Class RepositoryItemCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As RepositoryItem
            Get
                Return DirectCast(List(index), RepositoryItem)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As RepositoryItem
            Get
                For Each r As RepositoryItem In List
                    If r.Name = name Then Return r
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(item As RepositoryItem) As Integer
            Return List.Add(item)
        End Function
        Public Function Add(editorName As String) As RepositoryItem
            Dim t As Type = GetType(RepositoryItem).Assembly.GetType("DevExpress.XtraEditors.Repository.RepositoryItem" & editorName)
            Dim r As RepositoryItem = If(t Is Nothing, New RepositoryItemTextEdit, DirectCast(Activator.CreateInstance(t), RepositoryItem))
            List.Add(r)
            Return r
        End Function
        Public Sub AddRange(items As RepositoryItem())
            For Each r As RepositoryItem In items
                List.Add(r)
            Next
        End Sub
        Public Sub Remove(item As RepositoryItem)
            List.Remove(item)
        End Sub
        Public Function Contains(item As RepositoryItem) As Boolean
            Return List.Contains(item)
        End Function
    End Class

End Namespace
