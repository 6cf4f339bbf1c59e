' Wraps a WebBrowser control, WVTB, as a rich-text HTML editor. An empty page is loaded at
' construction and switched to design mode when it completes. Toolbar and menu handlers send
' formatting commands to the page through the htmlCmd overloads, which call ExecCommand. Content
' is read and written through BodyInnerHTML and BodyInnerText, and PropertyChanged is raised when
' BodyInnerHTML is applied. Because DocumentText loads asynchronously, a BodyInnerHTML value set
' before the browser is Complete is held in pendingInnerHTML and applied by a DocumentCompleted
' handler. The font and size combos are filled once at startup from the installed font families
' and the sizes 1 to 7.
Imports SCG = System.Collections.Generic
Imports System.Windows.Forms.HtmlDocument
Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' Raises PropertyChanged so that data binding on BodyInnerHTML, which is marked Bindable, sees
''' content written through its setter.
''' </summary>
Public Class HTMLEditor
    Implements INotifyPropertyChanged

    Private Timer As System.Windows.Forms.Timer = Nothing

    Private isPageContentLoaded As Boolean
    ''' <summary>
    ''' While this is True, changes to the font combo text are not sent to the document.
    ''' </summary>
    Private isFontComboChanged As Boolean
    ''' <summary>
    ''' While this is True, changes to the size combo text are not sent to the document.
    ''' </summary>
    Private isSizeComboChanged As Boolean

    Private ValorColor As Long = 0

    ''' <summary>
    ''' Holds a BodyInnerHTML value that was set while the browser was not Complete, and Nothing
    ''' means no value is waiting. The getter returns it in place of the body, so a read right after
    ''' a deferred write sees the written value.
    ''' </summary>
    Private pendingInnerHTML As String = Nothing

    Public Sub New()
        InitializeComponent()
        ' Runs from the constructor, so the font and size lists exist and the empty document is
        ' loading (editable once it completes) before the host sets any property.
        Me.HTMLEditor_Load()
    End Sub

    Public Property BodyBackColor() As Color
        Get
            ' Before any document exists, Color.Empty is returned instead of reading through
            ' Nothing.
            If Me.WVTB.Document Is Nothing Then Return Color.Empty
            Return WVTB.Document.BackColor
        End Get
        Set(ByVal value As Color)
            Me.WVTB.Document.BackColor = value
        End Set
    End Property

    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.DefaultValue("<html><head></head><body></body></html>")> _
    Public Property BodyInnerHTML() As String
        Get
            Try
                If Me.pendingInnerHTML IsNot Nothing Then Return Me.pendingInnerHTML
                Return Me.WVTB.Document.Body.InnerHtml
            Catch
                ' Any failure, such as Body still being Nothing, reads as an empty string rather
                ' than throwing.
                Return String.Empty
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                ' DocumentText loads asynchronously, so Body may not exist yet. Until loading
                ' completes, the value is kept and applied when the document completes.
                If Me.WVTB.ReadyState <> WebBrowserReadyState.Complete Then
                    Me.pendingInnerHTML = Value
                    Exit Property
                End If
                ' Clears any older waiting value, so a later completion cannot overwrite this one.
                Me.pendingInnerHTML = Nothing
                Me.WVTB.Document.Body.InnerHtml = Value
                ' The event is raised only on this path, after the body was written. A deferred
                ' value raises it later, when WVTB_ApplyPendingInnerHTML routes it back through
                ' this setter.
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("BodyInnerHTML"))
            Catch
            End Try
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property BodyInnerText() As String
        Get
            Try
                Return Me.WVTB.Document.Body.InnerText
            Catch
                ' Unlike BodyInnerHTML, a failed read here gives Nothing, not an empty string.
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                Me.WVTB.Document.Body.InnerText = Value
            Catch
                ' Es un componente cuyo contenido no se puede manipular
            End Try
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SelectedText() As String
        Get
            Dim text = String.Empty
            Try
                ' createRange gives an IHTMLTxtRange for a text selection. For a control selection
                ' such as an image, the cast fails and the Catch leaves the empty string.
                Dim selection As mshtml.IHTMLTxtRange = CType(CType(Me.WVTB.Document.DomDocument, mshtml.IHTMLDocument2).selection.createRange(), mshtml.IHTMLTxtRange)
                If Not selection.text Is Nothing Then
                    text = selection.text
                End If
            Catch
            End Try
            Return text
        End Get
    End Property

    ''' <summary>
    ''' Set by WVTB_DocumentCompleted to the MSHTML view of the loaded page, and Nothing until the
    ''' first completion.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property Document() As mshtml.IHTMLDocument2

    Private Sub htmlCmd(ByVal Comando As String)
        htmlCmd(Comando, False, Nothing)
    End Sub
    Private Sub htmlCmd(ByVal Comando As String, ByVal Valor As Object)
        htmlCmd(Comando, False, Valor)
    End Sub
    ''' <summary>
    ''' Every command goes through here to HtmlDocument.ExecCommand and acts on the current
    ''' selection in the design-mode page. [Interface] is the show-UI flag, so True lets MSHTML open
    ''' its own dialog, as InsertImage and CreateLink do.
    ''' </summary>
    Private Sub htmlCmd(ByVal Comando As String, ByVal [Interface] As Boolean, ByVal Valor As Object)
        Me.WVTB.Document.ExecCommand(Comando, [Interface], Valor)
    End Sub


    ''' <summary>
    ''' The pending-value handler is attached before the empty page starts loading, so no completion
    ''' can happen before it is in place.
    ''' </summary>
    Private Sub HTMLEditor_Load()
        Me.Timer = New System.Windows.Forms.Timer()
        AddHandler Me.WVTB.DocumentCompleted, AddressOf Me.WVTB_ApplyPendingInnerHTML
        Me.ConfigureTimer()
        Me.CreateFonts()
        Me.CreateSizes()
        Me.CreateDocumentEmpty()
    End Sub

    Private Sub CreateDocumentEmpty()
        Try
            ' This replaces any existing content with an empty page. The page loads
            ' asynchronously; WVTB_DocumentCompleted makes it editable once it is there.
            Me.WVTB.DocumentText = "<html><head></head><body></body></html>"
        Catch
            ' Es un componente cuyo contenido no se puede manipular
        End Try
    End Sub

    Private Sub WVTB_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WVTB.DocumentCompleted
        Try
            ' Re-read on each completion, so it follows the most recently loaded page.
            Me.Document = TryCast(Me.WVTB.Document.DomDocument, mshtml.IHTMLDocument2)
            ' Turns the whole document into an editable surface. If the TryCast above gives
            ' Nothing, this line throws into the Catch. Only switched while off, so a completion
            ' that follows the switch leaves it as it is.
            If Me.Document.designMode <> "On" Then Me.Document.designMode = "On"
        Catch
            ' Es un componente cuyo contenido no se puede manipular
        End Try
    End Sub

    Private Sub CreateFonts()
        Dim autoCompleteCollection As AutoCompleteStringCollection = New AutoCompleteStringCollection()
        ' BeginUpdate and EndUpdate hold off redrawing while one item per installed font family is
        ' added.
        Me.CmbFonts.BeginUpdate()
        Dim fonts As System.Drawing.FontFamily() = System.Drawing.FontFamily.Families
        For Each font As FontFamily In fonts
            Me.CmbFonts.Items.Add(font.Name)
            autoCompleteCollection.Add(font.Name)
        Next
        Me.CmbFonts.EndUpdate()
        Me.CmbFonts.AutoCompleteMode = AutoCompleteMode.Suggest
        ' CustomSource makes the combo suggest from the collection that was built alongside the
        ' items.
        Me.CmbFonts.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.CmbFonts.AutoCompleteCustomSource = autoCompleteCollection
    End Sub

    Private Sub CreateSizes()
        ' The sizes 1 to 7 are the HTML font sizes that the FontSize command takes.
        Dim counter As Integer = 1
        While counter <= 7
            Me.TxtFontSize.Items.Add(counter.ToString())
            counter = counter + 1
        End While
    End Sub

    Private Sub ConfigureTimer()
        ' The interval is in milliseconds.
        Me.Timer.Interval = 200
        Me.Timer.Start()
    End Sub

    Private Sub FocusEditor()
        ' Both the document and its body can still be Nothing while the page loads.
        If Me.WVTB.Document Is Nothing Then Exit Sub
        If Me.WVTB.Document.Body Is Nothing Then Exit Sub
        Me.WVTB.Document.Body.Focus()
    End Sub

    Private Sub WVTB_ApplyPendingInnerHTML(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        ' Acts only when a value was deferred. The value is cleared before it is routed through
        ' the setter, which then either applies it and raises PropertyChanged, or stores it again
        ' if the browser is not Complete yet.
        If Me.pendingInnerHTML Is Nothing Then Exit Sub
        Dim html As String = Me.pendingInnerHTML
        Me.pendingInnerHTML = Nothing
        Me.BodyInnerHTML = html
    End Sub

    Private Sub HTMLEditor_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' The timer is created in HTMLEditor_Load, outside the designer's components, so it is
        ' disposed here together with the control.
        If Me.Timer IsNot Nothing Then Me.Timer.Dispose()
    End Sub


    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Sub CortarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CortarToolStripMenuItem.Click
        ' The clipboard commands act on the current selection in the page.
        Me.htmlCmd("Cut")
    End Sub

    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopiarToolStripMenuItem.Click
        Me.htmlCmd("Copy")
    End Sub

    Private Sub PegarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PegarToolStripMenuItem.Click
        Me.htmlCmd("Paste")
    End Sub

    Private Sub BtnBoldClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBold.Click
        Me.htmlCmd("Bold")
    End Sub

    Private Sub BtnItalicClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnItalic.Click
        Me.htmlCmd("Italic")
    End Sub

    Private Sub BtnUnderlineClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnderline.Click
        Me.htmlCmd("Underline")
    End Sub

    Private Sub ToolStripCmbFontTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFonts.TextChanged
        ' The current combo text is applied as the font name of the selection.
        If Me.isFontComboChanged = True Then Exit Sub
        Me.htmlCmd("FontName", False, Me.CmbFonts.Text)
    End Sub

    Private Sub ToolStripComboBoxSizesKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFontSize.KeyPress
        ' Any key that is not a digit or a control key such as backspace is discarded.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub ToolStripComboBoxSizesTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFontSize.TextChanged
        If Me.isSizeComboChanged = True Then Exit Sub
        ' The combo text, such as "3", becomes the FontSize value. Focus then returns to the body
        ' so that typing continues in the page.
        Me.htmlCmd("FontSize", False, Me.TxtFontSize.Text)
        Me.FocusEditor()
    End Sub

    Private Sub BtnNumbersClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNumbers.Click
        ' Toggles a numbered list on the paragraphs of the selection.
        Me.htmlCmd("InsertOrderedList")
    End Sub

    Private Sub BtnBulletsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBullets.Click
        Me.htmlCmd("InsertUnorderedList")
    End Sub

    Private Sub ToolStripButtonIndentarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIndent.Click
        Me.htmlCmd("Indent")
    End Sub

    Private Sub ToolStripButtonOutdentClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOutdent.Click
        Me.htmlCmd("Outdent")
    End Sub

    Private Sub BtnColorClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFontColor.Click
        ' When the dialog is cancelled, nothing is sent to the document.
        If Me.ColorDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim ColorText As String = "rgb({0}, {1}, {2})"
            ' For a chosen color with R=255, G=128 and B=0, this gives "rgb(255, 128, 0)" as the
            ' ForeColor value.
            Dim ColorString = String.Format(ColorText, Me.ColorDialog1.Color.R, Me.ColorDialog1.Color.G, Me.ColorDialog1.Color.B)
            Me.htmlCmd("ForeColor", False, ColorString)
        End If
    End Sub

    Private Sub ToolStripButtonJL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJustifyL.Click
        Me.htmlCmd("JustifyLeft")
    End Sub

    Private Sub ToolStripButtonJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJustifyC.Click
        Me.htmlCmd("JustifyCenter")
    End Sub

    Private Sub ToolStripButtonJR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJustifyR.Click
        Me.htmlCmd("JustifyRight")
    End Sub

    Private Sub ToolStripButtonJF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJustifyF.Click
        Me.htmlCmd("JustifyFull")
    End Sub

    Private Sub BtnImageClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImage.Click
        ' True shows MSHTML's own image dialog, so no value is passed.
        Me.htmlCmd("InsertImage", True, Nothing)
    End Sub

    Private Sub BtnLinkClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLink.Click
        ' True shows MSHTML's own link dialog, which asks for the address.
        Me.htmlCmd("CreateLink", True, False)
    End Sub

    Private Sub SeleccionarTodoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SeleccionarTodoToolStripMenuItem.Click
        ' Selects the whole body so that the following commands apply to all content.
        Me.htmlCmd("SelectAll")
    End Sub
End Class
