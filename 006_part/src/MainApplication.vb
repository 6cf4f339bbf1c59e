' Runs the program's start-up before the main form opens. It builds the global configuration if it
' is missing and applies the stored culture and theme. It then checks the database connection and
' can log a user in from the command-line arguments. When a third argument names an option, that
' option is run through MenuCommandRouter and the process ends without ever showing the main form.
' Any failure during start-up shows a message and ends the process.
Imports LORVAVEX
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones

Namespace My

Partial Friend NotInheritable Class MyApplication
	Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

	<System.Diagnostics.DebuggerStepThrough()> _
	Public Sub New()
		' Uses Windows authentication and allows several copies of the program to run at once; the
		' application shuts down when the main form closes.
		MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
		Me.IsSingleInstance = False
		Me.EnableVisualStyles = True
		Me.SaveMySettingsOnExit = True
		Me.ShutDownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Protected Overrides Sub OnCreateMainForm()
		' This form is shown only if the Startup handler finishes without calling End.
		Me.MainForm = My.Forms.MainCoverForm
	End Sub

	Private Sub ApplicationEvents_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shutdown
		'Manejo de la salida de la aplicacion 
	End Sub

	Private Sub ApplicationEvents_Startup(sender As Object, args As ApplicationServices.StartupEventArgs) Handles MyBase.Startup
		Try

#Region "Configuring Application"

			REQUIRED_ADMINISTRATOR_PERMISSIONS = True
			' The configuration is rebuilt only when none exists or its system connection string
			' is blank. Because CONFIG and cfg are the same object, the three CONN_STRING fields
			' are copied after Read has loaded the values.
			If EVRERA.GLOBAL.CONFIG Is Nothing OrElse EVRERA.GLOBAL.CONFIG.SystemConnectionString.Trim() = String.Empty Then
				Dim cfg As EVRERA.BusinessLayer.CLS_Config99 = New EVRERA.BusinessLayer.CLS_Config99("eBook 5.2", Environment.CurrentDirectory)
				EVRERA.GLOBAL.CONFIG = cfg
				EVRERA.GLOBAL.CONFIG.Read()
				EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = cfg.WelraviaConnectionString
				EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = cfg.PassConnectionString
				EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = cfg.SystemConnectionString
				EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA = AppResources.GetProductName()
			End If

#End Region

#Region "OLD 5.2"

			' A stored culture or theme replaces the customization setting only when it is
			' non-empty, and the customization object is created on first use.
			Dim cfgBook As CLS_WelraviaConfigurationInfo = (New DataLayer.CLS_CONFIG99).GetConfig()
			If cfgBook IsNot Nothing Then
				If EVRERA.GLOBAL.Customization Is Nothing Then
					EVRERA.GLOBAL.Customization = New Global.LORVAVEX.CLS_Customization
				End If
				If Not String.IsNullOrEmpty(cfgBook.CultureFormat) Then _
					EVRERA.GLOBAL.Customization.CultureFormat = cfgBook.CultureFormat
				If Not String.IsNullOrEmpty(cfgBook.Theme) Then _
					EVRERA.GLOBAL.Customization.Theme = cfgBook.Theme
			End If

#End Region

