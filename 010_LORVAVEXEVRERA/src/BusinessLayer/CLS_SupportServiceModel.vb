' Reads a .NET config file's system.serviceModel/client section and builds a WCF client binding
' and endpoint address for one contract. Either constructor picks the config path and calls
' LoadConfig, which resets both public properties and then fills them from the first client
' endpoint whose contract attribute matches the given name, ignoring case. When no endpoint
' matches, both properties stay Nothing. From the matched entry, only the binding name and the
' address are used.
Imports System
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Text
Imports System.Xml.Linq

Namespace BusinessLayer
''' <summary>
'''  Unidad de soporte para resolver los parámetros de conexión desde un archivo de configuración
'''  cuando se requiere un canal WCF desde el lado del cliente
''' </summary>
<System.Obsolete("Usar en su lugar la clase CLS_CustomChannelFactory")>
Public Class CLS_SupportServiceModel

    Public Sub New(ByVal contract_name As String)
        ' GetCallingAssembly is the assembly whose code invoked this constructor, so a caller in
        ' Client.dll resolves to Client.dll.config beside it.
        Dim _assembly_filename_config As String = System.Reflection.Assembly.GetCallingAssembly().Location & ".config"
        LoadConfig(contract_name, _assembly_filename_config)
    End Sub
    Public Sub New(ByVal contract_name As String, ByVal assembly_filename_config As String)
        LoadConfig(contract_name, assembly_filename_config)
    End Sub

    Public Property EndpointAddress_ As ServiceModel.EndpointAddress
    Public Property WSHttpBinding_ As ServiceModel.WSHttpBinding

    Private Sub LoadConfig(ByVal contract_name As String, assembly_filename_config As String)
        ' Clearing first means a lookup with no match leaves both properties Nothing rather than
        ' keeping earlier values.
        EndpointAddress_ = Nothing
        WSHttpBinding_ = Nothing
        If System.IO.File.Exists(assembly_filename_config) = False Then
            Throw New FileNotFoundException(String.Format("No se encontró archivo requerido: {0}", assembly_filename_config))
        End If

        Dim root_system_servicemodel = XElement.Parse(System.IO.File.ReadAllText(assembly_filename_config, Encoding.UTF8)).Element(XName.Get("system.serviceModel"))
        If root_system_servicemodel IsNot Nothing Then
            Dim root_system_servicemodel_client_endpoint = root_system_servicemodel.Element(XName.Get("client"))
            If root_system_servicemodel_client_endpoint IsNot Nothing Then
                Dim e_coll = root_system_servicemodel_client_endpoint.Nodes.ToList
                Dim e As XElement
                If e_coll.Count > 0 Then
                    For Each n_node As XNode In e_coll
                        e = CType(n_node, XElement)
                        ' A missing contract attribute raises NullReferenceException, which the
                        ' bare Catch swallows so the loop moves on to the next element.
                        Try
                            If e.Attribute(XName.Get("contract")).Value.Equals(contract_name, StringComparison.OrdinalIgnoreCase) = True Then
                                WSHttpBinding_ = ConstructWSHttpBinding(GetAttrValue(e, "bindingConfiguration"))
                                ' An empty or missing address becomes String.Empty, so New Uri("")
                                ' raises UriFormatException, which the handler below rethrows to
                                ' the caller.
                                EndpointAddress_ = ConstructUriEndpointAddress(GetAttrValue(e, "address"))
                                Exit Sub
                            End If
                        Catch ex As UriFormatException
                            Throw
                        Catch
                        End Try
                    Next
                End If
            End If
        End If

    End Sub

    Private Function GetAttrValue(ByVal x_element As XElement, ByVal attr_name As String) As String
        Dim _value As String
        Try
            Dim _x_attribute = x_element.Attribute(XName.Get(attr_name))
            ' A missing attribute throws inside the Try and a whitespace-only value fails the
            ' test; both cases return String.Empty.
            _value = If(String.IsNullOrWhiteSpace(_x_attribute.Value) = False, _x_attribute.Value, String.Empty)
        Catch
            _value = String.Empty
        End Try
        Return _value
    End Function

    Private Function ConstructWSHttpBinding(name As String) As WSHttpBinding
        Dim o_binding As New WSHttpBinding
        With o_binding
            .Name = name
            ' The security settings are fixed here: transport security with username message
            ' credentials, whatever the config's binding section says.
            .Security.Mode = SecurityMode.TransportWithMessageCredential
            .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
            .Security.Message.ClientCredentialType = MessageCredentialType.UserName
        End With
        Return o_binding
    End Function

    Private Function ConstructUriEndpointAddress(service_url As String) As EndpointAddress
        Dim o_uri As New Uri(service_url)
        Dim o_addressheader() As AddressHeader = New AddressHeader() {}
        Return New EndpointAddress(o_uri, o_addressheader)
    End Function

End Class

End Namespace
