' Provides a draggable design-surface placeholder for one eBook header field that carries its
' iField settings as properties. AddControl, called after those properties are set, adds the
' control to a container and wires the mouse and tab-order handlers. It then lays out a colored
' description label, a disabled default-value editor, a base-field number label and a tab-order
' spin edit, and builds the context menu. Double-clicking the label opens a properties form over
' the sibling fields, and on OK DisplayPropertiesChanges redoes the layout. Menu actions hide the
' control, move it to another tab page, or remove it, and DeleteClick and SetAsBaseFieldClick
' report removals and base-field requests to the owner.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Namespace eBook.Controls

Public Class BuildHeaderFieldXtraUserControl
    Inherits XtraUserControl
    Implements iField
    ''' <summary>
    ''' pIsForView is stored before anything else so that AddControl can later leave out the delete
    ''' menu item for view-only use.
    ''' </summary>
    Public Sub New(pIsForView As Boolean)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.IsForView = pIsForView
        ' Width here is the iField property declared below, which resizes the default-value
        ' editor, not the user control itself, so this sets the editor to 112 pixels.
        Me.Width = 112
        Me.Length = 50
        Me.WebService = String.Empty
        Me.Formula = String.Empty
        Me.Multiple = False
        Me.BaseField = 0
        Me.Documentation = String.Empty
        Me.SpecialValidation = String.Empty
        Me.SpecialFunction = String.Empty
        Me.View = 0
        Me.DefaultValue = String.Empty
    End Sub

#Region " Eventos Publicos "
    Public Event FieldDobleClick(ByVal Sender As Object, ByVal E As EventArgs)
    ''' <summary>
    ''' Raised only after the control has already been removed from its parent, with the control
    ''' itself as sender.
    ''' </summary>
    Public Event DeleteClick(ByVal Sender As Object, ByVal E As EventArgs)
    ''' <summary>
    ''' Raised with this control as sender. The handler does not change BaseField, so the listener
    ''' is expected to call SetAsBaseField.
    ''' </summary>
    Public Event SetAsBaseFieldClick(ByVal Sender As Object, ByVal E As EventArgs)
#End Region

#Region " Propiedades Publicas "
    Public Property AutomaticSpecialFunction() As Boolean Implements iField.AutomaticSpecialFunction

    Public Property BaseField() As Integer Implements iField.BaseField

    Public Property BindingBookName() As String Implements iField.BindingBookName

    Public Property BindingField() As String Implements iField.BindingField

    Public Property BindingTable() As Integer Implements iField.BindingTable

    Public Property CalculationOrder() As Integer Implements iField.CalculationOrder

    ''' <summary>
    ''' Coord_X and Coord_Y read and write the control's Location, so changing one coordinate keeps
    ''' the other.
    ''' </summary>
    Public Property Coord_X() As Integer Implements iField.Coord_X
        Get
            Return Me.Location.X
        End Get
        Set(ByVal value As Integer)
            Me.Location = New Point(value, Location.Y)
        End Set
    End Property

    Public Property Coord_Y() As Integer Implements iField.Coord_Y
        Get
            Return Me.Location.Y
        End Get
        Set(ByVal value As Integer)
            Me.Location = New Point(Location.X, value)
        End Set
    End Property

    Public Property DefaultValue() As String Implements iField.DefaultValue

    Public Property Definitive() As Boolean Implements iField.Definitive

    ''' <summary>
    ''' Backed by the label text rather than a field, so an empty label reads as an empty
    ''' Description.
    ''' </summary>
    Public Property Description() As String Implements iField.Description
        Get
            Return DescriptionLabelControl.Text
        End Get
        Set(ByVal value As String)
            DescriptionLabelControl.Text = value
        End Set
    End Property

    Public Property DisplayFormat() As String Implements iField.DisplayFormat

    Public Property Documentation() As String Implements iField.Documentation

    Public Property EnvironmentVariable() As CLS_EnvironmentVariables.eVariable Implements iField.EnvironmentVariable

    Public Property FieldName() As String Implements iField.FieldName

    Public Property FieldType() As String Implements iField.FieldType

    Public Property FilterField() As String Implements iField.FilterField

    Public Property Formula() As String Implements iField.Formula
    Public Property HelpId() As Integer Implements iField.HelpId

    Public Property HelpName() As String Implements iField.HelpName

