' Business-layer helpers that check for a usable table name before handing table reads to
' eBOOK.DataLayer.Functions, write an amount as Spanish peso text, and send mail using the account
' stored under the "MinetraSender" email entry. The helpers share no state, and each call stands
' alone.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.BusinessLayer.CLS_Numeric
Imports LORVAVEX.EVRERA.BusinessLayer.CLS_Email
Imports LORVAVEX.MINETRA.CoreFoundation.MinetraConfig

Namespace eBook.BusinessLayer
Public Module Functions

    ''' <summary>
    ''' A null or blank table name returns Nothing. A data-layer exception also returns Nothing,
    ''' because it is only written to the console, so callers must check the result for Nothing.
    ''' </summary>
    Public Function getTableSchema(ByVal TableName As String) As DataTable

        Dim dtSchema As DataTable = Nothing
        Try

            If (Not TableName Is Nothing) AndAlso (Not TableName.Trim = String.Empty) Then
                dtSchema = eBOOK.DataLayer.Functions.getTableSchema(TableName)
            End If
        Catch ex As Exception
            Console.WriteLine(ResourceStrings2.Lookup(889436139) & ex.TargetSite.Name & ":" & ex.Message)
        End Try
        Return dtSchema
    End Function

	''' <summary>
	''' Passing Nothing as the field list leaves the choice of columns to the data layer. As in
	''' getTableSchema, a blank name or a caught exception yields Nothing.
	''' </summary>
	Public Function getTable(ByVal TableName As String, ByVal FilterString As String) As DataTable

		Dim dtSchema As DataTable = Nothing
		Try

			If (Not TableName Is Nothing) AndAlso (Not TableName.Trim = String.Empty) Then
				dtSchema = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, FilterString)
			End If
		Catch ex As Exception
			Console.WriteLine("getTable:" & ex.Message)
		End Try
		Return dtSchema
	End Function

	Public Function getTable(ByVal TableName As String, ByVal FilterString As String, ByVal ConnectionString As String) As DataTable

		Dim dtSchema As DataTable = Nothing
		Try

			If (Not TableName Is Nothing) AndAlso (Not TableName.Trim = String.Empty) Then
				dtSchema = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, FilterString, ConnectionString)
			End If
		Catch ex As Exception
			Console.WriteLine("getTable:" & ex.Message)
		End Try
		Return dtSchema
	End Function

	''' <summary>
	''' Unlike the overloads without a field list, this one has no Try block, so data-layer
	''' exceptions reach the caller. IsNullOrEmpty also lets a whitespace-only name through.
	''' </summary>
	Public Function getTable(ByVal Fields() As String, ByVal TableName As String, ByVal FilterString As String, ByVal ConnectionString As String) As DataTable
		Dim dtSchema As DataTable = Nothing
		If (Not String.IsNullOrEmpty(TableName)) Then
			dtSchema = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Fields, TableName, FilterString, ConnectionString)
		End If
		Return dtSchema
	End Function

	Public Function getTable(ByVal Fields() As String, ByVal TableName As String, ByVal FilterString As String) As DataTable
		Dim dtSchema As DataTable = Nothing
		If (Not String.IsNullOrEmpty(TableName)) Then
			dtSchema = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Fields, TableName, FilterString)
		End If
		Return dtSchema
	End Function

	''' <summary>
	''' Centavos actually holds the whole pesos, and resu holds the cents, found by CInt rounding
	''' the fraction times 100. For example, 12.5 gives Num2Text(12) followed by " pesos 50/100
	''' M.N.". For 12.999 the cents round to 100, which carries into 13 pesos with cents 00.
	''' </summary>
	Public Function NumeroALetra(ByVal Cantidad As Double) As String
		Dim Centavos As Double = Math.Floor(Cantidad)
		Dim resu As Double = CInt((Cantidad - Centavos) * 100)
		If resu >= 100 Then Centavos += 1 : resu = 0
		If resu > 0 Then
			Return Num2Text(CLng(Centavos)) & " pesos " & Format(resu, "00") & "/100 M.N."
		Else
			Return Num2Text(CLng(Centavos)) & " pesos 00/100 M.N."
		End If
	End Function

	''' <summary>
	''' Server, port, credentials and SSL all come from the "MinetraSender" entry, and a blank
	''' sender address falls back to that account's address. Any failure is rethrown with a Spanish
	''' message that ends with the original error text.
	''' </summary>
	Public Sub SendEmailMessage(ByVal from As String, ByVal display_name_from As String, ByVal target_email() As String, ByVal subject As String, ByVal body As String, ByVal high_priority As Boolean, ByVal use_html As Boolean, ByVal attach_file_list() As String)
		Try
			Dim sender As New EmailClient
			Dim email_info As CLS_Email_Info = sender.GetEmailInfo("MinetraSender")
			If String.IsNullOrWhiteSpace(from) Then
				from = email_info.Email
			End If
			LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(email_info.Server, CInt(email_info.Port), email_info.Email, email_info.Password, from, display_name_from, target_email, subject, body, high_priority, use_html, attach_file_list, email_info.SSL)
		Catch ex As Exception
			Throw New Exception(String.Format("Ocurrió un error al intentar enviar el mail. Verifique la configuración del servidor de correo e intente nuevamente. El error ocasionado es el siguiente:{0}", ex.Message))
		End Try

	End Sub

End Module
End Namespace
