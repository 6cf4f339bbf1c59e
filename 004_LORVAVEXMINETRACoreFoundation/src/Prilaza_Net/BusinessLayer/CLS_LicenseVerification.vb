Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA
Namespace Prilaza_Net.BusinessLayer
Public Class CLS_LicenseVerification

	''' <summary>
	''' Worker thread shared by Verify and AbortVerification; Verify reuses this slot only once the
	''' previous run has finished.
	''' </summary>
	Dim cm As Threading.Thread
	Public OnResponse() As EventArgs
	''' <summary>
	''' Optional receiver for the 30-day reminder; when it is left unset, the reminder is skipped
	''' without notice.
	''' </summary>
	Public Property Callback() As CLS_BackgroundCallBack


	''' <summary>
	''' Starts the check on a background thread and returns at once. A call made while a run is
	''' still alive does nothing, so runs never overlap.
	''' </summary>
	Public Sub Verify()
		Try
			If cm Is Nothing OrElse Not cm.IsAlive Then
				cm = New Threading.Thread(Sub()

											  ' A blank product name, or "All" in any letter case,
											  ' runs the full sweep; any other name checks only
											  ' that one satellite.
											  If String.IsNullOrWhiteSpace([GLOBAL].SateliteProductName) OrElse [GLOBAL].SateliteProductName.Equals("All", StringComparison.OrdinalIgnoreCase) Then
												  VerifyAllLicenses()
											  Else
												  VerifyProductLicense()
											  End If
										  End Sub)
				cm.Start()
			End If
		Catch ex As Exception
			Console.WriteLine($"Error al realizar la verificación masiva satelital: {ex.Message}")
		End Try
	End Sub

	''' <summary>
	''' Checks the local license against the service at most once per day, warns when the last check
	''' is old, then checks each satellite not already confirmed today. Each stage has its own error
	''' handling, so one failure does not stop the next.
	''' </summary>
	Public Sub VerifyAllLicenses()
		Try
			Dim LocalLicenseInfo As CoreFoundation.PRILAZA_NET.EntityObjects.CLS_LocalLicenseInfo = Nothing
			Dim LocalLicense As CLS_LocalLicense
			Dim LastLocalLicenseValidation As Date

			'---REVISAR SI SE DEBE LLAMAR AL SERVICIO DE VERIFICACION LOCAL:
			Try
				' Without a configured serial no local record is loaded, so the reminder block
				' below is skipped too.
				If Not String.IsNullOrWhiteSpace([GLOBAL].CONFIG.LicenseSerial) Then
					LocalLicense = New CLS_LocalLicense
					LocalLicenseInfo = LocalLicense.GetEntityObject


					If LocalLicenseInfo IsNot Nothing Then
						If LocalLicenseInfo.Enabled Then
							LastLocalLicenseValidation = LocalLicenseInfo.LastVerification
							' A record that is enabled and was checked earlier today leaves the
							' inner Try. This skips the service call but still runs the reminder
							' and satellite steps.
							If LastLocalLicenseValidation.Date = Now.Date Then
								'---EXISTE INFORMACION DE SERIALKEY Y LICENCIA HABILITADA Y LA VALIDACION DE CADUCIDAD SE REALIZO HOY 
								Exit Try
							End If
						End If

						'---NO EXISTE LA SERIALKEY O NO ESTA HABILITADA O SE NECESITA VALIDAR: LLAMAR AL SERVICIO 
						Dim LicenseServiceProxy As New CLS_LicenseServiceProxy
						 LicenseServiceProxy.LicenseServiceActive()
						Dim StrMessage As String = LicenseServiceProxy.VerifyLicenseExpiration([GLOBAL].CONFIG.LicenseSerial)
						Dim LicenseInfo = LicenseServiceProxy.GetLicense([GLOBAL].CONFIG.LicenseSerial)
						' The stored expiration and the check time are both overwritten before the
						' record is saved.
						LocalLicenseInfo.ExpirationDate = LicenseInfo.ExpirationDate
						LocalLicenseInfo.LastVerification = Now
						' ToUpper lets the marker match in any letter case; an empty reply leaves
						' the license enabled.
						If Not String.IsNullOrWhiteSpace(StrMessage) AndAlso StrMessage.ToUpper.Contains("CADUCADA") Then
							LocalLicenseInfo.Enabled = False
						Else
							LocalLicenseInfo.Enabled = True
						End If

						LocalLicense.Update(LocalLicenseInfo)

					End If
				End If
			Catch ex As Exception
				Console.WriteLine($"Error al realizar la verificación de la licencia local: {ex.Message}")
			End Try

			Try
				If LocalLicenseInfo IsNot Nothing Then
					If LocalLicenseInfo.LastVerification <> Date.MinValue Then
						Dim Span As TimeSpan = DateAndTime.Now - LocalLicenseInfo.LastVerification
						' CInt rounds to the nearest whole number, so 29.6 days becomes 30 and
						' triggers the reminder, while 29.4 becomes 29 and does not.
						Dim Days As Integer = CInt(Span.TotalDays)
						If Days >= 30 Then
							If Callback IsNot Nothing Then
								Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "Recordatorio licencia", .MssgGral = "Último control hace más de 30 días", .MssgDet = $"Hace aproximadamente {Days} no se conecta al licenciamiento central para actualización"})
							End If
						End If

					End If
				End If

			Catch ex As Exception

			End Try

			Dim SatBal As New CLS_SatelliteBAL
			Dim Satellites As List(Of CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo) = SatBal.GetSatellites
			For Each Satellite As CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo In Satellites
				Try

					' Only satellites that are enabled and were verified today are skipped; a
					' disabled one is rechecked on every run.
					If Satellite.LicenseEnabled Then
						If Satellite.VerificationDate = Now.Date Then
							'---PASA POR ALTO EL RAMO SATELITAL SI SE EFECTUó SU VERIFICACION AL DIA DE HOY Y ESTA HABILITADO
							Continue For
						End If
					End If

					VerifySatellite(Satellite)

				Catch ex As Exception
					' A failing satellite is logged and the loop moves on to the next one.
					Console.WriteLine($"Error al verifica el producto {Satellite.Descripcion} dentro del licenciamiento central: {ex.Message}")
				End Try
			Next

		Catch ex As Exception
			Console.WriteLine($"Error al realizar la verificación de la licencia local: {ex.Message}")
		End Try
	End Sub

	''' <summary>
	''' Looks up the satellite named by the global product name and checks it only when it exists
	''' and has a serial key.
	''' </summary>
	Public Sub VerifyProductLicense()
		Try

			Dim Sbal As New CLS_SatelliteBAL
			Dim Sat As CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo
			Sat = Sbal.GetSatellite([GLOBAL].SateliteProductName)
			If Sat IsNot Nothing Then
				If Not String.IsNullOrWhiteSpace(Sat.SerialKey) Then
					VerifySatellite(Sat)
				End If
			End If
		Catch ex As Exception
			Console.WriteLine($"Error al verificar el ramo satelital seleccionado: {ex.Message}")
		End Try
	End Sub

	Private Sub VerifySatellite(Satellite As CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo)
		' Satellites missing a program code or a serial key are left untouched.
		If Not String.IsNullOrWhiteSpace(Satellite.ProgramCode) AndAlso Not String.IsNullOrWhiteSpace(Satellite.SerialKey) Then
			Dim ServiceProxy As New CLS_LicenseServiceProxy
			ServiceProxy.LicenseServiceActive()
			Dim Resp As String = ServiceProxy.VerifyLicenseExpiration(Satellite.ProgramCode, Satellite.SerialKey)
			Dim SkInfo As CoreFoundation.Prilaza_Net.EntityObjects.CLS_SatelliteSerialKeyInfo = ServiceProxy.GetSatelliteSerialKey(Satellite.ProgramCode, Satellite.SerialKey)
			Dim IsEnabled As Boolean = Satellite.LicenseEnabled
			If Not String.IsNullOrWhiteSpace(Resp) AndAlso Resp.ToUpper.Contains("CADUCADA") Then
				IsEnabled = False
			Else
				IsEnabled = True
			End If

			Dim SatBal As New CLS_SatelliteBAL
			' Storing today's date here lets the sweep skip this satellite for the rest of the
			' day, as long as it stays enabled.
			SatBal.UpdateSatellite(Satellite.ProgramCode, SkInfo.ExpirationDate, Now.Date, IsEnabled)

		End If
	End Sub

	''' <summary>
	''' Stops a running verification and clears the slot so the next Verify starts a fresh thread;
	''' any error while stopping is swallowed.
	''' </summary>
	Public Sub AbortVerification()
		Try
			If cm IsNot Nothing AndAlso cm.IsAlive Then
				cm.Abort()
				cm = Nothing
			End If
		Catch
		End Try
	End Sub

End Class
End Namespace
