' Obtains the Minetra database connection settings from a SOAP web service and keeps them in the
' global corporate configuration. AuthHeader is a SOAP header type that carries a user name and
' password in the tempuri.org namespace. GetDbMinetraConnection sends that pair as an AuthHeader
' header together with the license serial. HasConnectionDbMinetra is the entry point: it uses
' saved settings when they are present. Otherwise it builds an instance from ProtectedCredentials,
' asks the service, and writes the returned server, user, password and database into CONFIG_CORP
' before saving it.
Imports System.IO

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Components
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace DbMinetraWS

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=False)> _
    Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        Private usernameField As String

        Private passwordField As String

        Private anyAttrField() As System.Xml.XmlAttribute

        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set(value As String)
                Me.usernameField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set(value As String)
                Me.passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' Collects any XML attributes on the header element that do not map to Username or
        ''' Password.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class

End Namespace

Namespace Corp.BusinessLayer
    Public Class CLS_MinetraCorpWebService_BAL

        Private MinetraCorp As String = "MinetraCorpWebService"
        Private gw As New CLS_WebService.SOAP(MinetraCorp)
        Private UserName As String = CLS_AES.Encrypt("MinetraCorpWebService")
        Private Password As String = CLS_AES.Encrypt("<password>")

        ''' <summary>
        ''' Field initializers run before this body, so the encrypted defaults above are always
        ''' replaced by the values passed in.
        ''' </summary>
        Sub New(ByVal UserName As String, ByVal Password As String)
            Me.UserName = UserName
            Me.Password = Password
        End Sub

        ''' <summary>
        ''' Comprueba la existencia de la conexión al servidor de Minetra,
        ''' en caso de que no exista trata de establecerse contra el servidor de Minetra,
        ''' de tener éxito guarda el resultado en el archivo de configuración
        ''' </summary>
        ''' <remarks>establece una conexión mediante WS al servidor Minetra</remarks>
        Public Shared Function HasConnectionDbMinetra() As Boolean
            Dim result As Boolean
            ' Settings count as present when CONFIG_CORP exists and DbRalriRaBase is not blank; in
            ' that case the method returns True without any further check.
            If IsNothing([GLOBAL].CONFIG_CORP) OrElse [GLOBAL].CONFIG_CORP.DbRalriRaBase.Trim() = String.Empty Then
                ' Reloads the configuration using the value from ResourceStrings2.Lookup. If the
                ' result already holds a database name, the method returns True without contacting
                ' the service.
                [GLOBAL].CONFIG_CORP = New CLS_ConfigCorp(ResourceStrings2.Lookup(889364095))
                [GLOBAL].CONFIG_CORP.Read()
                If Not IsNothing([GLOBAL].CONFIG_CORP) Then
                    If [GLOBAL].CONFIG_CORP.DbRalriRaBase.Trim() <> String.Empty Then
                        Return True
                    End If
                End If

                ' Reached only when no database name is saved. Exceptions from
                ' GetDbMinetraConnection are not caught here and reach the caller.
                With New EncryptedSettings.ProtectedCredentials
                    Dim _minetra As New CLS_MinetraCorpWebService_BAL(.GetFirstValue(), .GetSecondValue())
                    Dim _result As CLS_SQLConnectionInfo = _minetra.GetDbMinetraConnection
                    If Not IsNothing(_result) Then
                        [GLOBAL].CONFIG_CORP.DbMinetraServer = _result.Server
                        [GLOBAL].CONFIG_CORP.DbMinetraUser = _result.UserName
                        [GLOBAL].CONFIG_CORP.DbMinetraPassword = _result.Password
                        [GLOBAL].CONFIG_CORP.DbRalriRaBase = _result.Database

                        ' The values stay in [GLOBAL].CONFIG_CORP, so later calls in this process
                        ' return True at the first check while the database name is not blank.
                        [GLOBAL].CONFIG_CORP.LoadXMLSchema()
                        [GLOBAL].CONFIG_CORP.Save()
                        result = True
                    Else
                        result = False
                    End If
                End With
            Else
                result = True
            End If

            Return result
        End Function

        ''' <summary>
        ''' Calls GetDbMinetra with the license serial as pUser and this instance's UserName and
        ''' Password in the AuthHeader header. It reads the reply XML into a DataSet and takes row 0
        ''' of the table named Table, using the columns server, user, Password and database. It
        ''' returns Nothing when there is no reply, no such table or no row. Any failure is rethrown
        ''' with a Spanish message that holds only the original message.
        ''' </summary>
        Public Function GetDbMinetraConnection() As CLS_SQLConnectionInfo
            Try
                Dim _User As String = [GLOBAL].CONFIG.LicenseSerial
                Dim _req As New CLS_WebService.SOAP.WsRequestInfo
                With _req
                    .SoapAction = "http://tempuri.org/GetDbMinetra"
                    .MethodName = "GetDbMinetra"
                    .Params = New Dictionary(Of String, String)()
                    .Params.Add("pUser", _User)
                    'Headers
                    .HeaderName = "AuthHeader"
                    .HeaderParams = New Dictionary(Of String, String)()
                    .HeaderParams.Add("Username", Me.UserName)
                    .HeaderParams.Add("Password", Me.Password)
                End With

                Dim _resp As CLS_WebService.SOAP.WsResponseInfo = gw.Invoke(_req)
                ' The empty-reply check comes first, so a reply with exception info but a blank
                ' body returns Nothing instead of throwing.
                If _resp Is Nothing OrElse String.IsNullOrWhiteSpace(_resp.ResponseString) Then
                    Return Nothing
                ElseIf Not IsNothing(_resp.ResponseExceptionInfo) Then
                    ' This exception is caught below and wrapped again, so callers see the status
                    ' and message inside the generic text.
                    Throw New Exception(String.Format("StatusCode: {0} | {1}", _resp.ResponseExceptionInfo.Status, _resp.ResponseExceptionInfo.Message))
                End If

                Using ds As New DataSet
                    Using reader As New StringReader(_resp.ResponseString)
                        ds.ReadXml(reader)
                    End Using

                    If Not IsNothing(ds) AndAlso ds.Tables.Contains("Table") AndAlso ds.Tables("Table").Rows.Count() > 0 Then
                        Return New CLS_SQLConnectionInfo() With _
                            { _
                                .Server = ds.Tables("Table").Rows(0).Item("server").ToString(), _
                                .UserName = ds.Tables("Table").Rows(0).Item("user").ToString(), _
                                .Password = ds.Tables("Table").Rows(0).Item("Password").ToString(), _
                                .Database = ds.Tables("Table").Rows(0).Item("database").ToString() _
                            }
                    Else
                        Return Nothing
                    End If
                End Using

            Catch _e As Exception
                Throw New Exception(String.Format("Ocurrió un error al tratar de comunicarse al servidor Minetra. [{0}]", _e.Message))
            End Try
        End Function

    End Class
End Namespace