#Region " Seccion Especial para los controles "
    Public Property Hide As Boolean Implements iField.Hide
    Public Property ActualizaChecka() As Boolean Implements iField.ActualizaChecka
    Public Property HourType() As Boolean Implements iField.HourType
#End Region

    Public Property Id() As Integer Implements iField.Id

    Public Property IsEmail() As Boolean Implements iField.IsEmail

    Public Property IsKeyField() As Boolean Implements iField.IsKeyField

    Public Property IsMandatory() As Boolean Implements iField.IsMandatory

    Public Property IsPassword() As Boolean Implements iField.IsPassword

    Public Property IsTotalizable() As Boolean Implements iField.IsTotalizable

    Public Property Length() As Integer Implements iField.Length

    Public Property Letter() As String Implements iField.Letter
    Public Property LinkToBook() As Integer Implements iField.LinkToBook
    Public Property UseColor() As Boolean Implements iField.UseColor

    Public Property LinkToBookName() As String Implements iField.LinkToBookName

    Public Property MultiLine() As Boolean Implements iField.MultiLine

    Public Property Multiple() As Boolean Implements iField.Multiple

    Public Property PageIndex() As Integer Implements iField.PageIndex
    Public Property ParentField() As String Implements iField.ParentField


    Public Property PasswordTable() As Integer Implements iField.PasswordTable


    Public Property [ReadOnly]() As Boolean Implements iField.ReadOnly

    Public Property SectionType() As Char Implements iField.SectionType

    Public Property SpecialFunction() As String Implements iField.SpecialFunction

    Public Property SpecialValidation() As String Implements iField.SpecialValidation

    ''' <summary>
    ''' This auto-property hides Control.TabIndex, so Me.TabIndex holds only the iField value, while
    ''' the spin edit and the tab-order handlers use MyBase.TabIndex, the real focus order.
    ''' </summary>
    Public Property TabIndex() As Integer Implements iField.TabIndex

    Public Property TemplateId() As Integer Implements iField.TemplateId

    Public Property Unique() As Boolean Implements iField.Unique

    Public Property Validation() As String Implements iField.Validation

    Public Property View() As Integer Implements iField.View

    Public Property WebService() As String Implements iField.WebService

    ''' <summary>
    ''' Hides Control.Width and maps to the editor's width; code in this class uses MyBase.Width for
    ''' the user control's own width.
    ''' </summary>
    Public Property Width() As Integer Implements iField.Width
        Get
            Return Me.DefaultValueMemoEdit.Width
        End Get
        Set(ByVal value As Integer)
            Me.DefaultValueMemoEdit.Width = value
        End Set
    End Property

    ''' <summary>
    ''' When True, AddControl does not add the delete item to the context menu.
    ''' </summary>
    Public Property IsForView As Boolean
    ''' <summary>
    ''' Supplies the numeric suffix for the generated "Field" names when a new field has no
    ''' description yet.
    ''' </summary>
    Public Property MaxControlId As Integer
#End Region


#Region " Incorporació del control al contenedor "
    '
    ' AddControl:
    '		Agregamos el control en el contenedor enviado, y a los
    ' 		capturadores de eventos definidos por el usuario
    Public Sub AddControl(ByVal Container As Control, ByVal Coordenadas As Point)

        Try
            ' Description is the label text, so an unnamed new field gets generated names. With
            ' MaxControlId 7 and Id 3 it becomes "Field7", and the iField TabIndex becomes 12.
            If String.IsNullOrEmpty(Me.Description) Then
                Me.Description = "Field" & Me.MaxControlId
                Me.TabIndex = (Me.Id * 4)
                Me.FieldName = "Field" & Me.MaxControlId
            End If

            'Esta peque;a parte sirve para controlar los eventos del cambio de color
            'a traves del mouse, la selección del mismo y el DoubleClick
            AddHandler Me.DescriptionLabelControl.DoubleClick, AddressOf txtControl_DoubleClick
            AddHandler Me.DescriptionLabelControl.MouseDown, AddressOf txtControl_MouseDown
            AddHandler Me.DescriptionLabelControl.MouseUp, AddressOf txtControl_MouseUp
            AddHandler Me.DescriptionLabelControl.MouseMove, AddressOf txtControl_MouseMove
            AddHandler Me.DescriptionLabelControl.MouseHover, AddressOf txtControl_MouseHover

            'Capturamos los eventos del número de orden
            AddHandler Me.TabOrderSpinEdit.Click, AddressOf TabIndexTextBox_Click
            AddHandler Me.TabOrderSpinEdit.KeyDown, AddressOf TabIndexTextBox_KeyDown
            AddHandler Me.TabOrderSpinEdit.Leave, AddressOf TabIndexTextBox_Exit
            AddHandler Me.TabOrderSpinEdit.KeyPress, AddressOf TabIndexTextBox_KeyPress

            ' After the control joins the container, Coordenadas is reused as a running X position
            ' starting at the label's location.
            Container.Controls.Add(Me)
            Me.Location = Coordenadas
            Coordenadas = Me.DescriptionLabelControl.Location

            Me.DescriptionLabelControl.Name = "Label" & Me.Id
            If String.IsNullOrEmpty(Me.Description) Then
                Me.DescriptionLabelControl.Text = "Label" & Me.Id
            Else
                Me.DescriptionLabelControl.Text = Me.Description.Trim()
            End If
            Me.DescriptionLabelControl.ForeColor = Color.White

            ' FieldType is compared case-insensitively, so "BTN" and "btn" both give gold. Any
            ' other type keeps the default back color under the white label text.
            If String.Compare(Me.FieldType, "btn", True) = 0 Then
                'Ponemos el color del botón
                Me.BackColor = Color.Gold
                Me.DescriptionLabelControl.BackColor = Color.Gold
            ElseIf String.Compare(Me.FieldType, "lab", True) = 0 Then
                Me.BackColor = SystemColors.Highlight
                Me.DescriptionLabelControl.BackColor = SystemColors.Highlight
            ElseIf String.Compare(Me.FieldType, "ttl", True) = 0 Then
                Me.BackColor = Color.DarkOrange
                Me.DescriptionLabelControl.BackColor = Color.DarkOrange
            ElseIf String.Compare(Me.FieldType, "cmb", True) = 0 Then
                Me.BackColor = Color.LimeGreen
                Me.DescriptionLabelControl.BackColor = Color.LimeGreen
            ElseIf String.Compare(Me.FieldType, "psw", True) = 0 Then
                Me.BackColor = Color.Brown
                Me.DescriptionLabelControl.BackColor = Color.Brown
            End If

            ' A simple border on the label marks fields that inherit from a base field.
            If Me.BaseField > 0 Then
                Me.DescriptionLabelControl.BorderStyle = BorderStyles.Simple
            End If

            Me.DescriptionLabelControl.Tag = Me.Id
            ' Labels of 19 or more trimmed characters grow to fit their text, and shorter ones get
            ' a fixed 120x16 box so short fields line up.
            If Me.DescriptionLabelControl.Text.Trim.Length >= 19 Then
                Me.DescriptionLabelControl.AutoSize = True
            Else
                Me.DescriptionLabelControl.Size = New Size(120, 16)
            End If
            Me.DescriptionLabelControl.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            Coordenadas.X = Coordenadas.X + (Me.DescriptionLabelControl.Width + 1)

            With Me.DefaultValueMemoEdit
                ' The editor starts 5 pixels right of the label: with a 120-pixel label it sits at
                ' X 125. It is disabled because it only previews the field, and its final width is
                ' the 112 set at the end.
                .Location = New Point(Me.DescriptionLabelControl.Width + 5, .Location.Y)
                .Name = "DefaultValueTextBox" & Me.Id
                .Size = New Size(MyBase.Width, 20)
                .TabIndex = Me.Id
                .Text = String.Empty
                .Enabled = False
                .BorderStyle = BorderStyles.Simple
                .BackColor = Color.White
                .Tag = "Field" & Me.Id.ToString
                .Width = 112
            End With
            With Me.BaseFieldLabelControl
                Coordenadas.X = Coordenadas.X + (Me.DefaultValueMemoEdit.Width + 1)
                .Name = "BaseFieldLabelControl" & Me.Id
                .AutoSize = True
                .Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' The base-field number is shown only when positive, so a BaseField of 4 displays
                ' "4" and 0 leaves the label as it was.
                If Me.BaseField > 0 Then
                    .Text = Me.BaseField
                End If

                ' Placed 1 pixel after the editor's right edge. With the editor at 125 and 112
                ' wide, that is X 238.
                .Location = New Point(Me.DefaultValueMemoEdit.Location.X + Me.DefaultValueMemoEdit.Width + 1, .Location.Y)
                .Tag = "Field" & Me.Id.ToString
            End With


            With Me.TabOrderSpinEdit
                Coordenadas.X = Coordenadas.X + (Me.BaseFieldLabelControl.Width + 1)
                .Name = "TabOrderTextBox" & Me.Id
                .Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' The spin edit shows the control's real tab index, MyBase.TabIndex, not the
                ' iField TabIndex value.
                .Text = MyBase.TabIndex
                .Location = New Point(Me.BaseFieldLabelControl.Location.X + Me.BaseFieldLabelControl.Width + 1, .Location.Y)
                .Tag = "TabOrderTextBox" & Me.Id.ToString
            End With

            ' A field saved as hidden is added to the container but stays invisible until
            ' ShowControl.
            Me.Visible = Not Me.Hide
            If Me.MultiLine Then
                Me.DefaultValueMemoEdit.Height = 80
            Else
                Me.DefaultValueMemoEdit.Height = 20
            End If

            Me.Height = Me.DefaultValueMemoEdit.Height
            ' Total width is the sum of the parts plus 5 pixels. For example, a 120 label, a 112
            ' editor, a 13 base label and a hidden spin edit give 250.
            MyBase.Width = Me.DescriptionLabelControl.Width + Me.DefaultValueMemoEdit.Width + Me.BaseFieldLabelControl.Width + IIf(Me.TabOrderSpinEdit.Visible = True, Me.TabOrderSpinEdit.Width, 0) + 5


            With Me.ControlContextMenuStrip.Items
                ' Item order matters because MouseDown selects Items(1) by index before showing
                ' the menu.
                .Add("Quitar ultima edición", Nothing, AddressOf Me.HideToolStripMenuItem_Click)
                .Add("Eliminar campo", Nothing, AddressOf Me.SetAsBaseFieldToolStripMenuItem_Click)
                .Add("Especial", Nothing, AddressOf Me.PropietySectionToolStripMenuItem_Click)
                ' The delete item is added only outside view mode.
                If Me.IsForView = False Then
                    .Add("Supprimer le champ", Nothing, AddressOf Me.DeleteToolStripMenuItem_Click)
                End If
                .Add("-")
                .Add("&Propriétés", Nothing, AddressOf Me.txtControl_DoubleClick)
            End With

        Catch ex As System.Exception
            ' Any exception during setup is shown to the user with the throwing method's name, and
            ' the control stays in whatever partial state it reached.
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Redoes the AddControl layout after the properties form closes with OK, taking the label,
    ''' sizes and base-field text from the current property values.
    ''' </summary>
    Public Sub DisplayPropertiesChanges()

        Dim X As Integer
        Dim W1 As Integer

        With Me.DescriptionLabelControl
            .Text = Me.Description

            ' Uses "longer than 19", so a label of exactly 19 characters gets the fixed 120x16
            ' size here.
            If .Text.Trim.Length > 19 Then
                .AutoSize = True
            Else
                .AutoSize = False
                .Size = New Size(120, 16)
            End If
            X = .Location.X
            W1 = .Width
        End With

        Dim W2 As Integer
        With Me.DefaultValueMemoEdit
            .Width = Me.Width
            ' Gaps differ from AddControl: the editor starts 2 pixels after the label. With X 0
            ' and W1 120 it lands at 122, and the base label at 0+120+112+1 = 233.
            .Location = New Point(X + W1 + 2, .Location.Y)
            W2 = .Width
            If Me.MultiLine Then
                .Height = 80
            Else
                .Height = 20
            End If
        End With

        With Me.BaseFieldLabelControl
            .Location = New Point(X + W1 + W2 + 1, .Location.Y)
            ' Unlike AddControl, a zero BaseField clears the number, so removing inheritance in
            ' the dialog removes the shown value.
            If Me.BaseField > 0 Then
                .Text = Me.BaseField
            Else
                .Text = String.Empty
            End If
        End With

        With Me.TabOrderSpinEdit
            .Location = New Point(Me.BaseFieldLabelControl.Location.X + Me.BaseFieldLabelControl.Width + 1, .Location.Y)
            .Text = MyBase.TabIndex
        End With

        Me.Height = Me.DefaultValueMemoEdit.Height
        MyBase.Width = Me.DescriptionLabelControl.Width + Me.DefaultValueMemoEdit.Width + Me.BaseFieldLabelControl.Width + IIf(Me.TabOrderSpinEdit.Visible = True, Me.TabOrderSpinEdit.Width, 0) + 5
    End Sub

    ''' <summary>
    ''' Orden is converted implicitly to Integer, so "3" stores 3, while non-numeric text throws a
    ''' cast exception. The border is set to simple even for "0", which clears the number.
    ''' </summary>
    Public Sub SetAsBaseField(ByVal Orden As String)
        Me.BaseField = Orden
        Me.DescriptionLabelControl.BorderStyle = BorderStyles.Simple
        With Me.BaseFieldLabelControl
            If Me.BaseField > 0 Then
                .Text = Me.BaseField
            Else
                .Text = String.Empty
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hide is kept in step with Visible so that ViewTabOrder and later layouts respect the hidden
    ''' state.
    ''' </summary>
    Public Sub HideControl()
        Try
            With Me
                .Hide = True
                .Visible = False
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0} : {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Public Sub ShowControl()
        Try
            With Me
                .Hide = False
                .Visible = True
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0} : {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
#Region " Metodos Privado "
    ''' <summary>
    ''' Requires the parent to be an XtraTabPage, since the cast fails on any other parent and the
    ''' catch reports it. The user picks a page in a selection dialog that starts on the current
    ''' page.
    ''' </summary>
    Private Sub MoveTab()
        Try
            Dim lTabControl As XtraTabControl = CType(Me.Parent, XtraTabPage).TabControl
            If lTabControl.TabPages.Count > 0 Then
                Using lFormSelection As New frm_SmaillSimpleSelection
                With lFormSelection
                    For Each lTab As DevExpress.XtraTab.XtraTabPage In lTabControl.TabPages
                        .lstOptions.Items.Add(lTab.Text)
                    Next

                    .lstOptions.SelectedIndex = lTabControl.SelectedTabPageIndex
                    .ShowDialog()
                    'aqui se elige la nueva posicion del tab
                    If (.lstOptions.SelectedIndex >= 0 AndAlso .lstOptions.SelectedIndex < lTabControl.TabPages.Count AndAlso .lstOptions.SelectedIndex <> lTabControl.SelectedTabPageIndex) Then
                        'sacamos de la posicion anterior y la movemos a la nueva posicion
                        Me.Parent.Controls.Remove(Me)
                        CType(lTabControl.TabPages(.lstOptions.SelectedIndex), System.Windows.Forms.Control).Controls.Add(Me)
                        ' Lets pending window messages, such as repaints, run before returning.
                        Application.DoEvents()
                    End If
                End With
                End Using

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0} : {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Metodos Publicos "
    ''' <summary>
    ''' Hidden fields keep their spin edit state, so showing the tab order does not make parts of a
    ''' hidden field appear.
    ''' </summary>
    Public Sub ViewTabOrder(ByVal ViewTabOrder As Boolean)
        If Not Me.Hide Then
            Me.TabOrderSpinEdit.Visible = ViewTabOrder
        End If
    End Sub

#End Region

#Region " Eventos de Captura "

#Region " Eventos del Tab Index TextBox "
    Private Sub TabIndexTextBox_Click(ByVal Sender As Object, ByVal e As EventArgs)

        With Me.TabOrderSpinEdit
            ' White on black marks the spin edit as being edited, and Leave restores the
            ' navy-on-cyan look.
            .BackColor = Color.White
            .ForeColor = Color.Black
        End With

    End Sub

    Private Sub TabIndexTextBox_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, which fires Leave and commits the typed
            ' value.
            Me.ProcessTabKey(True)
        End If

    End Sub

    Private Sub TabIndexTextBox_Exit(ByVal Sender As Object, ByVal e As EventArgs)

        With Me.TabOrderSpinEdit
            .ForeColor = Color.Navy
            .BackColor = Color.Cyan
            .BorderStyle = BorderStyles.Simple
            ' Only numeric text changes the real tab index. Typing "7" sets MyBase.TabIndex to 7,
            ' while empty or non-numeric text leaves it as it was.
            If .Text.Trim <> String.Empty Then
                If IsNumeric(.Text.Trim) Then
                    MyBase.TabIndex = .Text.Trim
                End If
            End If
        End With

    End Sub

    Private Sub TabIndexTextBox_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'solo dejar presionar numeros
        If Not Char.IsDigit(e.KeyChar) Then ' Verifica el tipo de caracter 
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True 'indica que el carácter especified no se pulso 
            End If
        End If
    End Sub
#End Region

#Region " Capturadores del preview del control "
    Private Sub txtControl_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        ' Every child of the parent is collected, including this control, so the properties form
        ' can check this field against its siblings.
        Dim lFields As New List(Of iField)

        For Each lControl As BuildHeaderFieldXtraUserControl In Me.Parent.Controls
            lFields.Add(lControl)
        Next

        Dim lForm As New xEBC190012
        lForm.Field = Me
        lForm.Fields = lFields

        Using lForm
            ' The form edits the properties directly, and on OK only the visual layout needs
            ' refreshing.
            If lForm.ShowDialog() = DialogResult.OK Then
                DisplayPropertiesChanges()
            End If
        End Using


    End Sub
    ''' <summary>
    ''' Drag state: lMouseIsDown is set by a left press on the label and cleared on release, and
    ''' OffSetFrm is the grab point in label coordinates.
    ''' </summary>
    Private lMouseIsDown As Boolean
    Private OffSetFrm As Point
    Private Sub txtControl_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' A right click opens the context menu at the cursor instead of starting a drag.
        If Windows.Forms.Control.MouseButtons = MouseButtons.Right Then
            If Me.BaseField > 0 Then
                Me.ControlContextMenuStrip.Items(1).Select()

            Else
                Me.ControlContextMenuStrip.Items(1).Select()
            End If

            Me.ControlContextMenuStrip.Show(Sender, Sender.PointToClient(Windows.Forms.Control.MousePosition))

        Else
            lMouseIsDown = True
            OffSetFrm = Sender.PointToClient(Windows.Forms.Control.MousePosition)
        End If
    End Sub

    Private Sub txtControl_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lMouseIsDown = False
    End Sub

    ''' <summary>
    ''' The label moves with the control, so the cursor position relative to the label minus the
    ''' grab point is the step still to move. With grab (10,5), cursor (14,3) and Location (2,1),
    ''' the control goes to (6,0), since -1 is clamped to 0.
    ''' </summary>
    Private Sub txtControl_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If lMouseIsDown Then
            Dim lPoint As Point = Sender.PointToClient(Windows.Forms.Control.MousePosition)
            Dim LeftOffSet As Integer = lPoint.X - OffSetFrm.X
            Dim TopOffSet As Integer = lPoint.Y - OffSetFrm.Y

            lPoint = Me.Location
            lPoint.X += LeftOffSet
            If lPoint.X < 0 Then lPoint.X = 0
            lPoint.Y += TopOffSet
            If lPoint.Y < 0 Then lPoint.Y = 0

            Me.Location = lPoint
        End If
    End Sub
    Private Sub txtControl_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs)
        'Si el campo es derivado de un campo base, se pone el ToolTip en el control
        If Me.BaseField > 0 Then
            DescriptionLabelControl.ToolTip = "le champ hérite à partie de : " & Me.BaseField
            DefaultValueMemoEdit.ToolTip = "le champ hérite à partie de : " & Me.BaseField
        End If
    End Sub

#End Region

#Region " Capturadores del Menú Contextual "
    Private Sub DeleteToolStripMenuItem_Click(ByVal Sender As Object, ByVal E As EventArgs)

        ' A field with Id 0 is removed without confirmation, while any other Id needs a Yes
        ' answer.
        If Me.Id <> 0 Then

            If MessageBox.Show("Etes-vous sûr que vous voulez éliminer le champ ?", "Écran d'alerte", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If
        Me.Parent.Controls.Remove(Me)
        RaiseEvent DeleteClick(Me, E)
    End Sub

    Private Sub SetAsBaseFieldToolStripMenuItem_Click(ByVal Sender As Object, ByVal e As EventArgs)
        RaiseEvent SetAsBaseFieldClick(Me, e)
    End Sub


    ''' <summary>
    ''' Hides the field through HideControl, so the Hide flag is saved along with the visibility.
    ''' </summary>
    Private Sub HideToolStripMenuItem_Click(ByVal Sender As Object, ByVal E As EventArgs)
        HideControl()
    End Sub

    Private Sub PropietySectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        MoveTab()
    End Sub

#End Region

#End Region

End Class
End Namespace
