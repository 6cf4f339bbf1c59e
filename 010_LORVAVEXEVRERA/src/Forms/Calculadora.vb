' Implements a modal calculator form whose result can be copied into a caller's TextBox. Digit and
' point buttons, and keys typed into Display, build the current number as text. The operator
' handlers read that number with Val, fold it into the running total operando1 through
' OperacionPendiente, and remember the new operator in char_contOperacion. The "=" handler ends
' the chain, shows the result and stores it in memoria, which the M+, M-, MR and MC buttons also
' use. The flag limpia makes the next digit replace the shown value, while Operadorfijado and
' operandofijado record whether a first operand and a fresh second operand exist; Calcula_ opens
' the dialog and, after Aceptar, writes memoria into the given control.
Namespace Forms
Public Class Calculadora

    ''' <summary>
    ''' When True, the next digit, point or key typed into Display empties Display first. It is set
    ''' after every operator, result, memory recall and unary function, so the shown value is
    ''' replaced rather than extended.
    ''' </summary>
    Dim limpia As Boolean

    'Operador, operando1, operando2 = 0
    Dim operador As String
    Dim operando1 As Double
    Dim operando2 As Double

    'En cada entrada de operador = True
    'Hasta que se tecle la 2ª tecla "=", "-" ...
    Dim Operadorfijado As Boolean
    ''' <summary>
    ''' Every operator button sets this True. "=" reads a new operando2 from Display only while it
    ''' is True and then clears it, so a repeated "=" reuses the previous operando2.
    ''' </summary>
    Dim operandofijado As Boolean
    'Almacena la ultima operación general
    Dim char_contOperacion As Char
    'Memorias
    Dim memoria As Double = 0
    ''' <summary>
    ''' Only Aceptar sets this True and Cancelar sets it False; Calcula_ copies memoria out only
    ''' while it is True.
    ''' </summary>
    Dim Flag_Utilizado As Boolean = False

    ''' <summary>
    ''' Loading the form runs the all-clear, so the operands, the flags and the pending operator
    ''' start empty.
    ''' </summary>
    Private Sub Calculadora_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.btnTodoCero_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the calculator modally and continues only after Aceptar or Cancelar disposes the form.
    ''' The result travels back through obj.
    ''' </summary>
    Public Function Calcula_( _
        Optional ByVal obj As Object = Nothing _
        ) As Double
        '---------------------------------------------------------------
        '---------------------------------------------------------------
        Dim Dsp As New TextBox
        '---------------------------------------------------------------
        Me.ShowDialog()
        If obj IsNot Nothing Then
            ' GetType Is matches only an exact TextBox, so a subclass of TextBox is not filled.
            ' And evaluates both sides. Example: after 2 "+" 3 "=" and Aceptar, obj.Text becomes
            ' "5".
            If obj.GetType Is Dsp.GetType And Flag_Utilizado Then
                ' memoria.ToString is given no culture here, unlike the invariant formatting that
                ' Display uses.
                obj.Text = memoria.ToString
            End If
        End If
        Dsp.Dispose()

    End Function
    ''' <summary>
    ''' Maps operator keys pressed on the form to the matching buttons and marks each key handled.
    ''' "+" calls btnMasMenos_Click directly, and that handler is the addition operator.
    ''' </summary>
    Private Sub Calculadora_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case "+"c
                Me.btnMasMenos_Click(sender, e)
                e.Handled = True
            Case "-"c
                Me.btnMenos.PerformClick()
                e.Handled = True
            Case "*"c
                Me.btnPor.PerformClick()
                e.Handled = True
            Case "/"c
                Me.btnDividido.PerformClick()
                e.Handled = True
            Case "="c
                Me.btnIgual.PerformClick()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The digit comes from the caption of the clicked button, read through late binding. Focus and
    ''' caret then return to the end of Display, so further typing continues there.
    ''' </summary>
    Private Sub btnDigito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUno.Click, btnDos.Click, btnTres.Click, btnCuatro.Click, btnCinco.Click, btnSeis.Click, btnSiete.Click, btnOcho.Click, btnNueve.Click, btnCero.Click
        If limpia Then
            Display.Clear()
            limpia = False
        End If
        Display.Text += sender.Text
        Display.Focus()
        Display.SelectionStart = Len(Display.Text)
    End Sub
    Private Sub btnPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPunto.Click

        If limpia Then
            Display.Clear()
            limpia = False
        End If

        ' Only one point is allowed per number. A point on an empty display becomes "0.", and
        ' because limpia has already emptied Display after a result, pressing the point then also
        ' gives "0.".
        If Me.Display.Text.IndexOf(".") >= 0 Then
            GoTo Salir
        Else
            If Len(Display.Text) = 0 Then
                Display.Text = "0"
            End If
            Display.Text += "."
        End If

Salir:

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)
    End Sub
    ''' <summary>
    ''' All-clear zeroes both operands and both flags and drops the pending operator, so
    ''' OperacionPendiente falls through to its default. memoria and limpia are left unchanged.
    ''' </summary>
    Private Sub btnTodoCero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodoCero.Click

        operando1 = 0
        operando2 = 0
        Operadorfijado = False
        operandofijado = False

        Me.char_contOperacion = ""

        Display.Clear()
        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Applies the remembered operator to the running total a and the new number b. With no pending
    ''' operator it returns b, so the new number becomes the total. Example: with "*" pending, a 3
    ''' and b 4 give 12.
    ''' </summary>
    Private Function OperacionPendiente(ByVal a As Double, ByVal b As Double) As Double
        Select Case char_contOperacion
            Case "+"c
                Return a + b
            Case "-"c
                Return a - b
            Case "*"c
                Return a * b
            Case "/"c
                Return a / b
            Case Else
                Return b
        End Select
    End Function
    ''' <summary>
    ''' Division operator. The first press stores Display as operando1, and later presses in the
    ''' same chain finish the pending operation first. Example: 8, "-", 2, "/" shows "6" and leaves
    ''' "/" pending.
    ''' </summary>
    Private Sub btnDividido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDividido.Click

        operandofijado = True

        'Si ya existe operando1 hacemos la operación
        'La asignamos a operando1
        'Asignamos a display
        If Operadorfijado Then

            ' Val reads the leading number with "." as the decimal point whatever the culture, and
            ' it yields 0 for empty text or message text.
            operando2 = Val(Display.Text)

            ' A pending division by zero, which includes empty or error text, shows a message and
            ' drops the pending operator. operando1 is kept.
            If operando2 <> 0 Or char_contOperacion <> "/"c Then
                operando1 = OperacionPendiente(operando1, operando2)
            Else
                Display.Text = "Error:División por cero"
                limpia = True
                char_contOperacion = ""
                Operadorfijado = False
                operandofijado = False
                Exit Sub
            End If

            Display.Text = operando1.ToString(System.Globalization.CultureInfo.InvariantCulture)

        Else

            'Si no existe el operandofijado
            'lo asignamos a ese operando el valor de display
            'evidentemente primerop.
            operando1 = Val(Display.Text)
            Operadorfijado = True

        End If

        'ponemos el operador
        'activalimpia
        char_contOperacion = "/"c
        ' Setting limpia lets the next digit start operando2 fresh while the running total stays
        ' visible.
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Multiplication operator, with the same flow as division but no zero check. Example: 6, "/",
    ''' 2, "*" computes 6/2 through OperacionPendiente, shows "3" and leaves "*" pending.
    ''' </summary>
    Private Sub btnPor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPor.Click

        operandofijado = True

        If Operadorfijado Then
            operando2 = Val(Display.Text)
            ' operando es igual al operando por el operando2 (por es un ejemplo)
            operando1 = OperacionPendiente(operando1, operando2)
            'asignamos al display
            Display.Text = operando1.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            'Si no existe el operandofijado
            'lo asignamos a ese operando el valor de display
            'evidentemente primerop-
            operando1 = Val(Display.Text)
            Operadorfijado = True

        End If

        'ponemos el operador
        'activalimpia
        char_contOperacion = "*"c
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Subtraction operator with the same chaining. Example: 10, "-", 4, "-" shows "6" and leaves
    ''' "-" pending.
    ''' </summary>
    Private Sub btnMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenos.Click
        operandofijado = True

        If Operadorfijado Then
            operando2 = Val(Display.Text)
            ' operando es igual al operando por el operando2 (por es un ejemplo)
            operando1 = OperacionPendiente(operando1, operando2)
            'asignamos al display
            Display.Text = operando1.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            'Si no existe el operandofijado
            'lo asignamos a ese operando el valor de display
            'evidentemente primerop-
            operando1 = Val(Display.Text)
            Operadorfijado = True

        End If

        'ponemos el operador
        'activalimpia
        char_contOperacion = "-"c
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Despite its name this is the addition operator: it leaves "+" pending, and the "+" key on
    ''' the form calls it. Example: 2, "+", 3, "+" shows "5".
    ''' </summary>
    Private Sub btnMasMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasMenos.Click

        operandofijado = True

        If Operadorfijado Then
            operando2 = Val(Display.Text)
            ' operando es igual al operando por el operando2 (por es un ejemplo)
            operando1 = OperacionPendiente(operando1, operando2)
            'asignamos al display
            Display.Text = operando1.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            'Si no existe el operandofijado
            'lo asignamos a ese operando el valor de display
            'evidentemente primerop-
            operando1 = Val(Display.Text)
            Operadorfijado = True

        End If

        'ponemos el operador
        'activalimpia
        char_contOperacion = "+"c
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Ends the chain with the pending operator. If no operator was pressed since the last "=",
    ''' operando2 keeps its old value and operando1 holds the last result, so a repeated "=" repeats
    ''' the last step: 2 "+" 3 "=" shows 5, and another "=" shows 8.
    ''' </summary>
    Private Sub btnIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgual.Click

        ' temp is used only after one of the operator cases below has assigned it.
        Dim temp As Double = Val(Display.Text)

        If operandofijado Then
            operando2 = Val(Display.Text)
        End If

        Select Case char_contOperacion
            Case "+"c 'Si es suma
                temp = operando1 + operando2
            Case "-"c 'Si es resta
                temp = operando1 - operando2
            Case "*"c 'Si es multiplicación
                temp = operando1 * operando2
            Case "/"c 'Si es división
                ' Division by zero zeroes both operands and both flags and shows a message. "/"
                ' stays as the pending operator.
                If operando2 <> 0 Then
                    temp = operando1 / operando2
                Else
                    Me.operandofijado = False
                    Me.Operadorfijado = False
                    Me.operando1 = 0
                    Me.operando2 = 0
                    Display.Text = "Error:División por cero"
                    limpia = True
                    Exit Sub
                End If
            ' With no pending operator, "=" changes neither Display nor memoria.
            Case Else
                Exit Sub
        End Select

        ' Desactivamos operador y operando
        ' porque tratamos de evitar infinitas repeticiones
        operandofijado = False
        Operadorfijado = False

        ' asignamos el resultado al display
        Display.Text = temp.ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' operando1 es el resultado precisamente
        ' por si quieres iniciar una operación nueva, en cualquier momento
        ' sin limpiar resultado
        operando1 = temp
        'Almacena el importe que se calculo o el modificado
        Me.memoria = temp
        ' The next digit starts a new number, while an operator pressed now continues from the
        ' result held in operando1.
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Negates the shown value, so "12.5" becomes "-12.5". Val turns empty text or message text
    ''' into 0, which gives "0". limpia keeps the next digit from extending the negated value.
    ''' </summary>
    Private Sub btnInvertir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertir.Click
        Display.Text = (-Val(Display.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture)
        limpia = True

        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Replaces the shown value with its reciprocal, so "4" becomes "0.25". limpia is set even
    ''' after an error, so the next digit replaces the message.
    ''' </summary>
    Private Sub btnBarraInv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarraInv.Click
        Dim num As Double

        Try

            ' The display always shows "." as the decimal point. Parse throws on empty or
            ' non-numeric text, which lands in the Catch.
            num = Double.Parse(Display.Text, System.Globalization.CultureInfo.InvariantCulture)

            If num <> 0 Then
                Display.Text = (1 / num).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Else
                Display.Text = "Error : división por cero"
            End If

        Catch
            Display.Text = "Error : No es un número"
        End Try
        limpia = True

    End Sub
    ''' <summary>
    ''' Natural logarithm of the shown value. A negative value shows a message. 0 passes the check,
    ''' and Math.Log returns negative infinity, which the invariant culture formats as "-Infinity".
    ''' </summary>
    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click

        Try
            If Double.Parse(Display.Text, System.Globalization.CultureInfo.InvariantCulture) < 0 Then
                Display.Text = "Error : No es un número"
            Else
                Display.Text = Math.Log(Double.Parse(Display.Text, System.Globalization.CultureInfo.InvariantCulture)).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        Catch
            Display.Text = "Error : no se puede calcular"
        End Try
        limpia = True

    End Sub
    ''' <summary>
    ''' Square root of the shown value, so "9" becomes "3". A negative value shows a message
    ''' instead.
    ''' </summary>
    Private Sub btnRaiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRaiz.Click

        Try
            ' Parse throws for empty or non-numeric text, and the Catch turns that into a message.
            ' The root itself is taken with Val.
            If Double.Parse(Display.Text, System.Globalization.CultureInfo.InvariantCulture) < 0 Then
                Display.Text = "Error : no se puede calcular la raíz cuadrada de un número negativo"
            Else
                Display.Text = Math.Sqrt(Val(Display.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        Catch
            Display.Text = "Error : No es un número"
        End Try
        limpia = True

    End Sub
    ''' <summary>
    ''' M+ adds the shown value to memoria, counting empty text or message text as 0. Display and
    ''' limpia are unchanged.
    ''' </summary>
    Private Sub btnMMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMMas.Click
        memoria += Val(Display.Text)
    End Sub
    ''' <summary>
    ''' M- subtracts the shown value from memoria in the same way.
    ''' </summary>
    Private Sub btnMMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMMenos.Click
        memoria -= Val(Display.Text)
    End Sub
    ''' <summary>
    ''' Recalls memoria into Display. The value takes part in the calculation only when an operator
    ''' or "=" reads Display.
    ''' </summary>
    Private Sub btnMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMR.Click
        Display.Text = Me.memoria.ToString(System.Globalization.CultureInfo.InvariantCulture)
        limpia = True
    End Sub
    ''' <summary>
    ''' After MC, an Aceptar without a new "=" returns 0 to the caller.
    ''' </summary>
    Private Sub btnMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMC.Click
        memoria = 0
    End Sub
    ''' <summary>
    ''' Backspace removes the last character, so "12.5" becomes "12." and an empty display stays
    ''' empty. limpia is left as it is, so after a result the next digit still clears the trimmed
    ''' text.
    ''' </summary>
    Private Sub btnLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click

        If Len(Display.Text) > 0 Then
            Dim temp As String = Display.Text.Substring(0, Display.Text.Length - 1)
            Display.Text = temp
        Else
            Display.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' Clear-entry empties Display and zeroes operando2 but keeps operando1 and the pending
    ''' operator, so the user can retype only the current number.
    ''' </summary>
    Private Sub btnCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCE.Click

        operando2 = 0

        'Borramos display
        Display.Clear()
        Display.Focus()
        Display.SelectionStart = Len(Display.Text)

    End Sub
    ''' <summary>
    ''' Clearing the flag stops Calcula_ from writing memoria into the caller's control. Disposing
    ''' the form ends the dialog.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Flag_Utilizado = False
        Me.Dispose(True)

    End Sub
    ''' <summary>
    ''' Calcula_ will copy memoria, which holds the last "=" result or the register as changed by
    ''' the memory buttons, into the caller's TextBox.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Flag_Utilizado = True

        Me.Dispose(True)
    End Sub
    ''' <summary>
    ''' Each calculator button passes focus on to btnAceptar as soon as it receives it, so no button
    ''' keeps keyboard focus. The digit and operator click handlers then move focus to Display.
    ''' </summary>
    Private Sub btnCero_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCero.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnSiete_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiete.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnOcho_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOcho.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnNueve_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNueve.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnCuatro_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCuatro.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnCinco_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCinco.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnSeis_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeis.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnDividido_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDividido.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnPor_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPor.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMenos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenos.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMasMenos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasMenos.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnRaiz_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRaiz.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnLog_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnBarraInv_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarraInv.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    ''' <summary>
    ''' The same focus forwarding applies to the clear, equals, point, sign and memory buttons.
    ''' </summary>
    Private Sub btnTodoCero_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodoCero.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnIgual_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgual.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnPunto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPunto.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnInvertir_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertir.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMMas_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMMas.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMMenos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMMenos.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMC.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnMR_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMR.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnLimpiar_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.GotFocus
        Me.btnAceptar.Focus()
    End Sub
    Private Sub btnCE_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCE.GotFocus
        Me.btnAceptar.Focus()
    End Sub

    Private Sub Calculadora_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub
    Private Sub Calculadora_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    ''' <summary>
    ''' Filters keys typed into Display. Digits, control keys such as backspace and a single "." get
    ''' through, and any other key is marked handled and not inserted. When limpia is set, Display
    ''' is emptied first for every key, rejected ones included.
    ''' </summary>
    Private Sub Calculadora_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Display.KeyPress
        If Me.limpia Then
            Display.Clear()
            limpia = False
        End If

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar <> "." Then
                e.Handled = True
            Else
                ' InStr returns the 1-based position of the point or 0, so any point already
                ' present blocks a second one.
                If InStr(sender.Text(), ".") Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub Display_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Display.TextChanged
    End Sub
End Class
End Namespace
