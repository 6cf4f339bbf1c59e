' Builds WCF client channels for contract T whose endpoint settings come from a chosen config file
' rather than the running application's own configuration. The constructors store the file path
' and then start endpoint initialisation, which calls the overridden CreateDescription. That
' override opens the file as a mapped exe configuration and finds the client endpoint for T's
' contract. It then fills in only the binding, address and behaviours that the base description
' left empty. The private helpers turn binding, identity and behaviour configuration elements into
' runtime objects; the binding and behaviour helpers read the section group passed down from
' CreateDescription.
Imports System.ServiceModel
Imports System.ServiceModel.Configuration
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Namespace BusinessLayer
Public Class CLS_CustomChannelFactory(Of T)
    Inherits ChannelFactory(Of T)
    ''' <summary>
    ''' Path of the config file read by CreateDescription; fixed at construction.
    ''' </summary>
    Private ReadOnly _cConfigurationPath As String

    'Constructors
    Public Sub New(configurationPath As String)
        MyBase.New(GetType(T))
        ' Must be assigned before InitializeEndpoint, because that call reaches CreateDescription,
        ' which reads this field.
        _cConfigurationPath = configurationPath
        MyBase.InitializeEndpoint(CType(Nothing, String), Nothing)
    End Sub

    Public Sub New()
        MyBase.New(GetType(T))
        ' Without an explicit path, the file beside the assembly that called this constructor is
        ' used, e.g. C:\App\Client.dll gives C:\App\Client.dll.config.
        _cConfigurationPath = Assembly.GetCallingAssembly.Location & ".config"
        MyBase.InitializeEndpoint(CType(Nothing, String), Nothing)
    End Sub

    Protected Overrides Function CreateDescription() As ServiceEndpoint
        ' An unset path and a missing file both fail with FileNotFoundException before any
        ' configuration is read.
        If String.IsNullOrWhiteSpace(_cConfigurationPath) Then
            Throw New FileNotFoundException("Config File Not Defined")
        End If

        If Not File.Exists(_cConfigurationPath) Then
            Throw New FileNotFoundException(String.Format("Non Existant config file: {0}", _cConfigurationPath))
        End If

        ' The base description supplies the contract and may already carry a binding, address or
        ' behaviours; only the gaps are filled below.
        Dim baseDescription = MyBase.CreateDescription()

        'Build a Config Input Based on the input Path
        Dim oFM = New ExeConfigurationFileMap With {.ExeConfigFilename = _cConfigurationPath}
        ' ConfigurationUserLevel.None reads just the mapped file, with no per-user overrides.
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenMappedExeConfiguration(oFM, ConfigurationUserLevel.None)
        Dim group = ServiceModelSectionGroup.GetSectionGroup(config)


        Dim endpointElement As ChannelEndpointElement = Nothing

        ' Endpoints are matched on contract configuration name only; the first match wins, and if
        ' none matches the base description is returned unchanged.
        For Each oCheck As ChannelEndpointElement In group.Client.Endpoints
            If oCheck.Contract = baseDescription.Contract.ConfigurationName Then
                endpointElement = oCheck
                Exit For
            End If
        Next

        If endpointElement IsNot Nothing Then
            If baseDescription.Binding Is Nothing Then
                ' The endpoint's binding type name (for example "netTcpBinding") selects the
                ' section. The endpoint's bindingConfiguration attribute picks the named
                ' configuration; without a match the first configuration of that type is applied.
                baseDescription.Binding = GetBinding(endpointElement.Binding, endpointElement.BindingConfiguration, group)
            End If

            If baseDescription.Address Is Nothing Then
                ' The address combines the configured URI, the identity from GetIdentity (Nothing
                ' when none is set) and any configured headers.
                baseDescription.Address = New EndpointAddress(endpointElement.Address, GetIdentity(endpointElement.Identity), endpointElement.Headers.Headers)
            End If

            ' Configured behaviours are added only when the description has none yet, so
            ' behaviours already present are not mixed with configured ones.
            If baseDescription.Behaviors.Count = 0 AndAlso Not String.IsNullOrWhiteSpace(endpointElement.BehaviorConfiguration) Then
                AddBehaviors(endpointElement.BehaviorConfiguration, baseDescription, group)
            End If

            ' The endpoint is named after the contract string from the file.
            baseDescription.Name = endpointElement.Contract
        End If

        Return baseDescription
    End Function

    ''' <summary>
    ''' Uses the section's first configuration element, creating the binding object through
    ''' GetBindingForBindingElementType and falling back to Activator on the section's BindingType
    ''' when that returns Nothing; a section with no configurations yields a binding with default
    ''' settings.
    ''' </summary>
    Private Function GetBinding(bindingName As String, group As ServiceModelSectionGroup) As Binding
        Dim bindingsSection = group.Bindings(bindingName)

        If bindingsSection.ConfiguredBindings.Count > 0 Then
            Dim bindingConfiguration As IBindingConfigurationElement = bindingsSection.ConfiguredBindings(0)
            Dim returnBinding As Binding = GetBindingForBindingElementType(bindingConfiguration)
            If returnBinding Is Nothing Then returnBinding = CType(Activator.CreateInstance(bindingsSection.BindingType), Binding)
            If bindingConfiguration IsNot Nothing Then
                bindingConfiguration.ApplyConfiguration(returnBinding)
            End If
            Return returnBinding
        End If

        Return CType(Activator.CreateInstance(bindingsSection.BindingType), Binding)
    End Function

    Private Function GetBinding(bindingName As String, configurationName As String, group As ServiceModelSectionGroup) As Binding
        Dim bindingsSection = group.Bindings(bindingName)
        ' Each named configuration is compared with the endpoint's bindingConfiguration; on a hit,
        ' a fresh instance of the section's binding type receives that configuration's settings,
        ' otherwise the two-argument overload decides.
        For Each bindingConfiguration As IBindingConfigurationElement In bindingsSection.ConfiguredBindings
            If bindingConfiguration.Name = configurationName Then
                Dim returnBinding As Binding = CType(Activator.CreateInstance(bindingsSection.BindingType), Binding)
                bindingConfiguration.ApplyConfiguration(returnBinding)
                Return returnBinding
            End If
        Next
        Return GetBinding(bindingName, group)
    End Function

    Private Sub AddBehaviors(behaviorConfiguration As String, endpoint As ServiceEndpoint, group As ServiceModelSectionGroup)

        Dim behaviorElement = group.Behaviors.EndpointBehaviors(behaviorConfiguration)

        For j As Integer = 0 To behaviorElement.Count - 1
            Dim extensionElement As BehaviorExtensionElement = behaviorElement(j)
            Dim psTemp = extensionElement.GetType()
            ' CreateBehavior is not public on BehaviorExtensionElement, so it is invoked through
            ' reflection with the NonPublic and Instance flags to get each extension's runtime
            ' behaviour.
            Dim behaviorObj = psTemp.InvokeMember("CreateBehavior", Reflection.BindingFlags.InvokeMethod Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, extensionElement, Nothing)

            If behaviorObj IsNot Nothing Then
                endpoint.Behaviors.Add(TryCast(behaviorObj, IEndpointBehavior))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks which identity attribute was actually set in the file (ValueOrigin other than
    ''' Default), in the order UPN, SPN, DNS, RSA, certificate, so only the first set one counts;
    ''' returns Nothing if none is set.
    ''' </summary>
    Private Function GetIdentity(identityConfigElement As IdentityElement) As EndpointIdentity
        Dim propertyInfo As System.Configuration.PropertyInformationCollection = identityConfigElement.ElementInformation.Properties
        Dim identity As EndpointIdentity = Nothing

        If propertyInfo("userPrincipalName").ValueOrigin <> PropertyValueOrigin.Default Then
            Return EndpointIdentity.CreateUpnIdentity(identityConfigElement.UserPrincipalName.Value)
        ElseIf propertyInfo("servicePrincipalName").ValueOrigin <> PropertyValueOrigin.Default Then
            Return EndpointIdentity.CreateSpnIdentity(identityConfigElement.ServicePrincipalName.Value)
        ElseIf propertyInfo("dns").ValueOrigin <> PropertyValueOrigin.Default Then
            Return EndpointIdentity.CreateDnsIdentity(identityConfigElement.Dns.Value)
        ElseIf propertyInfo("rsa").ValueOrigin <> PropertyValueOrigin.Default Then
            Return EndpointIdentity.CreateRsaIdentity(identityConfigElement.Rsa.Value)
        ElseIf propertyInfo("certificate").ValueOrigin <> PropertyValueOrigin.Default Then
            Dim supportingCertificates As New System.Security.Cryptography.X509Certificates.X509Certificate2Collection()
            ' The certificate value is base64 text that may hold several certificates; with three,
            ' the first becomes the primary identity and the other two are passed as supporting
            ' certificates.
            supportingCertificates.Import(Convert.FromBase64String(identityConfigElement.Certificate.EncodedValue))

            ' An empty collection after import means nothing usable was encoded, reported as
            ' InvalidOperationException.
            If supportingCertificates.Count = 0 Then
                Throw New InvalidOperationException("UnableToLoadCertificateIdentity")
            End If

            Dim primaryCertificate As System.Security.Cryptography.X509Certificates.X509Certificate2 = supportingCertificates(0)
            supportingCertificates.RemoveAt(0)

            Return EndpointIdentity.CreateX509CertificateIdentity(primaryCertificate, supportingCertificates)
        Else
            Return identity
        End If
    End Function

    ''' <summary>
    ''' Maps a configuration element to a new, unconfigured binding of the matching class, first
    ''' matching TypeOf deciding; an unlisted element type returns Nothing, which makes the caller
    ''' fall back to Activator.
    ''' </summary>
    Private Function GetBindingForBindingElementType(configElement As IBindingConfigurationElement) As Binding
        If TypeOf configElement Is CustomBindingElement Then
            Return New CustomBinding()
        Else
            If TypeOf configElement Is BasicHttpBindingElement Then
                Return New BasicHttpBinding()
            Else
                If TypeOf configElement Is NetMsmqBindingElement Then
                    Return New NetMsmqBinding()
                Else
                    If TypeOf configElement Is NetNamedPipeBindingElement Then
                        Return New NetNamedPipeBinding()
                    Else
                        If TypeOf configElement Is NetPeerTcpBindingElement Then
                            Return New NetPeerTcpBinding()
                        Else
                            If TypeOf configElement Is NetTcpBindingElement Then
                                Return New NetTcpBinding()
                            Else
                                If TypeOf configElement Is WSDualHttpBindingElement Then
                                    Return New WSDualHttpBinding()
                                Else
                                    If TypeOf configElement Is WSHttpBindingElement Then
                                        Return New WSHttpBinding()
                                    Else
                                        If TypeOf configElement Is WSFederationHttpBindingElement Then
                                            Return New WSFederationHttpBinding()
                                        Else
                                            Return Nothing
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
End Class
End Namespace
