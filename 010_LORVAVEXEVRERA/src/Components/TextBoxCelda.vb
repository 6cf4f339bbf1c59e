' Keeps a text box's text shaped by a mask: "#" takes a digit, "&" a letter and "!" either, and
' each shows as "_" until filled. Mask sets the text, OnKeyPress writes each typed key into its
' slot, and UnformatedText reads the slots back, all indexing the text by mask position. The key
' overrides raise KeyDown_ and KeyPress_ in place of the standard key events.
Namespace Components
Public Class MaskedTextBox : Inherits System.Windows.Forms.TextBox

    Public Event KeyDown_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event KeyPress_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    ''' <summary>
    ''' Collects the characters at positions whose mask character is in LITERALS; this relies on
    ''' Text being at least as long as the mask.
    ''' </summary>
    Public ReadOnly Property UnformatedText() As String
        Get
            Dim intI As Integer
            Dim strRtn As String = String.Empty
            For intI = 0 To mstrMask.Length - 1
                If Array.IndexOf(LITERALS, mstrMask.Chars(intI)) > -1 Then
                    ' OnKeyPress writes cleared slots as spaces, so they drop out here.
                    If CStr(Me.Text.Chars(intI)) <> Chr(32) Then
                        strRtn &= Me.Text.Chars(intI)
                    End If
                End If
            Next
            Return strRtn
        End Get
    End Property

    Private mstrMask As String
    Private LITERALS As Char()

    Public Property Mask() As String
        Get
            Return mstrMask
        End Get
        Set(ByVal Value As String)

            mstrMask = Value
            ' The text becomes the mask with each placeholder shown as "_", e.g. mask "##/##"
            ' shows "__/__", so text and mask stay the same length.
            Me.Text = mstrMask
            Me.Text = Me.Text.Replace("#"c, "_"c).Replace("&"c, "_"c).Replace("!"c, "_"c)
        End Set

    End Property

    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Delete Then
            ' Marking Delete handled stops it from removing characters and shifting the rest out
            ' of their mask positions.
            e.Handled = True
        End If

        ' MyBase.OnKeyDown is not called, so listeners get KeyDown_ instead of KeyDown.
        RaiseEvent KeyDown_(Me, e)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim intI As Integer
        Dim k As Char = e.KeyChar
        Dim intIdx As Integer = Me.SelectionStart
        Dim intFin As Integer = Me.SelectionStart + Me.SelectionLength - 1
        Dim strNew As String = Me.Text
        Dim blnValid As Boolean = False
        ' Every key is marked handled, so the text changes only through the writes below.
        e.Handled = True

        If k = Chr(8) Then
            blnValid = True
            ' Backspace with no selection gives intFin = start - 1, so both move back one: a caret
            ' at 3 gives intIdx 2 and intFin 2, which blanks the slot before the caret.
            If intIdx > 0 And intFin < intIdx Then
                intIdx -= 1
            End If
        End If

        ' The scan stops at the first mask character found in LITERALS.
        For intI = Me.SelectionStart To mstrMask.Length - 1
            If (mstrMask.Chars(intI) = "#" AndAlso Char.IsDigit(k)) _
                OrElse (mstrMask.Chars(intI) = "&" AndAlso Char.IsLetter(k)) _
                OrElse (mstrMask.Chars(intI) = "!" AndAlso Char.IsLetterOrDigit(k)) Then
                strNew = strNew.Remove(intI, 1).Insert(intI, k)
                intIdx = intI + 1
                blnValid = True
            End If
            If Array.IndexOf(LITERALS, mstrMask.Chars(intI)) > -1 Then
                Exit For
            End If
        Next

        If blnValid Then
            ' Blanks the rest of a selection: with start 2, length 3 and a digit typed into slot
            ' 2, positions 3 and 4 are blanked where their mask character is in LITERALS.
            For intI = intIdx To intFin
                If Array.IndexOf(LITERALS, mstrMask.Chars(intI)) > -1 Then
                    strNew = strNew.Remove(intI, 1).Insert(intI, " ")
                End If
            Next
            Me.Text = strNew
            Me.SelectionStart = intIdx
            Me.SelectionLength = 0
        End If
        RaiseEvent KeyPress_(Me, e)
    End Sub

End Class


Public Class TextBoxCelda
    Inherits DataGridTextBoxColumn

    Public Event EnterDown()

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only F10 raises EnterDown.
        If e.KeyCode = Keys.F10 Then
            RaiseEvent EnterDown()
        End If
    End Sub
End Class
End Namespace
