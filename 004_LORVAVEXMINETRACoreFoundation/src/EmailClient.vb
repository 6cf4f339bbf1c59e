' Fetches email settings for a given key from a remote support service over WCF and returns them.
' GetEmailInfo builds a client from the binding and endpoint of a support-service model, fills its
' user name and password from a nested Credentials object, and calls GetEmail with the key and the
' license serial. The client is always closed or aborted afterwards, and any failure is rethrown
' with a formatted message.
Imports System.ServiceModel

Friend NotInheritable Class EmailClient
	Public Function GetEmailInfo(ByVal clng_alhkey As String) As LORVAVEX.MINETRA.CoreFoundation.MinetraConfig.CLS_Email_Info
		Try
			Dim n_SSM_SupportService As New LORVAVEX.EVRERA.BusinessLayer.CLS_SupportServiceModel(ResourceStrings2.Lookup(889365004))
			Dim m_SC_Support As New LORVAVEX.MINETRA.CoreFoundation.MinetraConfig.ServiceClient(n_SSM_SupportService.WSHttpBinding_, n_SSM_SupportService.EndpointAddress_)
			Dim n_cls_email_info As LORVAVEX.MINETRA.CoreFoundation.MinetraConfig.CLS_Email_Info = Nothing
			Try
				Dim ServiceAuth As New Credentials()
				m_SC_Support.ClientCredentials.UserName.UserName = ServiceAuth.UserName
				m_SC_Support.ClientCredentials.UserName.Password = ServiceAuth.Password
				n_cls_email_info = m_SC_Support.GetEmail(clng_alhkey, LORVAVEX.EVRERA.[GLOBAL].CONFIG.LicenseSerial)
			Finally
				' Close is used only on an opened channel; Abort tears down a faulted or unopened
				' one, where Close would itself throw.
				If m_SC_Support.State = CommunicationState.Opened Then
					m_SC_Support.Close()
				Else
					m_SC_Support.Abort()
				End If
			End Try
			Return n_cls_email_info
		Catch ex As Exception
			' A non-empty inner exception message is preferred because it usually carries the real
			' service error; the original exception is kept as the inner exception.
			If ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message <> String.Empty Then
				Throw New Exception(String.Format(ResourceStrings2.Lookup(889365039), ex.InnerException.Message), ex)
			End If
			Throw New Exception(String.Format(ResourceStrings2.Lookup(889365039), ex.Message), ex)
		End Try
	End Function

	Private NotInheritable Class Credentials
		Public UserName As String
		Public Password As String

		Public Sub New()
			LoadCredentials()
		End Sub

		Private Sub LoadCredentials()
			' The one-element array hands this instance to the loader, which is expected to fill
			' UserName and Password before the constructor returns.
			Dim args As Object() = New Object(0) {}
			args(0) = Me
			Dim loader As Invoker = ServiceLocator.rb()
			Dim source As System.IO.Stream = ServiceLocator.sb()
			Dim key As String = "<RESOURCE_KEY>"
			loader.b(source, key, args)
		End Sub
	End Class

End Class