#Region "OLD 5.3"

			'//se lista la variable de cultureInfo para que sea usada en tiempo de contruccion de los reportes
			AppGlobals.CurrentCulture = System.Threading.Thread.CurrentThread.CurrentCulture

			' The check uses PassConnectionString, but the data object is opened on
			' SystemConnectionString. If the check fails, a message is shown and the process ends.
			If EVRERA.DataAccess.SqlHelper.VerifyDatabaseConnection(EVRERA.GLOBAL.CONFIG.PassConnectionString) = True Then
				AppGlobals.PrimaryData = New EVRERA.DataAccess.CLS_DATA(EVRERA.GLOBAL.CONFIG.SystemConnectionString)
				CType(AppGlobals.PrimaryData, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("eBook")
				' A command-line login is tried only when no user is loaded and there are at least
				' two arguments. With fewer arguments, start-up goes on to the main form.
				If EVRERA.GLOBAL.gUsuario Is Nothing OrElse EVRERA.GLOBAL.gUsuario.Login.Trim = String.Empty Then
					If args.CommandLine.Count > 1 Then
						If EVRERA.Classes.CLS_USUARIO.ExistUsuario_(args.CommandLine(0), args.CommandLine(1)) Then
							EVRERA.GLOBAL.gUsuario = EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(args.CommandLine(0))
							AppGlobals.CurrentUser = EVRERA.GLOBAL.gUsuario
							' After a successful login, the data object is rebuilt on
							' CONN_STRING_BOOK.
							AppGlobals.PrimaryData = New EVRERA.DataAccess.CLS_DATA(EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
							CType(AppGlobals.PrimaryData, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("eBook")

							' Example: the arguments "u p REPLACE=abc x" give the option "REPLACE"
							' with parameters "abc" and "x". With "OTHER=x" the hashtable is
							' empty, so the option stays "OTHER=x" and gets no parameter from it.
							If args.CommandLine.Count > 2 Then
								Dim theOption As String = args.CommandLine(2)
								Dim commandSplit As Hashtable = Me.GetHashtable(theOption)
								If commandSplit IsNot Nothing AndAlso commandSplit.Count > 0 Then
									theOption = CType(commandSplit.Keys.Cast(Of Object)().ElementAtOrDefault(0), String)
								End If
								Dim commandLine As MenuCommandRouter = New MenuCommandRouter(theOption)
								If (commandSplit IsNot Nothing) AndAlso commandSplit.Count > 0 Then
									commandLine.ParameterList.Add(CType(commandSplit.Values.Cast(Of Object)().ElementAtOrDefault(0), String))
								End If
								If args.CommandLine.Count > 3 Then
									Dim i As Integer
									For i = 3 To args.CommandLine.Count - 1
										commandLine.ParameterList.Add(args.CommandLine(i))
									Next
								End If
								commandLine.PerformOption()

								End
							End If

						Else

							' If the first two arguments do not validate, the process ends.
							MessageBox.Show("Existió un problema al tratar de validar los datos suministrados." & _
											"Por favor asegure que los parametros de entrada son los correctos. El contacto con EvreRa te dará más detalles sobre esta situación", "Advertencia en el Sistema", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							End
						End If
					End If

				End If
			Else
				MessageBox.Show("Su configuracion indica problemas de conexión. Asegure que esta configuracion tiene una ruta de conexión válida.", String.Empty, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
				End
			End If

#End Region

		Catch ex As Exception
			' Other startup errors are shown, and the process then ends before the main form opens.
			MessageBox.Show(String.Format("Ocurrió un error en {0}: {1}", ex.TargetSite.Name, ex.Message))
			End
		End Try
	End Sub

	Private Sub ApplicationEvents_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles MyBase.UnhandledException
		Dim Message As String = "Se produjo un error no controlado en {0}: {1}"
		Dim Exception As String = e.Exception.TargetSite.ToString
		Dim vResp As DialogResult = MessageBox.Show(String.Format(Message, Exception, e.Exception.Message))
	End Sub

	''' <summary>
	''' Returns Nothing for an empty or one-character string, or when there is no "=". The text is
	''' split on every "=", so "REPLACE=a=b" keeps only "a". Only REPLACE is recognised,
	''' case-insensitively and trimmed, and it is stored in upper case; any other option gives an
	''' empty table.
	''' </summary>
	Private Function GetHashtable(ByVal commandLine As String) As Hashtable
		Dim hashtable As Hashtable = Nothing
		Dim paramValueArray As String() = Nothing
		Dim paramValue As String = String.Empty
		Try
			If Not String.IsNullOrEmpty(commandLine) AndAlso commandLine.Length > 1 Then
				paramValueArray = commandLine.Split("="c)
				If paramValueArray.Length > 1 Then
					Dim theOption As String = paramValueArray(0)
					paramValue = paramValueArray(1)
					hashtable = New Hashtable
					Select Case theOption.Trim.ToUpper
						Case "REPLACE"
							hashtable.Add("REPLACE", paramValue)
					End Select
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(String.Format("Error al procesar la línea de comandos: {0}", ex.Message))
		End Try
		Return hashtable
	End Function

End Class

End Namespace
