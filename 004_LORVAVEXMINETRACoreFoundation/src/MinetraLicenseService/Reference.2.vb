' Provides a SOAP client for a remote license and project service: each web operation has a
' blocking function that calls Invoke and casts the first result, plus two Async overloads that
' start InvokeAsync and report back through a matching Completed event. Every operation is marked
' to send the object held in AuthSoapHdValue as a SOAP header, so callers set that property before
' calling any operation. The endpoint is read from application settings in the constructor. The
' shadowed Url and UseDefaultCredentials properties, together with IsLocalFileSystemWebService,
' switch default credentials on only for a localhost endpoint on port 1024 or higher, unless a
' caller has chosen a setting. Each operation caches its completion callback in a private field,
' and that callback turns the base class's InvokeCompletedEventArgs into operation-specific event
' arguments.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraLicenseService

    ''' <summary>
    ''' The binding attribute names the SOAP binding these operations belong to, and
    ''' DebuggerStepThrough makes the debugger step over these members. The inherited
    ''' SoapHttpClientProtocol does the XML serialization, the HTTP transport and the asynchronous
    ''' bookkeeping; this class only supplies operation names, parameter arrays and result casts.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Backing store for the authentication header. Each operation's SoapHeader attribute
        ''' reaches it through the AuthSoapHdValue property by name, not through this field
        ''' directly.
        ''' </summary>
        Private AuthSoapHdValueField As AuthSoapHd

        ''' <summary>
        ''' Each OperationCompleted field caches the SendOrPostCallback for one operation. It starts
        ''' as Nothing, is filled on the first Async call for that operation, and is then reused, so
        ''' each instance creates that delegate at most once per operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback

        Private GetLicenseOwnerOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateProjectVersionOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetLicenseOperationCompleted As System.Threading.SendOrPostCallback

        Private CanCreateNewProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private VerifyLicenseExpirationOperationCompleted As System.Threading.SendOrPostCallback

        Private SaveSecurityInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private RecoverSecurityCodeOperationCompleted As System.Threading.SendOrPostCallback

        Private GetMinetraConnectionInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private GetDatabaseUseOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProjectByCodeOperationCompleted As System.Threading.SendOrPostCallback

        Private LoadBlacklistOperationCompleted As System.Threading.SendOrPostCallback

        Private LoadBlacklistIndividualOperationCompleted As System.Threading.SendOrPostCallback

        Private ExistsRFCOperationCompleted As System.Threading.SendOrPostCallback

        Private ListasRFCOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateDemoLicenseOperationCompleted As System.Threading.SendOrPostCallback

        Private GetSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback

        Private UnregisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback

        Private SatelliteSerialIsValidForRegisterOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProjectSerialKeyOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTrainingSatellitesOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateTrainingProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private GetObtenerVersionOperationCompleted As System.Threading.SendOrPostCallback

        Private GetVersionByLicenseAndProjectOperationCompleted As System.Threading.SendOrPostCallback

        Private GetObtenerUrlDescargaOperationCompleted As System.Threading.SendOrPostCallback

        Private GetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback

        Private SetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback

        Private GetFoliosDescargadosOperationCompleted As System.Threading.SendOrPostCallback

        Private SaveInfoCambioCFDI33OperationCompleted As System.Threading.SendOrPostCallback

        Private GetTellMeProjectsOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterTellMeOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Records whether the default-credentials setting counts as chosen. While it is False, the
        ''' Url setter may switch default credentials off when the endpoint moves from localhost to
        ''' another host; once it is True, the Url setter never touches them.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Ties the proxy to the configured endpoint and decides the initial default-credentials
        ''' setting from that endpoint alone.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The address comes from an application settings entry. Assigning through Me.Url runs
            ' the shadowed setter below, not the base property directly.
            Me.Url = My.MySettings.Default.PrivoRia_MinetraLicenseService_Service
            ' For example, a localhost endpoint on port 8080 gives True and takes the first
            ' branch. A remote host, or localhost on the default port 80, gives False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' also sets useDefaultCredentialsSetExplicitly to True as a side effect.
                Me.UseDefaultCredentials = true
                ' This line must run after the previous one, because it undoes the flag that the
                ' setter just raised. The automatic choice then does not count as explicit, so a
                ' later move to a remote Url can still turn default credentials off. If the two
                ' lines were swapped, the flag would stay True and default credentials would
                ' follow the proxy to a remote host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting endpoint, the flag is raised at once. Later Url changes
                ' then leave the base UseDefaultCredentials at whatever value it already holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' The header object sent with every operation call. Each SoapHeader attribute names this
        ''' property by the string AuthSoapHdValue, so renaming the property without changing those
        ''' strings breaks header handling. One value is shared by all calls made through this
        ''' instance, including async calls that are in progress.
        ''' </summary>
        Public Property AuthSoapHdValue() As AuthSoapHd
            Get
                Return Me.AuthSoapHdValueField
            End Get
            Set
                ' The value is stored with no validation, and Nothing is accepted.
                Me.AuthSoapHdValueField = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base Url so that an endpoint change can also adjust default credentials.
        ''' Shadows is not an override: code that reaches this object through a variable typed as
        ''' the base class sets the base Url directly and skips this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old endpoint was local, credentials were
                ' never chosen explicitly, and the new endpoint is not local. Because AndAlso
                ' short-circuits, the new value is parsed into a Uri only when the first two hold.
                ' Otherwise any string is stored without being parsed here. Example: a move from
                ' localhost:8080 to a remote host with the flag False turns credentials off, and a
                ' move from localhost:8080 to localhost:9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials here would mark the change as a caller's
                    ' choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' A later move back to a local address does not turn default credentials on again;
                ' only the constructor does that.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadowed so that any assignment by a caller is recorded as deliberate, which stops the
        ''' Url setter from overriding it afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is set after the base value, and it stays set even when the value
                ' assigned equals the current one.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Each Completed event fires once for each finished Async call of its operation, whether
        ''' it succeeded, failed or was cancelled. InvokeAsync posts the completion through the
        ''' synchronization context that was current when the Async method was called, so in a UI
        ''' application handlers run on the calling UI thread.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler

        Public Event GetLicenseOwnerCompleted As GetLicenseOwnerCompletedEventHandler

        Public Event CreateProjectCompleted As CreateProjectCompletedEventHandler

        Public Event UpdateProjectVersionCompleted As UpdateProjectVersionCompletedEventHandler

        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler

        Public Event GetLicenseCompleted As GetLicenseCompletedEventHandler

        Public Event CanCreateNewProjectCompleted As CanCreateNewProjectCompletedEventHandler

        Public Event VerifyLicenseExpirationCompleted As VerifyLicenseExpirationCompletedEventHandler

        Public Event SaveSecurityInfoCompleted As SaveSecurityInfoCompletedEventHandler

        Public Event RecoverSecurityCodeCompleted As RecoverSecurityCodeCompletedEventHandler

        Public Event GetMinetraConnectionInfoCompleted As GetMinetraConnectionInfoCompletedEventHandler

        Public Event GetDatabaseUseCompleted As GetDatabaseUseCompletedEventHandler

        Public Event DeleteProjectCompleted As DeleteProjectCompletedEventHandler

        Public Event GetProjectCompleted As GetProjectCompletedEventHandler

        Public Event GetProjectByCodeCompleted As GetProjectByCodeCompletedEventHandler

        Public Event LoadBlacklistCompleted As LoadBlacklistCompletedEventHandler

        Public Event LoadBlacklistIndividualCompleted As LoadBlacklistIndividualCompletedEventHandler

        Public Event ExistsRFCCompleted As ExistsRFCCompletedEventHandler

        Public Event ListasRFCCompleted As ListasRFCCompletedEventHandler

        Public Event CreateDemoLicenseCompleted As CreateDemoLicenseCompletedEventHandler

        Public Event GetSatelliteSerialKeyCompleted As GetSatelliteSerialKeyCompletedEventHandler

        Public Event RegisterSatelliteCompleted As RegisterSatelliteCompletedEventHandler

        Public Event UnregisterSatelliteCompleted As UnregisterSatelliteCompletedEventHandler

        Public Event SatelliteSerialIsValidForRegisterCompleted As SatelliteSerialIsValidForRegisterCompletedEventHandler

        Public Event RegisterSatelliteSerialKeyCompleted As RegisterSatelliteSerialKeyCompletedEventHandler

        Public Event GetProjectSerialKeyCompleted As GetProjectSerialKeyCompletedEventHandler

        Public Event GetTrainingSatellitesCompleted As GetTrainingSatellitesCompletedEventHandler

        Public Event CreateTrainingProjectCompleted As CreateTrainingProjectCompletedEventHandler

        Public Event GetObtenerVersionCompleted As GetObtenerVersionCompletedEventHandler

        Public Event GetVersionByLicenseAndProjectCompleted As GetVersionByLicenseAndProjectCompletedEventHandler

        Public Event GetObtenerUrlDescargaCompleted As GetObtenerUrlDescargaCompletedEventHandler

        Public Event GetFoliosLicenseCompleted As GetFoliosLicenseCompletedEventHandler

        Public Event SetFoliosLicenseCompleted As SetFoliosLicenseCompletedEventHandler

        Public Event GetFoliosDescargadosCompleted As GetFoliosDescargadosCompletedEventHandler

        Public Event SaveInfoCambioCFDI33Completed As SaveInfoCambioCFDI33CompletedEventHandler

        Public Event GetTellMeProjectsCompleted As GetTellMeProjectsCompletedEventHandler

        Public Event RegisterTellMeCompleted As RegisterTellMeCompletedEventHandler

        ''' <summary>
        ''' The SoapDocumentMethod attribute sets the SOAPAction and namespaces and uses literal,
        ''' wrapped parameters. The request body is therefore one element named after the operation,
        ''' with a child element per Visual Basic parameter in declaration order. Renaming or
        ''' reordering parameters on any of these functions changes what is sent on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke finds this method's SOAP metadata by the string name, so the string must
            ' match the Function name exactly. New Object(-1) {} is an empty array, because an
            ' upper bound of -1 gives zero elements, matching the zero parameters. The call blocks
            ' until the reply arrives; a SOAP fault surfaces as SoapException and transport
            ' failures as WebException.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The return value sits at index 0; any later entries would hold out parameters, which
            ' this operation does not have. CType leaves a missing string as Nothing.
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Starts the call with Nothing as the user state, so this call cannot be told apart from
        ''' other Nothing-state calls when cancelling or handling completion.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub

        ''' <summary>
        ''' userState is handed back unchanged in the completion event args, and CancelAsync uses it
        ''' to pick which pending call to cancel.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback is created on first use only; later calls reuse the same delegate
            ' instance.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns immediately. Because the string names the synchronous HelloWorld, the async
            ' request uses that method's attributes and header, so attribute changes there affect
            ' both paths.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Receives the base class's completion data as Object, because SendOrPostCallback takes a
        ''' single Object argument.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field that Visual Basic creates for
            ' the event. Checking it skips the cast and the args allocation when nothing has
            ' subscribed, and in that case the result is silently dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always passing InvokeCompletedEventArgs to this
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results array, the error, the cancellation flag and the user
                ' state on unchanged. Handlers should look at Error and Cancelled before using any
                ' result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends the license id, together with the authentication header, and expects a client-info
        ''' object back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicenseOwner", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseOwner(ByVal LicenseId As Integer) As CLS_ClientInfo
            ' New Object(0) {LicenseId} is a one-element array, since an upper bound of 0 gives
            ' exactly one slot. The Integer is boxed and written as an element named LicenseId.
            Dim results() As Object = Me.Invoke("GetLicenseOwner", New Object(0) {LicenseId})
            ' CType keeps Nothing as Nothing, so if no client object is deserialized the caller
            ' receives Nothing and must check for it.
            Return CType(results(0),CLS_ClientInfo)
        End Function

        ''' <summary>
        ''' Convenience overload that leaves the user state as Nothing.
        ''' </summary>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer)
            Me.GetLicenseOwnerAsync(LicenseId, Nothing)
        End Sub

        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.GetLicenseOwnerOperationCompleted Is Nothing) Then
                Me.GetLicenseOwnerOperationCompleted = AddressOf Me.OnGetLicenseOwnerOperationCompleted
            End If
            ' New Object() {LicenseId} builds the same one-element array as the synchronous
            ' version, so both paths send an identical request body.
            Me.InvokeAsync("GetLicenseOwner", New Object() {LicenseId}, Me.GetLicenseOwnerOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetLicenseOwner, which follows the same guard, cast and raise sequence as
        ''' every other operation here.
        ''' </summary>
        Private Sub OnGetLicenseOwnerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLicenseOwnerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the whole results array, with the client-info value at
                ' index 0.
                RaiseEvent GetLicenseOwnerCompleted(Me, New GetLicenseOwnerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The whole project object travels as one element named ProjectInfo. XmlSerializer builds
        ''' its content from the object's public fields and properties.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' The project is sent as the single array element, and the service answers with an
            ' Integer.
            Dim results() As Object = Me.Invoke("CreateProject", New Object(0) {ProjectInfo})
            ' If results(0) were Nothing, CType would give 0 instead of throwing, so a zero return
            ' is not by itself proof that the service sent zero.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            Me.CreateProjectAsync(ProjectInfo, Nothing)
        End Sub

        ''' <summary>
        ''' The same ProjectInfo reference goes into the parameter array; nothing here copies it.
        ''' </summary>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.CreateProjectOperationCompleted Is Nothing) Then
                Me.CreateProjectOperationCompleted = AddressOf Me.OnCreateProjectOperationCompleted
            End If
            Me.InvokeAsync("CreateProject", New Object() {ProjectInfo}, Me.CreateProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for CreateProject; the Integer result stays boxed inside invokeArgs.Results
        ''' until the event args unpack it.
        ''' </summary>
        Private Sub OnCreateProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateProjectCompleted(Me, New CreateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two parameters, ProjectId then ProductVersion, are written as child elements in that
        ''' order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProjectVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
            ' Element order follows array order, so swapping these two array entries would send a
            ' string where the service expects the id.
            Dim results() As Object = Me.Invoke("UpdateProjectVersion", New Object() {ProjectId, ProductVersion})
            ' CType gives False for Nothing, so a missing value reads the same as a service-side
            ' False.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String)
            Me.UpdateProjectVersionAsync(ProjectId, ProductVersion, Nothing)
        End Sub

        ''' <summary>
        ''' Uses the same two-element parameter order as the synchronous call.
        ''' </summary>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String, ByVal userState As Object)
            If (Me.UpdateProjectVersionOperationCompleted Is Nothing) Then
                Me.UpdateProjectVersionOperationCompleted = AddressOf Me.OnUpdateProjectVersionOperationCompleted
            End If
            Me.InvokeAsync("UpdateProjectVersion", New Object() {ProjectId, ProductVersion}, Me.UpdateProjectVersionOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for UpdateProjectVersion; the Boolean outcome is inside invokeArgs.Results.
        ''' </summary>
        Private Sub OnUpdateProjectVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateProjectVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateProjectVersionCompleted(Me, New UpdateProjectVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Looks up projects by serial key and returns an array of project objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal SerialKey As String) As CLS_ProjectInfo()
            ' The serial key is sent as given; nothing here trims or validates it.
            Dim results() As Object = Me.Invoke("GetProjects", New Object() {SerialKey})
            ' Casts to an array type. If the deserializer yields Nothing, CType passes it through,
            ' so callers should handle both Nothing and an empty array.
            Return CType(results(0),CLS_ProjectInfo())
        End Function

        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String)
            Me.GetProjectsAsync(SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Any Completed handler receives the same array shape as the synchronous return value.
        ''' </summary>
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            Me.InvokeAsync("GetProjects", New Object() {SerialKey}, Me.GetProjectsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetProjects; raises nothing when no handler has subscribed.
        ''' </summary>
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Fetches license details for a serial key.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
            ' Single-string request; a Nothing SerialKey is still placed in the array and
            ' serialized by XmlSerializer rules.
            Dim results() As Object = Me.Invoke("GetLicense", New Object() {SerialKey})
            ' The license object comes back through CType, so a missing result arrives as Nothing.
            Return CType(results(0),CLS_LicenseInfo)
        End Function

        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String)
            Me.GetLicenseAsync(SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the GetLicense call on the base class's async machinery; this method does no work
        ''' of its own beyond the lazy callback setup.
        ''' </summary>
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetLicenseOperationCompleted Is Nothing) Then
                Me.GetLicenseOperationCompleted = AddressOf Me.OnGetLicenseOperationCompleted
            End If
            Me.InvokeAsync("GetLicense", New Object() {SerialKey}, Me.GetLicenseOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetLicense; the cast and event raise run on the captured synchronization
        ''' context.
        ''' </summary>
        Private Sub OnGetLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseCompleted(Me, New GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The attribute order differs from some other operations, but attribute order has no
        ''' effect; this operation still sends the header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CanCreateNewProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
            ' Asks the service, for one serial key, whether another project is allowed; the
            ' decision is made entirely on the server.
            Dim results() As Object = Me.Invoke("CanCreateNewProject", New Object() {SerialKey})
            ' As with the other Boolean results, a missing value becomes False through CType.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String)
            Me.CanCreateNewProjectAsync(SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Reuses CanCreateNewProject's metadata through the operation name string.
        ''' </summary>
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CanCreateNewProjectOperationCompleted Is Nothing) Then
                Me.CanCreateNewProjectOperationCompleted = AddressOf Me.OnCanCreateNewProjectOperationCompleted
            End If
            Me.InvokeAsync("CanCreateNewProject", New Object() {SerialKey}, Me.CanCreateNewProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for CanCreateNewProject.
        ''' </summary>
        Private Sub OnCanCreateNewProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CanCreateNewProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CanCreateNewProjectCompleted(Me, New CanCreateNewProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns text rather than a date or flag; how to read the string is decided by the
        ''' service, not by this proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerifyLicenseExpiration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function VerifyLicenseExpiration(ByVal SerialKey As String) As String
            ' Sends the serial key only; no local clock or date takes part.
            Dim results() As Object = Me.Invoke("VerifyLicenseExpiration", New Object() {SerialKey})
            ' The string is returned as received, or as Nothing if it is missing.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String)
            Me.VerifyLicenseExpirationAsync(SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' The Async pair follows the same pattern: the short overload forwards Nothing as
        ''' userState to this one.
        ''' </summary>
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.VerifyLicenseExpirationOperationCompleted Is Nothing) Then
                Me.VerifyLicenseExpirationOperationCompleted = AddressOf Me.OnVerifyLicenseExpirationOperationCompleted
            End If
            Me.InvokeAsync("VerifyLicenseExpiration", New Object() {SerialKey}, Me.VerifyLicenseExpirationOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for VerifyLicenseExpiration; the string result stays at index 0 of
        ''' invokeArgs.Results.
        ''' </summary>
        Private Sub OnVerifyLicenseExpirationOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyLicenseExpirationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyLicenseExpirationCompleted(Me, New VerifyLicenseExpirationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Five parameters map one-to-one to five child elements, in declaration order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveSecurityInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
            ' The array order LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer must
            ' match the declaration. Four of these are Strings, so a misordered array would still
            ' compile while sending values under the wrong element names.
            Dim results() As Object = Me.Invoke("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer})
            ' Boolean result; Nothing turns into False.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String)
            Me.SaveSecurityInfoAsync(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer, Nothing)
        End Sub

        ''' <summary>
        ''' The async parameter array repeats the five-value order of the synchronous call exactly.
        ''' </summary>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String, ByVal userState As Object)
            If (Me.SaveSecurityInfoOperationCompleted Is Nothing) Then
                Me.SaveSecurityInfoOperationCompleted = AddressOf Me.OnSaveSecurityInfoOperationCompleted
            End If
            Me.InvokeAsync("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer}, Me.SaveSecurityInfoOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for SaveSecurityInfo.
        ''' </summary>
        Private Sub OnSaveSecurityInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSecurityInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveSecurityInfoCompleted(Me, New SaveSecurityInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Triggers a recovery step on the server for one license id and reports only success or
        ''' failure.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecoverSecurityCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("RecoverSecurityCode", New Object() {LicenseId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer)
            Me.RecoverSecurityCodeAsync(LicenseId, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback setup, keyed to RecoverSecurityCode's own field so operations never
        ''' share callbacks.
        ''' </summary>
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.RecoverSecurityCodeOperationCompleted Is Nothing) Then
                Me.RecoverSecurityCodeOperationCompleted = AddressOf Me.OnRecoverSecurityCodeOperationCompleted
            End If
            Me.InvokeAsync("RecoverSecurityCode", New Object() {LicenseId}, Me.RecoverSecurityCodeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for RecoverSecurityCode.
        ''' </summary>
        Private Sub OnRecoverSecurityCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecoverSecurityCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecoverSecurityCodeCompleted(Me, New RecoverSecurityCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes no arguments, but it still carries the authentication header like every other
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMinetraConnectionInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetMinetraConnectionInfo() As CLS_ServerInfo
            ' An empty argument array again; the reply is deserialized into a server-info object.
            Dim results() As Object = Me.Invoke("GetMinetraConnectionInfo", New Object(-1) {})
            ' A missing object comes back as Nothing through CType.
            Return CType(results(0),CLS_ServerInfo)
        End Function

        Public Overloads Sub GetMinetraConnectionInfoAsync()
            Me.GetMinetraConnectionInfoAsync(Nothing)
        End Sub

        ''' <summary>
        ''' No operation arguments, so the array passed to InvokeAsync is empty.
        ''' </summary>
        Public Overloads Sub GetMinetraConnectionInfoAsync(ByVal userState As Object)
            If (Me.GetMinetraConnectionInfoOperationCompleted Is Nothing) Then
                Me.GetMinetraConnectionInfoOperationCompleted = AddressOf Me.OnGetMinetraConnectionInfoOperationCompleted
            End If
            Me.InvokeAsync("GetMinetraConnectionInfo", New Object(-1) {}, Me.GetMinetraConnectionInfoOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetMinetraConnectionInfo.
        ''' </summary>
        Private Sub OnGetMinetraConnectionInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMinetraConnectionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMinetraConnectionInfoCompleted(Me, New GetMinetraConnectionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Asks for a database-usage number for one project id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDatabaseUse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetDatabaseUse(ByVal ProjectId As Integer) As Integer
            ' ProjectId is an Integer here, while the satellite and TellMe operations take a
            ' Decimal project id.
            Dim results() As Object = Me.Invoke("GetDatabaseUse", New Object() {ProjectId})
            ' A missing value yields 0 through CType.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer)
            Me.GetDatabaseUseAsync(ProjectId, Nothing)
        End Sub

        ''' <summary>
        ''' Starts GetDatabaseUse asynchronously with the caller's userState.
        ''' </summary>
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetDatabaseUseOperationCompleted Is Nothing) Then
                Me.GetDatabaseUseOperationCompleted = AddressOf Me.OnGetDatabaseUseOperationCompleted
            End If
            Me.InvokeAsync("GetDatabaseUse", New Object() {ProjectId}, Me.GetDatabaseUseOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetDatabaseUse.
        ''' </summary>
        Private Sub OnGetDatabaseUseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatabaseUseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatabaseUseCompleted(Me, New GetDatabaseUseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Removes a project on the server by id and reports the outcome as a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            ' This proxy neither confirms the action nor retries it; a single request is sent each
            ' time it is called.
            Dim results() As Object = Me.Invoke("DeleteProject", New Object() {ProjectId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer)
            Me.DeleteProjectAsync(ProjectId, Nothing)
        End Sub

        ''' <summary>
        ''' The async form gives the same single request; cancelling only stops this client from
        ''' waiting, and whether the server already acted is not visible here.
        ''' </summary>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.DeleteProjectOperationCompleted Is Nothing) Then
                Me.DeleteProjectOperationCompleted = AddressOf Me.OnDeleteProjectOperationCompleted
            End If
            Me.InvokeAsync("DeleteProject", New Object() {ProjectId}, Me.DeleteProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for DeleteProject.
        ''' </summary>
        Private Sub OnDeleteProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProjectCompleted(Me, New DeleteProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Retrieves one project by its numeric id; compare GetProjectByCode, which uses a serial
        ''' key and a code instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' A single Integer argument.
            Dim results() As Object = Me.Invoke("GetProject", New Object() {ProjectId})
            ' A missing project comes back as Nothing, not as an exception.
            Return CType(results(0),CLS_ProjectInfo)
        End Function

        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer)
            Me.GetProjectAsync(ProjectId, Nothing)
        End Sub

        ''' <summary>
        ''' Async lookup by id, reusing GetProject's metadata.
        ''' </summary>
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectOperationCompleted Is Nothing) Then
                Me.GetProjectOperationCompleted = AddressOf Me.OnGetProjectOperationCompleted
            End If
            Me.InvokeAsync("GetProject", New Object() {ProjectId}, Me.GetProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetProject.
        ''' </summary>
        Private Sub OnGetProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectCompleted(Me, New GetProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Looks up a project by serial key and project code, both Strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectByCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectByCode(ByVal SerialKey As String, ByVal ProjectCode As String) As CLS_ProjectInfo
            ' Serial key comes first and code second. Both are Strings, so swapping them compiles
            ' and silently sends each value under the other's element name.
            Dim results() As Object = Me.Invoke("GetProjectByCode", New Object() {SerialKey, ProjectCode})
            ' Same project type as GetProject; Nothing if no object is returned.
            Return CType(results(0),CLS_ProjectInfo)
        End Function

        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String)
            Me.GetProjectByCodeAsync(SerialKey, ProjectCode, Nothing)
        End Sub

        ''' <summary>
        ''' Keeps the serial-key-then-code order of the synchronous method.
        ''' </summary>
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String, ByVal userState As Object)
            If (Me.GetProjectByCodeOperationCompleted Is Nothing) Then
                Me.GetProjectByCodeOperationCompleted = AddressOf Me.OnGetProjectByCodeOperationCompleted
            End If
            Me.InvokeAsync("GetProjectByCode", New Object() {SerialKey, ProjectCode}, Me.GetProjectByCodeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetProjectByCode.
        ''' </summary>
        Private Sub OnGetProjectByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectByCodeCompleted(Me, New GetProjectByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A parameterless operation that returns an Integer computed on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function LoadBlacklist() As Integer
            ' Only the operation element and the header are sent.
            Dim results() As Object = Me.Invoke("LoadBlacklist", New Object(-1) {})
            ' 0 is returned if the result is missing.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub LoadBlacklistAsync()
            Me.LoadBlacklistAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Async form of LoadBlacklist; a long-running server call does not block the caller here.
        ''' </summary>
        Public Overloads Sub LoadBlacklistAsync(ByVal userState As Object)
            If (Me.LoadBlacklistOperationCompleted Is Nothing) Then
                Me.LoadBlacklistOperationCompleted = AddressOf Me.OnLoadBlacklistOperationCompleted
            End If
            Me.InvokeAsync("LoadBlacklist", New Object(-1) {}, Me.LoadBlacklistOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for LoadBlacklist.
        ''' </summary>
        Private Sub OnLoadBlacklistOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadBlacklistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadBlacklistCompleted(Me, New LoadBlacklistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same shape as LoadBlacklist: no arguments and an Integer reply, but a separate server
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklistIndividual", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function LoadBlacklistIndividual() As Integer
            ' The operation name string is the only thing that tells it apart from LoadBlacklist
            ' in this proxy.
            Dim results() As Object = Me.Invoke("LoadBlacklistIndividual", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub LoadBlacklistIndividualAsync()
            Me.LoadBlacklistIndividualAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Async start for LoadBlacklistIndividual with its own cached callback.
        ''' </summary>
        Public Overloads Sub LoadBlacklistIndividualAsync(ByVal userState As Object)
            If (Me.LoadBlacklistIndividualOperationCompleted Is Nothing) Then
                Me.LoadBlacklistIndividualOperationCompleted = AddressOf Me.OnLoadBlacklistIndividualOperationCompleted
            End If
            Me.InvokeAsync("LoadBlacklistIndividual", New Object(-1) {}, Me.LoadBlacklistIndividualOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for LoadBlacklistIndividual.
        ''' </summary>
        Private Sub OnLoadBlacklistIndividualOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadBlacklistIndividualCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadBlacklistIndividualCompleted(Me, New LoadBlacklistIndividualCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns an Integer rather than a Boolean; what that number means is set by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExistsRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsRFC(ByVal RFC As String) As Integer
            ' The RFC string is sent as given, with no formatting or case change here.
            Dim results() As Object = Me.Invoke("ExistsRFC", New Object() {RFC})
            ' Missing result gives 0 through CType.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String)
            Me.ExistsRFCAsync(RFC, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for ExistsRFC.
        ''' </summary>
        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ExistsRFCOperationCompleted Is Nothing) Then
                Me.ExistsRFCOperationCompleted = AddressOf Me.OnExistsRFCOperationCompleted
            End If
            Me.InvokeAsync("ExistsRFC", New Object() {RFC}, Me.ExistsRFCOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for ExistsRFC.
        ''' </summary>
        Private Sub OnExistsRFCOperationCompleted(ByVal arg As Object)
            If (Not (Me.ExistsRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExistsRFCCompleted(Me, New ExistsRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns an array of strings for one RFC value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListasRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function ListasRFC(ByVal RFC As String) As String()
            ' Same single-string request shape as ExistsRFC, sent to a different operation name.
            Dim results() As Object = Me.Invoke("ListasRFC", New Object() {RFC})
            ' Array cast; a missing array stays Nothing, so callers should not assume a non-empty
            ' array.
            Return CType(results(0),String())
        End Function

        Public Overloads Sub ListasRFCAsync(ByVal RFC As String)
            Me.ListasRFCAsync(RFC, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for ListasRFC.
        ''' </summary>
        Public Overloads Sub ListasRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ListasRFCOperationCompleted Is Nothing) Then
                Me.ListasRFCOperationCompleted = AddressOf Me.OnListasRFCOperationCompleted
            End If
            Me.InvokeAsync("ListasRFC", New Object() {RFC}, Me.ListasRFCOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for ListasRFC.
        ''' </summary>
        Private Sub OnListasRFCOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListasRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListasRFCCompleted(Me, New ListasRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends a client-info object and gets back a license object, the reverse direction of
        ''' GetLicenseOwner's types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateDemoLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateDemoLicense(ByVal ClientInfo As CLS_ClientInfo) As CLS_LicenseInfo
            ' The client object is serialized from its public members into an element named
            ' ClientInfo.
            Dim results() As Object = Me.Invoke("CreateDemoLicense", New Object() {ClientInfo})
            ' A missing license object comes back as Nothing.
            Return CType(results(0),CLS_LicenseInfo)
        End Function

        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo)
            Me.CreateDemoLicenseAsync(ClientInfo, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for CreateDemoLicense.
        ''' </summary>
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo, ByVal userState As Object)
            If (Me.CreateDemoLicenseOperationCompleted Is Nothing) Then
                Me.CreateDemoLicenseOperationCompleted = AddressOf Me.OnCreateDemoLicenseOperationCompleted
            End If
            Me.InvokeAsync("CreateDemoLicense", New Object() {ClientInfo}, Me.CreateDemoLicenseOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for CreateDemoLicense.
        ''' </summary>
        Private Sub OnCreateDemoLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateDemoLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateDemoLicenseCompleted(Me, New CreateDemoLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes ProgramCode first and SerialKey second, the reverse of GetProjectByCode, where the
        ''' serial key leads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
            ' Both arguments are Strings, so the order in this array is the only guard against
            ' mixing them up.
            Dim results() As Object = Me.Invoke("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey})
            ' Returns a single serial-key info object, or Nothing.
            Return CType(results(0),CLS_SatelliteSerialKeyInfo)
        End Function

        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.GetSatelliteSerialKeyAsync(ProgramCode, SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Async start keeps ProgramCode before SerialKey.
        ''' </summary>
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.GetSatelliteSerialKeyOperationCompleted = AddressOf Me.OnGetSatelliteSerialKeyOperationCompleted
            End If
            Me.InvokeAsync("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey}, Me.GetSatelliteSerialKeyOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetSatelliteSerialKey.
        ''' </summary>
        Private Sub OnGetSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSatelliteSerialKeyCompleted(Me, New GetSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ProjectId is a Decimal here, so Integer arguments widen implicitly in Visual Basic. The
        ''' reply is a Long rather than an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Long
            ' The Decimal is serialized as an XML decimal value.
            Dim results() As Object = Me.Invoke("RegisterSatellite", New Object() {ProjectId, ProgramCode})
            ' A missing value becomes 0L through CType.
            Return CType(results(0),Long)
        End Function

        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.RegisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for RegisterSatellite.
        ''' </summary>
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.RegisterSatelliteOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteOperationCompleted = AddressOf Me.OnRegisterSatelliteOperationCompleted
            End If
            Me.InvokeAsync("RegisterSatellite", New Object() {ProjectId, ProgramCode}, Me.RegisterSatelliteOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for RegisterSatellite; the Long result is still boxed in the results array.
        ''' </summary>
        Private Sub OnRegisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteCompleted(Me, New RegisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same Decimal id and program code as RegisterSatellite, but returns a Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UnregisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Boolean
            ' Array order matches RegisterSatellite, so the two calls differ only in operation
            ' name.
            Dim results() As Object = Me.Invoke("UnregisterSatellite", New Object() {ProjectId, ProgramCode})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.UnregisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for UnregisterSatellite.
        ''' </summary>
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.UnregisterSatelliteOperationCompleted Is Nothing) Then
                Me.UnregisterSatelliteOperationCompleted = AddressOf Me.OnUnregisterSatelliteOperationCompleted
            End If
            Me.InvokeAsync("UnregisterSatellite", New Object() {ProjectId, ProgramCode}, Me.UnregisterSatelliteOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for UnregisterSatellite.
        ''' </summary>
        Private Sub OnUnregisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnregisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnregisterSatelliteCompleted(Me, New UnregisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a String, not a Boolean, even though the name reads like a yes/no check; callers
        ''' must read the text the service sends.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SatelliteSerialIsValidForRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SatelliteSerialIsValidForRegister(ByVal ProgramCode As String, ByVal SerialKey As String) As String
            ' ProgramCode first, SerialKey second, matching GetSatelliteSerialKey.
            Dim results() As Object = Me.Invoke("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.SatelliteSerialIsValidForRegisterAsync(ProgramCode, SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for SatelliteSerialIsValidForRegister.
        ''' </summary>
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.SatelliteSerialIsValidForRegisterOperationCompleted Is Nothing) Then
                Me.SatelliteSerialIsValidForRegisterOperationCompleted = AddressOf Me.OnSatelliteSerialIsValidForRegisterOperationCompleted
            End If
            Me.InvokeAsync("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey}, Me.SatelliteSerialIsValidForRegisterOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for SatelliteSerialIsValidForRegister.
        ''' </summary>
        Private Sub OnSatelliteSerialIsValidForRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.SatelliteSerialIsValidForRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SatelliteSerialIsValidForRegisterCompleted(Me, New SatelliteSerialIsValidForRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Three parameters with an Integer ProjectId, unlike RegisterSatellite's Decimal.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            ' Element order is ProjectId, ProgramCode, SerialKey; the last two are both Strings
            ' and must not be swapped.
            Dim results() As Object = Me.Invoke("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey})
            ' Boolean result; Nothing reads as False.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.RegisterSatelliteSerialKeyAsync(ProjectId, ProgramCode, SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Async start with the same three-value order.
        ''' </summary>
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.RegisterSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteSerialKeyOperationCompleted = AddressOf Me.OnRegisterSatelliteSerialKeyOperationCompleted
            End If
            Me.InvokeAsync("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey}, Me.RegisterSatelliteSerialKeyOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for RegisterSatelliteSerialKey.
        ''' </summary>
        Private Sub OnRegisterSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteSerialKeyCompleted(Me, New RegisterSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns every serial-key info object the service reports for one project id, as an
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetProjectSerialKey(ByVal ProjectId As Integer) As CLS_SatelliteSerialKeyInfo()
            ' Single Integer argument.
            Dim results() As Object = Me.Invoke("GetProjectSerialKey", New Object() {ProjectId})
            ' Array cast; either Nothing or an empty array can come back.
            Return CType(results(0),CLS_SatelliteSerialKeyInfo())
        End Function

        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer)
            Me.GetProjectSerialKeyAsync(ProjectId, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetProjectSerialKey.
        ''' </summary>
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectSerialKeyOperationCompleted Is Nothing) Then
                Me.GetProjectSerialKeyOperationCompleted = AddressOf Me.OnGetProjectSerialKeyOperationCompleted
            End If
            Me.InvokeAsync("GetProjectSerialKey", New Object() {ProjectId}, Me.GetProjectSerialKeyOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetProjectSerialKey.
        ''' </summary>
        Private Sub OnGetProjectSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectSerialKeyCompleted(Me, New GetProjectSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No arguments; returns an array of satellite info objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrainingSatellites", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTrainingSatellites() As CLS_SatelliteInfo()
            ' Empty parameter array, as with the other parameterless operations.
            Dim results() As Object = Me.Invoke("GetTrainingSatellites", New Object(-1) {})
            ' The array may be Nothing.
            Return CType(results(0),CLS_SatelliteInfo())
        End Function

        Public Overloads Sub GetTrainingSatellitesAsync()
            Me.GetTrainingSatellitesAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetTrainingSatellites.
        ''' </summary>
        Public Overloads Sub GetTrainingSatellitesAsync(ByVal userState As Object)
            If (Me.GetTrainingSatellitesOperationCompleted Is Nothing) Then
                Me.GetTrainingSatellitesOperationCompleted = AddressOf Me.OnGetTrainingSatellitesOperationCompleted
            End If
            Me.InvokeAsync("GetTrainingSatellites", New Object(-1) {}, Me.GetTrainingSatellitesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetTrainingSatellites.
        ''' </summary>
        Private Sub OnGetTrainingSatellitesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTrainingSatellitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTrainingSatellitesCompleted(Me, New GetTrainingSatellitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes a training project id and a serial key and returns an Integer from the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateTrainingProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
            ' Integer first, String second.
            Dim results() As Object = Me.Invoke("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey})
            ' 0 if the result is missing.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String)
            Me.CreateTrainingProjectAsync(TrainingProjectId, SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for CreateTrainingProject.
        ''' </summary>
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CreateTrainingProjectOperationCompleted Is Nothing) Then
                Me.CreateTrainingProjectOperationCompleted = AddressOf Me.OnCreateTrainingProjectOperationCompleted
            End If
            Me.InvokeAsync("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey}, Me.CreateTrainingProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for CreateTrainingProject.
        ''' </summary>
        Private Sub OnCreateTrainingProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateTrainingProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateTrainingProjectCompleted(Me, New CreateTrainingProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a whole DataTable. DataTable implements IXmlSerializable, so the table,
        ''' including its schema and rows, is rebuilt from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetObtenerVersion() As System.Data.DataTable
            ' No arguments.
            Dim results() As Object = Me.Invoke("GetObtenerVersion", New Object(-1) {})
            ' Nothing if the reply has no table; otherwise it is a new, disconnected table, not
            ' tied to any DataSet the caller owns.
            Return CType(results(0),System.Data.DataTable)
        End Function

        Public Overloads Sub GetObtenerVersionAsync()
            Me.GetObtenerVersionAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetObtenerVersion.
        ''' </summary>
        Public Overloads Sub GetObtenerVersionAsync(ByVal userState As Object)
            If (Me.GetObtenerVersionOperationCompleted Is Nothing) Then
                Me.GetObtenerVersionOperationCompleted = AddressOf Me.OnGetObtenerVersionOperationCompleted
            End If
            Me.InvokeAsync("GetObtenerVersion", New Object(-1) {}, Me.GetObtenerVersionOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetObtenerVersion.
        ''' </summary>
        Private Sub OnGetObtenerVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetObtenerVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObtenerVersionCompleted(Me, New GetObtenerVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' License and Project are Strings here, unlike GetFoliosDescargados, which takes Integer
        ''' ids.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersionByLicenseAndProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetVersionByLicenseAndProject(ByVal License As String, ByVal Project As String) As System.Data.DataTable
            ' License first, Project second; both Strings, so order matters.
            Dim results() As Object = Me.Invoke("GetVersionByLicenseAndProject", New Object() {License, Project})
            ' DataTable result, rebuilt the same way as in GetObtenerVersion.
            Return CType(results(0),System.Data.DataTable)
        End Function

        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String)
            Me.GetVersionByLicenseAndProjectAsync(License, Project, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetVersionByLicenseAndProject.
        ''' </summary>
        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String, ByVal userState As Object)
            If (Me.GetVersionByLicenseAndProjectOperationCompleted Is Nothing) Then
                Me.GetVersionByLicenseAndProjectOperationCompleted = AddressOf Me.OnGetVersionByLicenseAndProjectOperationCompleted
            End If
            Me.InvokeAsync("GetVersionByLicenseAndProject", New Object() {License, Project}, Me.GetVersionByLicenseAndProjectOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetVersionByLicenseAndProject.
        ''' </summary>
        Private Sub OnGetVersionByLicenseAndProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionByLicenseAndProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersionByLicenseAndProjectCompleted(Me, New GetVersionByLicenseAndProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends a requested version string and returns a single string from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerUrlDescarga", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetObtenerUrlDescarga(ByVal Version_Solicitada As String) As String
            ' The parameter name Version_Solicitada becomes the element name, underscore included.
            Dim results() As Object = Me.Invoke("GetObtenerUrlDescarga", New Object() {Version_Solicitada})
            ' The string is returned as received, or Nothing.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String)
            Me.GetObtenerUrlDescargaAsync(Version_Solicitada, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetObtenerUrlDescarga.
        ''' </summary>
        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String, ByVal userState As Object)
            If (Me.GetObtenerUrlDescargaOperationCompleted Is Nothing) Then
                Me.GetObtenerUrlDescargaOperationCompleted = AddressOf Me.OnGetObtenerUrlDescargaOperationCompleted
            End If
            Me.InvokeAsync("GetObtenerUrlDescarga", New Object() {Version_Solicitada}, Me.GetObtenerUrlDescargaOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetObtenerUrlDescarga.
        ''' </summary>
        Private Sub OnGetObtenerUrlDescargaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetObtenerUrlDescargaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObtenerUrlDescargaCompleted(Me, New GetObtenerUrlDescargaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the license as a String and returns an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetFoliosLicense(ByVal License As String) As Integer
            ' Single-string request.
            Dim results() As Object = Me.Invoke("GetFoliosLicense", New Object() {License})
            ' 0 if missing.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String)
            Me.GetFoliosLicenseAsync(License, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetFoliosLicense.
        ''' </summary>
        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.GetFoliosLicenseOperationCompleted = AddressOf Me.OnGetFoliosLicenseOperationCompleted
            End If
            Me.InvokeAsync("GetFoliosLicense", New Object() {License}, Me.GetFoliosLicenseOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetFoliosLicense.
        ''' </summary>
        Private Sub OnGetFoliosLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFoliosLicenseCompleted(Me, New GetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends one CLS_FoliosControlInfo object and returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function SetFoliosLicense(ByVal Movimiento As CLS_FoliosControlInfo) As String
            ' The object is serialized under the element name Movimiento.
            Dim results() As Object = Me.Invoke("SetFoliosLicense", New Object() {Movimiento})
            ' The string reply, or Nothing.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo)
            Me.SetFoliosLicenseAsync(Movimiento, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for SetFoliosLicense.
        ''' </summary>
        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo, ByVal userState As Object)
            If (Me.SetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.SetFoliosLicenseOperationCompleted = AddressOf Me.OnSetFoliosLicenseOperationCompleted
            End If
            Me.InvokeAsync("SetFoliosLicense", New Object() {Movimiento}, Me.SetFoliosLicenseOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for SetFoliosLicense.
        ''' </summary>
        Private Sub OnSetFoliosLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetFoliosLicenseCompleted(Me, New SetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes two Integer ids and returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosDescargados", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFoliosDescargados(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer) As System.Data.DataTable
            ' Order is IdLicencia then IdProyecto. Both are Integers, so a swap compiles and
            ' silently sends each id under the other's name.
            Dim results() As Object = Me.Invoke("GetFoliosDescargados", New Object() {IdLicencia, IdProyecto})
            ' DataTable result, possibly Nothing.
            Return CType(results(0),System.Data.DataTable)
        End Function

        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer)
            Me.GetFoliosDescargadosAsync(IdLicencia, IdProyecto, Nothing)
        End Sub

        ''' <summary>
        ''' Async start keeps the same id order.
        ''' </summary>
        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer, ByVal userState As Object)
            If (Me.GetFoliosDescargadosOperationCompleted Is Nothing) Then
                Me.GetFoliosDescargadosOperationCompleted = AddressOf Me.OnGetFoliosDescargadosOperationCompleted
            End If
            Me.InvokeAsync("GetFoliosDescargados", New Object() {IdLicencia, IdProyecto}, Me.GetFoliosDescargadosOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetFoliosDescargados.
        ''' </summary>
        Private Sub OnGetFoliosDescargadosOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFoliosDescargadosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFoliosDescargadosCompleted(Me, New GetFoliosDescargadosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Accepts all of its data packed into one string; the proxy only XML-escapes it and knows
        ''' nothing of its inner format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveInfoCambioCFDI33", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function SaveInfoCambioCFDI33(ByVal paramsString As String) As Integer
            ' Single-string request; any structure inside paramsString must be agreed with the
            ' service.
            Dim results() As Object = Me.Invoke("SaveInfoCambioCFDI33", New Object() {paramsString})
            ' Integer reply; 0 if missing.
            Return CType(results(0),Integer)
        End Function

        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String)
            Me.SaveInfoCambioCFDI33Async(paramsString, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for SaveInfoCambioCFDI33.
        ''' </summary>
        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String, ByVal userState As Object)
            If (Me.SaveInfoCambioCFDI33OperationCompleted Is Nothing) Then
                Me.SaveInfoCambioCFDI33OperationCompleted = AddressOf Me.OnSaveInfoCambioCFDI33OperationCompleted
            End If
            Me.InvokeAsync("SaveInfoCambioCFDI33", New Object() {paramsString}, Me.SaveInfoCambioCFDI33OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for SaveInfoCambioCFDI33.
        ''' </summary>
        Private Sub OnSaveInfoCambioCFDI33OperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveInfoCambioCFDI33CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveInfoCambioCFDI33Completed(Me, New SaveInfoCambioCFDI33CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns an array of project objects of a different type from GetProjects, for one serial
        ''' key.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTellMeProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetTellMeProjects(ByVal SerialKey As String) As CLS_ProjectTellMeInfo()
            ' Single-string request.
            Dim results() As Object = Me.Invoke("GetTellMeProjects", New Object() {SerialKey})
            ' Array cast; may be Nothing.
            Return CType(results(0),CLS_ProjectTellMeInfo())
        End Function

        Public Overloads Sub GetTellMeProjectsAsync(ByVal SerialKey As String)
            Me.GetTellMeProjectsAsync(SerialKey, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for GetTellMeProjects.
        ''' </summary>
        Public Overloads Sub GetTellMeProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetTellMeProjectsOperationCompleted Is Nothing) Then
                Me.GetTellMeProjectsOperationCompleted = AddressOf Me.OnGetTellMeProjectsOperationCompleted
            End If
            Me.InvokeAsync("GetTellMeProjects", New Object() {SerialKey}, Me.GetTellMeProjectsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for GetTellMeProjects.
        ''' </summary>
        Private Sub OnGetTellMeProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTellMeProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTellMeProjectsCompleted(Me, New GetTellMeProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The URL parameter is data sent in the request body. It is unrelated to the proxy's own
        ''' Url property and does not change the endpoint.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterTellMe", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterTellMe(ByVal ProjectId As Decimal, ByVal URL As String) As Long
            ' Decimal id and string, in that order; the reply is a Long.
            Dim results() As Object = Me.Invoke("RegisterTellMe", New Object() {ProjectId, URL})
            ' 0L if missing.
            Return CType(results(0),Long)
        End Function

        Public Overloads Sub RegisterTellMeAsync(ByVal ProjectId As Decimal, ByVal URL As String)
            Me.RegisterTellMeAsync(ProjectId, URL, Nothing)
        End Sub

        ''' <summary>
        ''' Async start for RegisterTellMe.
        ''' </summary>
        Public Overloads Sub RegisterTellMeAsync(ByVal ProjectId As Decimal, ByVal URL As String, ByVal userState As Object)
            If (Me.RegisterTellMeOperationCompleted Is Nothing) Then
                Me.RegisterTellMeOperationCompleted = AddressOf Me.OnRegisterTellMeOperationCompleted
            End If
            Me.InvokeAsync("RegisterTellMe", New Object() {ProjectId, URL}, Me.RegisterTellMeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion for RegisterTellMe, the last of the per-operation handlers.
        ''' </summary>
        Private Sub OnRegisterTellMeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterTellMeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterTellMeCompleted(Me, New RegisterTellMeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Exposes the base cancellation under this class. The pending call whose userState matches
        ''' the argument is aborted, and its Completed event still fires, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base unchanged; this class keeps no per-call state of its own to
            ' clean up.
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Decides whether an address counts as a local development endpoint for the
        ''' default-credentials rule used by the constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' Nothing and String.Empty return False before any parsing is tried.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' which propagates to the constructor or Url setter that called this method.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or a localhost address on a port below 1024, counts as not local.
            Return false
        End Function
    End Class

End Namespace
