' Builds a condition string in the public field Validacion from the operator chosen in
' cmbOperadores, the two text boxes and RadioButton1, then disposes the form so the caller can
' read it. Key-press handlers limit what can be typed. Operators 0 to 2 accept numbers through
' SoloNumeros, and operator 3 accepts digits and asterisks. Changing the operator enables
' TextEdit1 only for index 2, the range form "a <= b"; any other index clears and disables it.
Namespace eBook.Forms
Public Class xEBC210012
    ''' <summary>
    ''' Set only by a successful SimpleButton1 click. It stays Nothing when the form is closed with
    ''' SimpleButton2.
    ''' </summary>
    Public Validacion As String
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If TextEdit2.Text = String.Empty Then
            MessageBox.Show("Falta el valor de b: ", "Mensaje de Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For index 2 both bounds are required, both must parse as Double, and a must be below b.
        ' Otherwise the form stays open.
        If cmbOperadores.SelectedIndex = 2 And TextEdit1.Text = String.Empty Then
            MessageBox.Show("Falta el valor de a: ", "Mensaje de Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If cmbOperadores.SelectedIndex = 2 Then
            Dim a, b As Double
            If Not Double.TryParse(TextEdit1.Text, a) OrElse Not Double.TryParse(TextEdit2.Text, b) OrElse a >= b Then
                MessageBox.Show("a >= b Hay Inconsistencia ", "Mensaje de Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' The "MI" suffix goes straight after the value with no separator.
        Dim SC As String
        If RadioButton1.Checked = True Then
            SC = "MI"
        Else
            SC = String.Empty
        End If

        ' TextEdit1 is cleared for every index except 2. So with index 1, b "5" and RadioButton1
        ' checked, Validacion becomes " > 5MI".
        If cmbOperadores.SelectedIndex = 0 Then
            Validacion = TextEdit1.Text & " = " & TextEdit2.Text & SC
        ElseIf cmbOperadores.SelectedIndex = 1 Then
            Validacion = TextEdit1.Text & " > " & TextEdit2.Text & SC
        ElseIf cmbOperadores.SelectedIndex = 2 Then
            Validacion = TextEdit1.Text & " <= " & TextEdit2.Text & SC
        ElseIf cmbOperadores.SelectedIndex = 3 Then
            ' Only the trailing run of asterisks is dropped: each one becomes Chr(0) and is then
            ' trimmed. "12**" gives "12", while "1*2*" gives "1*2".
            Dim c As Char()
            c = TextEdit2.Text.ToCharArray()
            For i As Integer = TextEdit2.Text.Length - 1 To 0 Step -1
                If CStr(c(i)) = "*" Then
                    c(i) = Nothing
                Else
                    Exit For
                End If
            Next
            Validacion = New String(c).TrimEnd(Chr(0)) & SC
        End If
        ' Reached only when input passed every check above.
        Me.Dispose()
    End Sub

    Private Sub cmbOperadores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOperadores.SelectedIndexChanged
        If Me.cmbOperadores.SelectedIndex = 2 Then
            Me.TextEdit1.Enabled = True
        Else
            Me.TextEdit1.Text = String.Empty
            Me.TextEdit1.Enabled = False
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Dispose()
    End Sub

    Private Sub xEBC210012_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormNameBarStaticItem.Caption = Me.Name
        Me.cmbOperadores.SelectedIndex = 0
    End Sub

    Private Sub TextEdit1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdit1.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' The Text of sender is resolved late-bound, because sender is typed Object.
        Keyascii = SoloNumeros(Keyascii, sender.Text)
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextEdit2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdit2.KeyPress

        If Me.cmbOperadores.SelectedIndex = 0 Or Me.cmbOperadores.SelectedIndex = 1 Or Me.cmbOperadores.SelectedIndex = 2 Then

            Dim Keyascii As Short = CShort(Asc(e.KeyChar))
            Keyascii = SoloNumeros(Keyascii, sender.Text)
            If Keyascii = 0 Then
                e.Handled = True
            End If
        ElseIf Me.cmbOperadores.SelectedIndex = 3 Then
            ' Control characters such as backspace stay allowed, so the text can still be edited.
            If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> "*" And Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the key code to accept it, or 0 to reject it. Digits, backspace (8) and enter (13)
    ''' pass. A dot (46) passes only while texto has no dot yet. A minus sign is rejected, so
    ''' negative values can't be typed.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
        If InStr("1234567890", Chr(Keyascii)) = False Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8 ' borrar
                SoloNumeros = Keyascii
            Case 13 ' enter
                SoloNumeros = Keyascii
            Case 46 'punto 
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If
        End Select
    End Function

End Class
End Namespace
