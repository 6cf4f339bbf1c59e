' Validates identity numbers and a buyer name on the current row reached through
' `RP.bs_datos.Current`. At the first failed rule it shows an information message box and returns
' False. Each record-level validator reads `tipo_persona` to decide whether a field is required,
' then checks any non-empty number's digits, length and check digit. `IsValidRegistrationNumber`
' handles both a 10-digit `cedula` and the first ten characters of a 13-digit `ruc` whose third
' digit is below 6. The two weighted modulo-11 functions handle third digits 6 and 9. All members
' are `Shared` and keep no state; caught exceptions are shown in a `MsgBox` with a label.
Partial Public Class xBook
	''' <summary>
	''' Returns True when no row is current. An empty `tipo_persona` skips only the required-number
	''' rule, so a non-empty `ruc` is still checked.
	''' </summary>
	Private Shared Function ValidateBookRecord(ByVal RP As Object, ByVal EP As Object) As Boolean
		Try
			If RP.bs_datos.Current IsNot Nothing Then

				Dim Numero As String = RP.bs_datos.Current.Item("ruc").ToString.Trim

				Dim TipoPersona As String = RP.bs_datos.Current.Item("tipo_persona").ToString.Trim()

				If String.IsNullOrEmpty(TipoPersona) Then GoTo salto

				' Only the type "Natural sin RUC" makes the number required; any other type may
				' leave it empty and still pass.
				If TipoPersona = "Natural sin RUC" AndAlso String.IsNullOrEmpty(Numero) Then
					MessageBox.Show("Ingrese Numero de RUC", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
					Return False
				End If

salto:
				If Not String.IsNullOrEmpty(Numero) Then
					If Not IsNumeric(Numero) Then
						MessageBox.Show("El dato ingresado no es numerico", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If
					' The length is tested after `IsNumeric`, so a 13-character string such as
					' "1,234,567,890" could pass that test first. Both tests must hold.
					If Not Numero.Trim.Length = 13 Then
						MessageBox.Show("Ingrese el numero de RUC valido", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If
					Dim TipoRuc As String = String.Empty
					' The third character chooses the rule. Below 6, the first ten characters get
					' the ten-digit check; 6 and 9 get the modulo-11 checks; 7 and 8 are rejected
					' below.
					TipoRuc = Mid(Numero, 3, 1)

					If TipoRuc < 6 Then
						If Not IsValidRegistrationNumber(Mid(Numero, 1, 10)) Then
							MessageBox.Show("El numero de cedula del RUC Natural no es válido", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
							Return False
						End If
					End If

					' Third digit 6 marks a public entity and 9 a private company. Those numbers
					' must pass the weighted modulo-11 check below.
					If TipoRuc = "6" Then
						' Only the first nine characters enter this check. Characters 10 to 13 are
						' limited only by the numeric and length tests above.
						If Not IsValidNineDigitCode(Numero) Then
							MessageBox.Show("El número de RUC ingresado no es válido ", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
							Return False
						End If
					ElseIf TipoRuc = "9" Then
						' Here the first nine digits are weighted and the tenth is the check
						' digit.
						If Not IsValidTenDigitCode(Numero) Then
							MessageBox.Show("El número de RUC ingresado no es válido ", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
							Return False
						End If
					End If

					' Third digits 7 and 8 are rejected. Digits 6 and 9 were checked by the
					' modulo-11 rules above.
					If Not (TipoRuc < 6 Or TipoRuc = 6 Or TipoRuc = 9) Then
						MessageBox.Show("El digito del RUC no es Valido", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If

				End If

			End If
			' This point is reached both when every rule passes and when there is no current row.
			Return True
		Catch Err As Exception
			' The `Catch` has no `Return`, so after the message the function yields the `Boolean`
			' default, False.
			MsgBox("Validar_RUC: " & Err.Message)
		End Try
	End Function

	Private Shared Function IsValidNineDigitCode(ByVal RUC As String) As Boolean
		Try
			Dim Resultado As Boolean
			Dim Coeficiente01 As Integer
			Dim Coeficiente02 As Integer
			Dim Coeficiente03 As Integer
			Dim Coeficiente04 As Integer
			Dim Coeficiente05 As Integer
			Dim Coeficiente06 As Integer
			Dim Coeficiente07 As Integer
			Dim Coeficiente08 As Integer
			Dim DigitoVerificador As Integer
			Dim TotalSuma As Integer
			Dim Residuo As Integer
			Dim DigitoCol As Integer

			' Each `Mid` returns a one-character string that is converted to `Integer` for the
			' multiplication. A non-digit raises an exception, which the `Catch` reports.
			Coeficiente01 = Mid(RUC, 1, 1) * 3
			Coeficiente02 = Mid(RUC, 2, 1) * 2
			Coeficiente03 = Mid(RUC, 3, 1) * 7
			Coeficiente04 = Mid(RUC, 4, 1) * 6
			Coeficiente05 = Mid(RUC, 5, 1) * 5
			Coeficiente06 = Mid(RUC, 6, 1) * 4
			Coeficiente07 = Mid(RUC, 7, 1) * 3
			Coeficiente08 = Mid(RUC, 8, 1) * 2
			DigitoVerificador = Mid(RUC, 9, 1)
			TotalSuma = Coeficiente01 + Coeficiente02 + Coeficiente03 + Coeficiente04 + Coeficiente05 + Coeficiente06 + Coeficiente07 + Coeficiente08
			Residuo = TotalSuma Mod 11
			' A remainder of 0 gives 11, which becomes 0. A remainder of 1 gives 10, which no
			' single digit equals, so such numbers always fail. For example, a weighted sum of
			' 53 leaves 9, so the ninth digit must be 2.
			DigitoCol = 11 - Residuo
			' Only a remainder of 0 reaches this mapping.
			If DigitoCol = 11 Then DigitoCol = 0
			If Not DigitoCol = DigitoVerificador Then GoTo ErrorVal

			Resultado = True
			GoTo Salto
ErrorVal:
			Resultado = False
Salto:
			' The result is returned by assigning to the function name. The `GoTo` jumps pick
			' which value reaches this assignment.
			IsValidNineDigitCode = Resultado
		Catch Err As Exception
			MsgBox("Validar_RUCNatural: " & Err.Message)
		End Try
	End Function

	''' <summary>
	''' Weights 4,3,2,7,6,5,4,3,2 apply to digits 1 to 9. For example, a weighted sum of 95 leaves 7
	''' (95 − 88), so the tenth digit must be 4.
	''' </summary>
	Private Shared Function IsValidTenDigitCode(ByVal RUC As String) As Boolean
		Try
			Dim Resultado As Boolean
			Dim Coeficiente01 As Integer
			Dim Coeficiente02 As Integer
			Dim Coeficiente03 As Integer
			Dim Coeficiente04 As Integer
			Dim Coeficiente05 As Integer
			Dim Coeficiente06 As Integer
			Dim Coeficiente07 As Integer
			Dim Coeficiente08 As Integer
			Dim Coeficiente09 As Integer
			Dim DigitoVerificador As Integer
			Dim TotalSuma As Integer
			Dim Residuo As Integer
			Dim DigitoCol As Integer
			Coeficiente01 = Mid(RUC, 1, 1) * 4
			Coeficiente02 = Mid(RUC, 2, 1) * 3
			Coeficiente03 = Mid(RUC, 3, 1) * 2
			Coeficiente04 = Mid(RUC, 4, 1) * 7
			Coeficiente05 = Mid(RUC, 5, 1) * 6
			Coeficiente06 = Mid(RUC, 6, 1) * 5
			Coeficiente07 = Mid(RUC, 7, 1) * 4
			Coeficiente08 = Mid(RUC, 8, 1) * 3
			Coeficiente09 = Mid(RUC, 9, 1) * 2
			DigitoVerificador = Mid(RUC, 10, 1)
			TotalSuma = Coeficiente01 + Coeficiente02 + Coeficiente03 + Coeficiente04 + Coeficiente05 + Coeficiente06 + Coeficiente07 + Coeficiente08 + Coeficiente09
			Residuo = TotalSuma Mod 11
			DigitoCol = 11 - Residuo
			' A sum divisible by 11, such as 99, gives 11, which becomes 0. A remainder of 1 gives
			' 10, which no digit can match.
			If DigitoCol = 11 Then DigitoCol = 0
			If Not DigitoCol = DigitoVerificador Then GoTo ErrorVal
			Resultado = True
			GoTo Salto
ErrorVal:
			Resultado = False
Salto:
			IsValidTenDigitCode = Resultado
		Catch Err As Exception
			' As in the other checks, an exception leaves the result at the default False.
			MsgBox("Validar_RUCNatural: " & Err.Message)
		End Try
	End Function

	''' <summary>
	''' Mirrors the RUC validator, but the field is required only when `tipo_persona` is
	''' "ECUATORIANA". A present number must be numeric, exactly 10 characters and pass
	''' `IsValidRegistrationNumber`.
	''' </summary>
	Private Shared Function ValidateTenDigitRecord(ByVal RP As Object, ByVal EP As Object) As Boolean
		Try
			If RP.bs_datos.Current IsNot Nothing Then

				Dim Numero As String = RP.bs_datos.Current.Item("cedula").ToString.Trim

				Dim Nacionalidad As String = RP.bs_datos.Current.Item("tipo_persona").ToString.Trim

				If String.IsNullOrEmpty(Nacionalidad) Then GoTo Salto

				If Nacionalidad = "ECUATORIANA" AndAlso String.IsNullOrEmpty(Numero) Then
					MessageBox.Show("Ingrese el numero de cedula del ciudadano", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
					Return False
				End If
Salto:
				If Not String.IsNullOrEmpty(Numero) Then
					If Not IsNumeric(Numero) Then
						MessageBox.Show("El dato ingresado no es numerico", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If
					If Not Numero.Trim.Length = 10 Then
						MessageBox.Show("Ingrese el numero de cedula valido", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If
					If Not IsValidRegistrationNumber(Numero) Then
						MessageBox.Show("El dato ingresado no es un numero de cedula válido", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
						Return False
					End If
				End If
			End If
			Return True
		Catch Err As Exception
			MsgBox("Prilaza_CED: " & Err.Message)
		End Try
	End Function

	''' <summary>
	''' Digits at positions 1, 3, 5, 7 and 9 are doubled, with 9 subtracted when the product exceeds
	''' 9; digits 2, 4, 6 and 8 are added as they are. The check digit is the gap up to the next
	''' multiple of ten. Example: 1200000006 has province 12, odd sum 2 and even sum 2, total 4, so
	''' the check digit is 6.
	''' </summary>
	Private Shared Function IsValidRegistrationNumber(ByVal Buscar As String) As Boolean
		Try
			Dim CodigoProvincia As Integer
			Dim I As Integer
			Dim VerificadorInterno As Integer
			Dim Producto As Integer
			Dim ComparDec As Integer

			' A wrong length fails before any digit is read.
			If Not (Len(Trim(Buscar)) = 10) Then GoTo ErrorVal
			CodigoProvincia = Val(Mid(Buscar, 1, 2))
			ComparDec = 0
			VerificadorInterno = 0
			' The first two digits must be 01 to 24. Val yields 0 for non-digits, so such
			' input fails here.
			If Not (CodigoProvincia > 0 And CodigoProvincia < 25) Then GoTo ErrorVal
			For I = 1 To 9 Step 2
				Producto = CInt(Val(Mid(Buscar, I, 1))) * 2
				If Producto > 9 Then Producto -= 9
				ComparDec += Producto
			Next

			For I = 2 To 8 Step 2
				VerificadorInterno += Val(Mid(Buscar, I, 1))
			Next

			Dim Suma As Integer = VerificadorInterno + ComparDec
			' The expression rounds the sum up to the next multiple of ten. A sum that is already
			' a multiple, such as 30, gives 3×10+10−30 = 10, which is mapped to 0.
			Dim DigitoEncontrado As Integer = Fix(Suma / 10) * 10 + 10 - Suma
			If DigitoEncontrado = 10 Then DigitoEncontrado = 0

			If DigitoEncontrado = Val(Mid(Buscar, 10, 1)) Then
				IsValidRegistrationNumber = True
			Else
				IsValidRegistrationNumber = False
			End If
			GoTo Finalizar
ErrorVal:
			IsValidRegistrationNumber = False
Finalizar:
		Catch Err As Exception
			' An exception leaves the result at the default False.
			MsgBox("Validar_Cedula: " & Err.Message)
		End Try
	End Function

	''' <summary>
	''' Requires `nombre_comprador` only when `tipo_persona` is "Juridica". The name's content is
	''' not checked, only that it is non-empty after trimming.
	''' </summary>
	Private Shared Function ValidateOptionalRecord(ByVal RP As Object, ByVal EP As Object) As Boolean
		Try
			If RP.bs_datos.Current IsNot Nothing Then

				Dim NombreAccionario As String = RP.bs_datos.Current.Item("nombre_comprador").ToString.Trim

				Dim TipoPersona As String = RP.bs_datos.Current.Item("tipo_persona").ToString.Trim()

				If String.IsNullOrEmpty(TipoPersona) Then GoTo Salto

				If TipoPersona = "Juridica" AndAlso String.IsNullOrEmpty(NombreAccionario) Then
					MessageBox.Show("Ingrese el nombre del Comprador", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
					Return False
				End If
Salto:
			End If
			' Returns True when there is no current row, when the type is empty, or when the name
			' rule passes.
			Return True
		Catch Err As Exception
			MsgBox("Prilaza_NAC: " & Err.Message)
		End Try
	End Function

End Class
