' Wraps the control's editor fields as typed properties, so callers can read and write the proxy
' server, port, domain, user name and password without touching the editors themselves.
Namespace Common.Controls
Public Class ProxyConfigurationXtraUserControl

    Public Property ProxyServer() As String
        Get
            Return txtProxyName.EditValue
        End Get
        Set(ByVal value As String)
            txtProxyName.EditValue = value
        End Set
    End Property

    Public Property ProxyPort() As Integer
        Get
            ' A port that is empty or not numeric falls back to 80. For example, an empty editor
            ' or "abc" returns 80, while "8080" is converted to 8080.
            If txtProxyPort.EditValue IsNot Nothing AndAlso
                IsNumeric(txtProxyPort.EditValue) Then
                Return txtProxyPort.EditValue
            Else
                Return 80
            End If
        End Get
        Set(ByVal value As Integer)
            txtProxyPort.EditValue = value
        End Set
    End Property

    Public Property ProxyDomain() As String
        Get
            ' Unlike the other properties, the domain goes through the editor's Text rather than
            ' its EditValue.
            Return TextEdit2.Text
        End Get
        Set(ByVal value As String)
            TextEdit2.Text = value
        End Set
    End Property

    Public Property ProxyUserName() As String
        Get
            Return txtProxyUser.EditValue
        End Get
        Set(ByVal value As String)
            txtProxyUser.EditValue = value
        End Set
    End Property

    Public Property ProxyPass() As String
        Get
            Return txtProxyPass.EditValue
        End Get
        Set(ByVal value As String)
            txtProxyPass.EditValue = value
        End Set
    End Property

End Class
End Namespace
