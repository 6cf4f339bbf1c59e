' Wraps a remote SOAP service as a client class with 37 operations. Each operation has a blocking
' function that calls Invoke and casts the first returned value, plus two Async overloads that
' call InvokeAsync and report back through a typed Completed event. Every operation sends the
' AuthSoapHdValue header, so whatever AuthSoapHd object that property holds when a request goes
' out travels with it. The constructor reads the endpoint from application settings. The shadowed
' Url and UseDefaultCredentials properties share one flag, so default credentials switched on
' automatically for a local high-port endpoint are switched off again when the address moves to a
' non-local host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraMxLicenseService
    
    ''' <summary>
    ''' The binding attribute fixes the SOAP binding name and namespace that this proxy uses. The
    ''' SOAP action and namespaces on each method below must agree with the service, or the server
    ''' will not match the request. DebuggerStepThrough makes the debugger step over these members
    ''' instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for AuthSoapHdValue. It stays Nothing until a caller assigns it, and the
        ''' SOAP header handling of every operation reads it through the property when a request is
        ''' built.
        ''' </summary>
        Private AuthSoapHdValueField As AuthSoapHd
        
        ''' <summary>
        ''' Completion callback for HelloWorldAsync. It stays Nothing until the first async call
        ''' creates it, and every later HelloWorld async call on this instance reuses the same
        ''' delegate instead of allocating a new one.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created on the first GetLicenseOwnerAsync call. It routes the finished call, whose
        ''' result is a CLS_ClientInfo, into OnGetLicenseOwnerOperationCompleted.
        ''' </summary>
        Private GetLicenseOwnerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached delegate for CreateProjectAsync. It exists only after the first async
        ''' CreateProject call and then lasts for the life of the proxy.
        ''' </summary>
        Private CreateProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for UpdateProjectVersionAsync, filled lazily like the others so repeated
        ''' version updates share one delegate.
        ''' </summary>
        Private UpdateProjectVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily created callback that carries a finished GetProjects call, with its
        ''' CLS_ProjectInfo array result, to the private handler.
        ''' </summary>
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for GetLicenseAsync. While it is Nothing, no async GetLicense call has
        ''' been started on this instance yet.
        ''' </summary>
        Private GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for CanCreateNewProjectAsync, whose completion carries a Boolean result.
        ''' </summary>
        Private CanCreateNewProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for VerifyLicenseExpirationAsync, whose completion carries a String
        ''' result.
        ''' </summary>
        Private VerifyLicenseExpirationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached delegate for SaveSecurityInfoAsync, the operation with the longest parameter list
        ''' in this class (five values plus userState).
        ''' </summary>
        Private SaveSecurityInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached delegate for RecoverSecurityCodeAsync, built on first use.
        ''' </summary>
        Private RecoverSecurityCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetMinetraConnectionInfoAsync, an operation that takes no parameters
        ''' and returns a CLS_ServerInfo.
        ''' </summary>
        Private GetMinetraConnectionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetDatabaseUseAsync, whose completion carries an Integer.
        ''' </summary>
        Private GetDatabaseUseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for DeleteProjectAsync, whose completion carries a Boolean.
        ''' </summary>
        Private DeleteProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetProjectAsync, which looks a project up by Integer ProjectId.
        ''' </summary>
        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetProjectByCodeAsync, which looks a project up by two strings instead
        ''' of an id.
        ''' </summary>
        Private GetProjectByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for LoadBlacklistAsync, a parameterless operation returning an Integer.
        ''' </summary>
        Private LoadBlacklistOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for LoadBlacklistIndividualAsync. It is kept separate from the
        ''' LoadBlacklist slot so that each operation raises its own event.
        ''' </summary>
        Private LoadBlacklistIndividualOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for ExistsRFCAsync, whose completion carries an Integer.
        ''' </summary>
        Private ExistsRFCOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for ListasRFCAsync, whose completion carries a String array.
        ''' </summary>
        Private ListasRFCOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for CreateDemoLicenseAsync, which sends a CLS_ClientInfo and receives a
        ''' CLS_LicenseInfo.
        ''' </summary>
        Private CreateDemoLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetSatelliteSerialKeyAsync, whose completion carries one
        ''' CLS_SatelliteSerialKeyInfo.
        ''' </summary>
        Private GetSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for RegisterSatelliteAsync, whose completion carries a Long.
        ''' </summary>
        Private RegisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for UnregisterSatelliteAsync, whose completion carries a Boolean.
        ''' </summary>
        Private UnregisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for SatelliteSerialIsValidForRegisterAsync, whose completion carries a
        ''' String rather than a Boolean.
        ''' </summary>
        Private SatelliteSerialIsValidForRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for RegisterSatelliteSerialKeyAsync, the three-parameter satellite
        ''' operation.
        ''' </summary>
        Private RegisterSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetProjectSerialKeyAsync, whose completion carries an array of
        ''' CLS_SatelliteSerialKeyInfo.
        ''' </summary>
        Private GetProjectSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetTrainingSatellitesAsync, a parameterless operation returning an
        ''' array.
        ''' </summary>
        Private GetTrainingSatellitesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for CreateTrainingProjectAsync, whose completion carries an Integer.
        ''' </summary>
        Private CreateTrainingProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetObtenerVersionAsync, whose completion carries a DataTable.
        ''' </summary>
        Private GetObtenerVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetVersionByLicenseAndProjectAsync, whose completion also carries a
        ''' DataTable.
        ''' </summary>
        Private GetVersionByLicenseAndProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetObtenerUrlDescargaAsync, whose completion carries a String.
        ''' </summary>
        Private GetObtenerUrlDescargaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetFoliosLicenseAsync, whose completion carries an Integer.
        ''' </summary>
        Private GetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for SetFoliosLicenseAsync, which sends a CLS_FoliosControlInfo and
        ''' receives a String.
        ''' </summary>
        Private SetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetFoliosDescargadosAsync, whose completion carries a DataTable.
        ''' </summary>
        Private GetFoliosDescargadosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for SaveInfoCambioCFDI33Async, whose completion carries an Integer.
        ''' </summary>
        Private SaveInfoCambioCFDI33OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for GetTellMeProjectsAsync, whose completion carries an array of
        ''' CLS_ProjectTellMeInfo.
        ''' </summary>
        Private GetTellMeProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback slot for RegisterTellMeAsync, the last of the 37 operations.
        ''' </summary>
        Private RegisterTellMeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically because the
        ''' configured endpoint is local on a high port. An explicit assignment through the shadowed
        ''' UseDefaultCredentials, or a non-local endpoint at construction, makes it True. Once
        ''' True, the Url setter leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor prepares the SOAP client state before the endpoint and
            ' credential choices below are applied to it.
            MyBase.New
            ' This assignment goes through the shadowed Url setter, not straight to the base. The
            ' address comes from the application settings, so pointing the proxy elsewhere means
            ' changing that setting or assigning Url afterwards.
            Me.Url = My.MySettings.Default.PrivoRia_MinetraLicenseService_Service
            ' Example: a setting naming localhost on port 8080 takes this branch. The same host on
            ' port 80, or any other host name, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property also sets
                ' useDefaultCredentialsSetExplicitly to True as a side effect, which the next line
                ' undoes.
                Me.UseDefaultCredentials = true
                ' Resetting the flag marks these credentials as automatic, so a later move of Url
                ' to a non-local address switches them off again. Without this line they would
                ' stay on when talking to the remote server.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as an explicit choice. After this, changing Url
                ' never alters UseDefaultCredentials on its own, even if the new address is local.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The property name must stay AuthSoapHdValue, because every operation's SoapHeader
        ''' attribute refers to it by that exact string. All calls on this instance, from any
        ''' thread, read the same header object.
        ''' </summary>
        Public Property AuthSoapHdValue() As AuthSoapHd
            Get
                Return Me.AuthSoapHdValueField
            End Get
            Set
                ' Accepts any value without checks, Nothing included. A replacement affects every
                ' request built after this point, including async calls started later.
                Me.AuthSoapHdValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property shadows the base Url rather than overriding it. The credential logic below
        ''' therefore runs only when the proxy is used through a Service-typed reference. Code
        ''' holding it as SoapHttpClientProtocol sets the base property directly and skips the
        ''' check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reads straight from the base, so the getter has no side effects.
                Return MyBase.Url
            End Get
            Set
                ' Three conditions must all hold: the current address is local, the credentials
                ' were switched on automatically, and the new address is not local. Example:
                ' moving from localhost port 8080 to a remote host turns credentials off, while
                ' moving between two localhost high ports keeps them. AndAlso short-circuits, so
                ' the new value is parsed only when the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property and bypasses the shadowed setter, so
                    ' useDefaultCredentialsSetExplicitly stays False. Moving back to a local
                    ' address later does not switch the credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads the old address from MyBase.Url, so it must run before
                ' this assignment. Reversing the two would compare the new address with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any explicit assignment records the choice in
        ''' useDefaultCredentialsSetExplicitly, which the Url setter consults.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is set first, then the flag. From now on the Url setter never
                ' changes credentials for the life of this instance, because nothing else sets the
                ' flag back to False.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLicenseOwnerCompleted As GetLicenseOwnerCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateProjectCompleted As CreateProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateProjectVersionCompleted As UpdateProjectVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLicenseCompleted As GetLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event CanCreateNewProjectCompleted As CanCreateNewProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event VerifyLicenseExpirationCompleted As VerifyLicenseExpirationCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveSecurityInfoCompleted As SaveSecurityInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event RecoverSecurityCodeCompleted As RecoverSecurityCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetMinetraConnectionInfoCompleted As GetMinetraConnectionInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatabaseUseCompleted As GetDatabaseUseCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteProjectCompleted As DeleteProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectCompleted As GetProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectByCodeCompleted As GetProjectByCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadBlacklistCompleted As LoadBlacklistCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadBlacklistIndividualCompleted As LoadBlacklistIndividualCompletedEventHandler
        
        '''<remarks/>
        Public Event ExistsRFCCompleted As ExistsRFCCompletedEventHandler
        
        '''<remarks/>
        Public Event ListasRFCCompleted As ListasRFCCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateDemoLicenseCompleted As CreateDemoLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSatelliteSerialKeyCompleted As GetSatelliteSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterSatelliteCompleted As RegisterSatelliteCompletedEventHandler
        
        '''<remarks/>
        Public Event UnregisterSatelliteCompleted As UnregisterSatelliteCompletedEventHandler
        
        '''<remarks/>
        Public Event SatelliteSerialIsValidForRegisterCompleted As SatelliteSerialIsValidForRegisterCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterSatelliteSerialKeyCompleted As RegisterSatelliteSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectSerialKeyCompleted As GetProjectSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTrainingSatellitesCompleted As GetTrainingSatellitesCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateTrainingProjectCompleted As CreateTrainingProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetObtenerVersionCompleted As GetObtenerVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersionByLicenseAndProjectCompleted As GetVersionByLicenseAndProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetObtenerUrlDescargaCompleted As GetObtenerUrlDescargaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFoliosLicenseCompleted As GetFoliosLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event SetFoliosLicenseCompleted As SetFoliosLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFoliosDescargadosCompleted As GetFoliosDescargadosCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveInfoCambioCFDI33Completed As SaveInfoCambioCFDI33CompletedEventHandler
        
        '''<remarks/>
        Public Event GetTellMeProjectsCompleted As GetTellMeProjectsCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterTellMeCompleted As RegisterTellMeCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke finds this method's SOAP attributes by the name string and serializes the
            ' empty parameter array as the wrapped request. It blocks until the reply arrives and
            ' returns the deserialized values with the return value at index 0. A SOAP fault or
            ' transport failure surfaces here as an exception.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' If the reply holds no value, results(0) is Nothing and CType passes Nothing through
            ' instead of failing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' Forwards with userState Nothing, so the completion event reports UserState Nothing
            ' and overlapping HelloWorld calls cannot be told apart by their state.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Lazy creation: the delegate is built once per instance on first use and reused by
            ' every later call.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' The name string must match the blocking method's name exactly, because InvokeAsync
            ' reads the same SOAP metadata as Invoke. The callback is posted through the
            ' synchronization context captured when the call started, so a call made on a UI
            ' thread completes on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs as a plain Object and turns it into
        ''' the typed HelloWorldCompleted event.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing field Visual Basic creates for the
            ' event. Testing it avoids building event args when no handler is attached, and in
            ' that case the result is simply dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The object passed to this callback by InvokeAsync is the base class's completion
                ' args, so this cast matches what the callback is handed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed on unchanged. On this path a
                ' server fault or transport failure arrives in Error rather than being thrown.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicenseOwner", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseOwner(ByVal LicenseId As Integer) As CLS_ClientInfo
            ' New Object(0) declares upper bound 0, so the array holds exactly one element:
            ' LicenseId, boxed as an Integer and written as the only child of the wrapped request.
            Dim results() As Object = Me.Invoke("GetLicenseOwner", New Object(0) {LicenseId})
            ' The serializer has already built the CLS_ClientInfo before this cast, so the cast
            ' only checks the type. An absent value casts to Nothing, which callers should test
            ' before use.
            Return CType(results(0),CLS_ClientInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer)
            ' Starts the call with no userState. The GetLicenseOwnerCompleted event then carries
            ' Nothing as its state.
            Me.GetLicenseOwnerAsync(LicenseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            ' Both async overloads end up here, so this is the only place that creates the
            ' GetLicenseOwner callback.
            If (Me.GetLicenseOwnerOperationCompleted Is Nothing) Then
                Me.GetLicenseOwnerOperationCompleted = AddressOf Me.OnGetLicenseOwnerOperationCompleted
            End If
            ' Sends the same single-element array as the blocking call, so both paths produce
            ' identical SOAP messages.
            Me.InvokeAsync("GetLicenseOwner", New Object(0) {LicenseId}, Me.GetLicenseOwnerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOwnerOperationCompleted(ByVal arg As Object)
            ' When nobody has subscribed to GetLicenseOwnerCompleted, the finished call is
            ' ignored, including any error it carries.
            If (Not (Me.GetLicenseOwnerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler does no conversion itself. Subscribers read the CLS_ClientInfo, or
                ' the error, from the event args.
                RaiseEvent GetLicenseOwnerCompleted(Me, New GetLicenseOwnerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' The whole CLS_ProjectInfo object travels as one parameter, so what reaches the
            ' server is whatever that type exposes to XML serialization.
            Dim results() As Object = Me.Invoke("CreateProject", New Object(0) {ProjectInfo})
            ' CType unboxes the Integer the service returned. If results(0) were Nothing, Visual
            ' Basic would yield 0 here instead of throwing.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            ' The one-argument overload leaves userState Nothing. Use the two-argument overload to
            ' match completions to requests.
            Me.CreateProjectAsync(ProjectInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.CreateProjectOperationCompleted Is Nothing) Then
                ' Binds the private handler once. Later CreateProjectAsync calls reuse it even
                ' while earlier calls are still running.
                Me.CreateProjectOperationCompleted = AddressOf Me.OnCreateProjectOperationCompleted
            End If
            ' Several CreateProject calls may be in flight at once, and each one completes through
            ' the same cached callback with its own userState.
            Me.InvokeAsync("CreateProject", New Object(0) {ProjectInfo}, Me.CreateProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateProjectOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field: no subscribers means no event args are
            ' allocated.
            If (Not (Me.CreateProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result is not unpacked here. It stays inside Results until a
                ' subscriber reads it from the CreateProjectCompletedEventArgs.
                RaiseEvent CreateProjectCompleted(Me, New CreateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProjectVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
            ' New Object(1) holds two elements in declaration order, ProjectId then
            ' ProductVersion. The serializer maps array positions to this function's parameters,
            ' so swapping them would send each value under the wrong element.
            Dim results() As Object = Me.Invoke("UpdateProjectVersion", New Object(1) {ProjectId, ProductVersion})
            ' Unboxes the Boolean reply. Nothing would become False under Visual Basic conversion
            ' rules.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String)
            ' Forwards the same pair with a Nothing userState to the three-argument overload.
            Me.UpdateProjectVersionAsync(ProjectId, ProductVersion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String, ByVal userState As Object)
            ' First-use creation of the callback, shared by all later UpdateProjectVersion async
            ' calls.
            If (Me.UpdateProjectVersionOperationCompleted Is Nothing) Then
                Me.UpdateProjectVersionOperationCompleted = AddressOf Me.OnUpdateProjectVersionOperationCompleted
            End If
            ' Keeps the same ProjectId, ProductVersion order as the blocking call.
            Me.InvokeAsync("UpdateProjectVersion", New Object(1) {ProjectId, ProductVersion}, Me.UpdateProjectVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateProjectVersionOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when UpdateProjectVersionCompleted has no handlers.
            If (Not (Me.UpdateProjectVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data in the operation's own args type before raising
                ' the event.
                RaiseEvent UpdateProjectVersionCompleted(Me, New UpdateProjectVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal SerialKey As String) As CLS_ProjectInfo()
            ' SerialKey is the only parameter. A Nothing string is still placed in the array, and
            ' the serializer decides how it appears on the wire.
            Dim results() As Object = Me.Invoke("GetProjects", New Object(0) {SerialKey})
            ' Returns the deserialized array as is. Callers should check for Nothing and for zero
            ' length before indexing it.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String)
            ' Starts GetProjects without a userState.
            Me.GetProjectsAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                ' Creates the GetProjects callback on first use.
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            ' One-element request array, same as in the blocking GetProjects.
            Me.InvokeAsync("GetProjects", New Object(0) {SerialKey}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            ' When GetProjectsCompleted has no handlers, the finished call produces nothing.
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results to GetProjectsCompletedEventArgs, which holds the
                ' CLS_ProjectInfo array for subscribers.
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
            ' Sends the serial key as the only request value.
            Dim results() As Object = Me.Invoke("GetLicense", New Object(0) {SerialKey})
            ' The reply arrives as a CLS_LicenseInfo object. Test it for Nothing before reading
            ' its members.
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String)
            ' Delegates to the two-argument overload with userState Nothing.
            Me.GetLicenseAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String, ByVal userState As Object)
            ' The GetLicense callback is created once, on the first async call.
            If (Me.GetLicenseOperationCompleted Is Nothing) Then
                Me.GetLicenseOperationCompleted = AddressOf Me.OnGetLicenseOperationCompleted
            End If
            ' Same payload as the blocking GetLicense, but it returns at once and reports through
            ' GetLicenseCompleted.
            Me.InvokeAsync("GetLicense", New Object(0) {SerialKey}, Me.GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOperationCompleted(ByVal arg As Object)
            ' No subscribers means the finished GetLicense call is discarded.
            If (Not (Me.GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the completion data, error and cancellation state included, to
                ' GetLicenseCompleted subscribers.
                RaiseEvent GetLicenseCompleted(Me, New GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CanCreateNewProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
            ' Asks the service about a single serial key. The Boolean answer is decided remotely,
            ' not in this class.
            Dim results() As Object = Me.Invoke("CanCreateNewProject", New Object(0) {SerialKey})
            ' Unboxes the Boolean. An absent value converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String)
            ' Starts CanCreateNewProject with no userState.
            Me.CanCreateNewProjectAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CanCreateNewProjectOperationCompleted Is Nothing) Then
                Me.CanCreateNewProjectOperationCompleted = AddressOf Me.OnCanCreateNewProjectOperationCompleted
            End If
            ' Same one-element array as the blocking call.
            Me.InvokeAsync("CanCreateNewProject", New Object(0) {SerialKey}, Me.CanCreateNewProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCanCreateNewProjectOperationCompleted(ByVal arg As Object)
            ' Raises nothing when CanCreateNewProjectCompleted has no subscribers.
            If (Not (Me.CanCreateNewProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer stays inside Results until a subscriber reads it from the
                ' event args.
                RaiseEvent CanCreateNewProjectCompleted(Me, New CanCreateNewProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerifyLicenseExpiration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function VerifyLicenseExpiration(ByVal SerialKey As String) As String
            ' Only the serial key is sent.
            Dim results() As Object = Me.Invoke("VerifyLicenseExpiration", New Object(0) {SerialKey})
            ' The result is plain text. This proxy does not parse it into a date or status, so
            ' callers interpret the string themselves.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String)
            ' Starts the expiration check without a userState.
            Me.VerifyLicenseExpirationAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String, ByVal userState As Object)
            ' First-use creation of the VerifyLicenseExpiration callback.
            If (Me.VerifyLicenseExpirationOperationCompleted Is Nothing) Then
                Me.VerifyLicenseExpirationOperationCompleted = AddressOf Me.OnVerifyLicenseExpirationOperationCompleted
            End If
            ' Sends the same single value as the blocking call.
            Me.InvokeAsync("VerifyLicenseExpiration", New Object(0) {SerialKey}, Me.VerifyLicenseExpirationOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyLicenseExpirationOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field before building args.
            If (Not (Me.VerifyLicenseExpirationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises VerifyLicenseExpirationCompleted with the String result still inside
                ' Results.
                RaiseEvent VerifyLicenseExpirationCompleted(Me, New VerifyLicenseExpirationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveSecurityInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
            ' New Object(4) holds five elements in this exact order: LicenseId, SecurityCode,
            ' Email, SecretQuestion, SecretAnswer. The values are serialized into the request as
            ' given, with no checking or transformation here.
            Dim results() As Object = Me.Invoke("SaveSecurityInfo", New Object(4) {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer})
            ' Unboxes the Boolean reply from the save operation.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String)
            ' Passes all five values through unchanged and adds a Nothing userState.
            Me.SaveSecurityInfoAsync(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String, ByVal userState As Object)
            ' Creates the SaveSecurityInfo callback once per instance.
            If (Me.SaveSecurityInfoOperationCompleted Is Nothing) Then
                Me.SaveSecurityInfoOperationCompleted = AddressOf Me.OnSaveSecurityInfoOperationCompleted
            End If
            ' New Object() with no bound takes its length from the initializer, five elements in
            ' the same order as the blocking call.
            Me.InvokeAsync("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer}, Me.SaveSecurityInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSecurityInfoOperationCompleted(ByVal arg As Object)
            ' No handler attached means the outcome of the async save is not reported anywhere.
            If (Not (Me.SaveSecurityInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers receive the Boolean, or the exception in Error, through
                ' SaveSecurityInfoCompletedEventArgs.
                RaiseEvent SaveSecurityInfoCompleted(Me, New SaveSecurityInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecoverSecurityCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
            ' Sends only the LicenseId. Any further effects of the recovery happen on the server.
            Dim results() As Object = Me.Invoke("RecoverSecurityCode", New Object(0) {LicenseId})
            ' Unboxes the Boolean reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer)
            ' Starts the recovery without a userState.
            Me.RecoverSecurityCodeAsync(LicenseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.RecoverSecurityCodeOperationCompleted Is Nothing) Then
                Me.RecoverSecurityCodeOperationCompleted = AddressOf Me.OnRecoverSecurityCodeOperationCompleted
            End If
            ' Same single LicenseId as the blocking call.
            Me.InvokeAsync("RecoverSecurityCode", New Object(0) {LicenseId}, Me.RecoverSecurityCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecoverSecurityCodeOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work.
            If (Not (Me.RecoverSecurityCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the completion data to RecoverSecurityCodeCompleted subscribers.
                RaiseEvent RecoverSecurityCodeCompleted(Me, New RecoverSecurityCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMinetraConnectionInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetMinetraConnectionInfo() As CLS_ServerInfo
            ' New Object(-1) {} is an empty array, so the request body is just the wrapped
            ' operation element plus the SOAP header.
            Dim results() As Object = Me.Invoke("GetMinetraConnectionInfo", New Object(-1) {})
            ' Returns the deserialized CLS_ServerInfo, which may be Nothing if the reply holds no
            ' value.
            Return CType(results(0),CLS_ServerInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMinetraConnectionInfoAsync()
            ' The parameterless overload forwards Nothing as userState.
            Me.GetMinetraConnectionInfoAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMinetraConnectionInfoAsync(ByVal userState As Object)
            If (Me.GetMinetraConnectionInfoOperationCompleted Is Nothing) Then
                Me.GetMinetraConnectionInfoOperationCompleted = AddressOf Me.OnGetMinetraConnectionInfoOperationCompleted
            End If
            ' The async form also sends an empty parameter array.
            Me.InvokeAsync("GetMinetraConnectionInfo", New Object(-1) {}, Me.GetMinetraConnectionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMinetraConnectionInfoOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.GetMinetraConnectionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The CLS_ServerInfo stays inside Results until subscribers read it from the event
                ' args.
                RaiseEvent GetMinetraConnectionInfoCompleted(Me, New GetMinetraConnectionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDatabaseUse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetDatabaseUse(ByVal ProjectId As Integer) As Integer
            ' Sends the project id as the only value.
            Dim results() As Object = Me.Invoke("GetDatabaseUse", New Object(0) {ProjectId})
            ' Unboxes the Integer result. Its units and meaning come from the service.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer)
            ' Starts GetDatabaseUse with no userState.
            Me.GetDatabaseUseAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetDatabaseUseOperationCompleted Is Nothing) Then
                Me.GetDatabaseUseOperationCompleted = AddressOf Me.OnGetDatabaseUseOperationCompleted
            End If
            ' Same single ProjectId as the blocking call.
            Me.InvokeAsync("GetDatabaseUse", New Object(0) {ProjectId}, Me.GetDatabaseUseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatabaseUseOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens.
            If (Not (Me.GetDatabaseUseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetDatabaseUseCompleted with the raw completion data.
                RaiseEvent GetDatabaseUseCompleted(Me, New GetDatabaseUseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            ' Sends only the ProjectId. Whatever the deletion removes is decided remotely.
            Dim results() As Object = Me.Invoke("DeleteProject", New Object(0) {ProjectId})
            ' Unboxes the Boolean reply. Nothing would become False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer)
            ' Starts the deletion with no userState.
            Me.DeleteProjectAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.DeleteProjectOperationCompleted Is Nothing) Then
                Me.DeleteProjectOperationCompleted = AddressOf Me.OnDeleteProjectOperationCompleted
            End If
            ' Same single ProjectId as the blocking call.
            Me.InvokeAsync("DeleteProject", New Object(0) {ProjectId}, Me.DeleteProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProjectOperationCompleted(ByVal arg As Object)
            ' When DeleteProjectCompleted has no handlers, the result of the async deletion goes
            ' unobserved.
            If (Not (Me.DeleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards success, error or cancellation to DeleteProjectCompleted subscribers.
                RaiseEvent DeleteProjectCompleted(Me, New DeleteProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' Fetches one project by its Integer id.
            Dim results() As Object = Me.Invoke("GetProject", New Object(0) {ProjectId})
            ' Returns the deserialized CLS_ProjectInfo. Check for Nothing before use.
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer)
            ' Forwards with a Nothing userState.
            Me.GetProjectAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectOperationCompleted Is Nothing) Then
                Me.GetProjectOperationCompleted = AddressOf Me.OnGetProjectOperationCompleted
            End If
            ' Same one-element array as the blocking GetProject.
            Me.InvokeAsync("GetProject", New Object(0) {ProjectId}, Me.GetProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.GetProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetProjectCompleted with the completion data unchanged.
                RaiseEvent GetProjectCompleted(Me, New GetProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectByCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectByCode(ByVal SerialKey As String, ByVal ProjectCode As String) As CLS_ProjectInfo
            ' Two strings in order, SerialKey then ProjectCode. Unlike GetProject, this lookup
            ' sends no numeric id.
            Dim results() As Object = Me.Invoke("GetProjectByCode", New Object(1) {SerialKey, ProjectCode})
            ' The result is the same CLS_ProjectInfo type that GetProject returns.
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String)
            ' Adds a Nothing userState and forwards both strings.
            Me.GetProjectByCodeAsync(SerialKey, ProjectCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String, ByVal userState As Object)
            ' Creates the GetProjectByCode callback once.
            If (Me.GetProjectByCodeOperationCompleted Is Nothing) Then
                Me.GetProjectByCodeOperationCompleted = AddressOf Me.OnGetProjectByCodeOperationCompleted
            End If
            ' Uses an unbounded array literal holding the same two strings in the same order as
            ' the blocking call.
            Me.InvokeAsync("GetProjectByCode", New Object() {SerialKey, ProjectCode}, Me.GetProjectByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectByCodeOperationCompleted(ByVal arg As Object)
            ' No handlers, no event.
            If (Not (Me.GetProjectByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetProjectByCodeCompleted with the raw completion data.
                RaiseEvent GetProjectByCodeCompleted(Me, New GetProjectByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadBlacklist() As Integer
            ' Takes no parameters, so the request carries only the header and the empty wrapper
            ' element.
            Dim results() As Object = Me.Invoke("LoadBlacklist", New Object(-1) {})
            ' Unboxes the Integer the service returns.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadBlacklistAsync()
            ' Starts LoadBlacklist without a userState.
            Me.LoadBlacklistAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadBlacklistAsync(ByVal userState As Object)
            If (Me.LoadBlacklistOperationCompleted Is Nothing) Then
                Me.LoadBlacklistOperationCompleted = AddressOf Me.OnLoadBlacklistOperationCompleted
            End If
            ' Empty parameter array, same as the blocking call.
            Me.InvokeAsync("LoadBlacklist", New Object(-1) {}, Me.LoadBlacklistOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadBlacklistOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody is subscribed.
            If (Not (Me.LoadBlacklistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the Integer result, or the error, to LoadBlacklistCompleted
                ' subscribers.
                RaiseEvent LoadBlacklistCompleted(Me, New LoadBlacklistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklistIndividual", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadBlacklistIndividual() As Integer
            ' Also parameterless. It is a separate remote operation from LoadBlacklist, with its
            ' own SOAP action and its own event.
            Dim results() As Object = Me.Invoke("LoadBlacklistIndividual", New Object(-1) {})
            ' Unboxes the Integer reply.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadBlacklistIndividualAsync()
            ' Starts LoadBlacklistIndividual without a userState.
            Me.LoadBlacklistIndividualAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadBlacklistIndividualAsync(ByVal userState As Object)
            If (Me.LoadBlacklistIndividualOperationCompleted Is Nothing) Then
                Me.LoadBlacklistIndividualOperationCompleted = AddressOf Me.OnLoadBlacklistIndividualOperationCompleted
            End If
            ' Empty parameter array, same as the blocking call.
            Me.InvokeAsync("LoadBlacklistIndividual", New Object(-1) {}, Me.LoadBlacklistIndividualOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadBlacklistIndividualOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.LoadBlacklistIndividualCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadBlacklistIndividualCompleted, not LoadBlacklistCompleted, so handlers
                ' for the two operations never see each other's results.
                RaiseEvent LoadBlacklistIndividualCompleted(Me, New LoadBlacklistIndividualCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExistsRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function ExistsRFC(ByVal RFC As String) As Integer
            ' The RFC string is sent exactly as given. This proxy does no trimming or case change.
            Dim results() As Object = Me.Invoke("ExistsRFC", New Object(0) {RFC})
            ' Returns an Integer rather than a Boolean, so callers compare it against whatever
            ' values the service defines.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String)
            ' Starts ExistsRFC without a userState.
            Me.ExistsRFCAsync(RFC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ExistsRFCOperationCompleted Is Nothing) Then
                Me.ExistsRFCOperationCompleted = AddressOf Me.OnExistsRFCOperationCompleted
            End If
            ' Same single RFC string as the blocking call.
            Me.InvokeAsync("ExistsRFC", New Object(0) {RFC}, Me.ExistsRFCOperationCompleted, userState)
        End Sub
        
        Private Sub OnExistsRFCOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.ExistsRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises ExistsRFCCompleted with the raw completion data.
                RaiseEvent ExistsRFCCompleted(Me, New ExistsRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListasRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListasRFC(ByVal RFC As String) As String()
            ' Sends the same single RFC string as ExistsRFC.
            Dim results() As Object = Me.Invoke("ListasRFC", New Object(0) {RFC})
            ' Returns a String array. Check for Nothing and zero length before indexing.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ListasRFCAsync(ByVal RFC As String)
            ' Forwards with a Nothing userState.
            Me.ListasRFCAsync(RFC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ListasRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ListasRFCOperationCompleted Is Nothing) Then
                Me.ListasRFCOperationCompleted = AddressOf Me.OnListasRFCOperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("ListasRFC", New Object(0) {RFC}, Me.ListasRFCOperationCompleted, userState)
        End Sub
        
        Private Sub OnListasRFCOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.ListasRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises ListasRFCCompleted with the string array still inside Results.
                RaiseEvent ListasRFCCompleted(Me, New ListasRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateDemoLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateDemoLicense(ByVal ClientInfo As CLS_ClientInfo) As CLS_LicenseInfo
            ' Sends a whole CLS_ClientInfo object, the same type GetLicenseOwner returns, as the
            ' single parameter.
            Dim results() As Object = Me.Invoke("CreateDemoLicense", New Object(0) {ClientInfo})
            ' Returns the new license as a CLS_LicenseInfo, or Nothing if the reply holds no
            ' value.
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo)
            ' Starts the demo-license request with no userState.
            Me.CreateDemoLicenseAsync(ClientInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo, ByVal userState As Object)
            If (Me.CreateDemoLicenseOperationCompleted Is Nothing) Then
                Me.CreateDemoLicenseOperationCompleted = AddressOf Me.OnCreateDemoLicenseOperationCompleted
            End If
            ' Same single ClientInfo element as the blocking call.
            Me.InvokeAsync("CreateDemoLicense", New Object(0) {ClientInfo}, Me.CreateDemoLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateDemoLicenseOperationCompleted(ByVal arg As Object)
            ' Skips raising when no one listens. The created license is then not reported to the
            ' caller.
            If (Not (Me.CreateDemoLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the CLS_LicenseInfo, or the error, to CreateDemoLicenseCompleted
                ' subscribers.
                RaiseEvent CreateDemoLicenseCompleted(Me, New CreateDemoLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
            ' Order is ProgramCode then SerialKey, the reverse of GetProjectByCode where SerialKey
            ' comes first, so keep each array aligned with its own function signature.
            Dim results() As Object = Me.Invoke("GetSatelliteSerialKey", New Object(1) {ProgramCode, SerialKey})
            ' Returns a single CLS_SatelliteSerialKeyInfo. GetProjectSerialKey returns an array of
            ' the same type.
            Return CType(results(0),CLS_SatelliteSerialKeyInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            ' Forwards both strings and a Nothing userState.
            Me.GetSatelliteSerialKeyAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.GetSatelliteSerialKeyOperationCompleted = AddressOf Me.OnGetSatelliteSerialKeyOperationCompleted
            End If
            ' Unbounded array literal in the same ProgramCode, SerialKey order.
            Me.InvokeAsync("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey}, Me.GetSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.GetSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSatelliteSerialKeyCompleted with the raw completion data.
                RaiseEvent GetSatelliteSerialKeyCompleted(Me, New GetSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Long
            ' ProjectId is a Decimal here, unlike the Integer ProjectId of most other operations.
            ' It is serialized with its declared Decimal type, so callers convert Integer ids
            ' first.
            Dim results() As Object = Me.Invoke("RegisterSatellite", New Object(1) {ProjectId, ProgramCode})
            ' Unboxes a Long, not an Integer. Casting the result to Integer at the call site could
            ' overflow for values above Integer.MaxValue.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            ' Forwards the Decimal id and program code with a Nothing userState.
            Me.RegisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            ' Creates the RegisterSatellite callback on first use.
            If (Me.RegisterSatelliteOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteOperationCompleted = AddressOf Me.OnRegisterSatelliteOperationCompleted
            End If
            ' Same two elements as the blocking call, Decimal ProjectId first.
            Me.InvokeAsync("RegisterSatellite", New Object() {ProjectId, ProgramCode}, Me.RegisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.RegisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RegisterSatelliteCompleted with the Long still inside Results.
                RaiseEvent RegisterSatelliteCompleted(Me, New RegisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UnregisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Boolean
            ' Takes the same Decimal ProjectId and ProgramCode pair as RegisterSatellite, in the
            ' same order.
            Dim results() As Object = Me.Invoke("UnregisterSatellite", New Object(1) {ProjectId, ProgramCode})
            ' Unboxes the Boolean reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            ' Forwards with a Nothing userState.
            Me.UnregisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.UnregisterSatelliteOperationCompleted Is Nothing) Then
                Me.UnregisterSatelliteOperationCompleted = AddressOf Me.OnUnregisterSatelliteOperationCompleted
            End If
            ' Same Decimal, String pair as the blocking call.
            Me.InvokeAsync("UnregisterSatellite", New Object() {ProjectId, ProgramCode}, Me.UnregisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnregisterSatelliteOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.UnregisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises UnregisterSatelliteCompleted with the raw completion data.
                RaiseEvent UnregisterSatelliteCompleted(Me, New UnregisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SatelliteSerialIsValidForRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SatelliteSerialIsValidForRegister(ByVal ProgramCode As String, ByVal SerialKey As String) As String
            ' ProgramCode then SerialKey, the same order as GetSatelliteSerialKey.
            Dim results() As Object = Me.Invoke("SatelliteSerialIsValidForRegister", New Object(1) {ProgramCode, SerialKey})
            ' Despite the yes-or-no style name, the result is a String, which is passed back
            ' unparsed.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            ' Forwards both strings with a Nothing userState.
            Me.SatelliteSerialIsValidForRegisterAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.SatelliteSerialIsValidForRegisterOperationCompleted Is Nothing) Then
                Me.SatelliteSerialIsValidForRegisterOperationCompleted = AddressOf Me.OnSatelliteSerialIsValidForRegisterOperationCompleted
            End If
            ' Same two-element order as the blocking call.
            Me.InvokeAsync("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey}, Me.SatelliteSerialIsValidForRegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnSatelliteSerialIsValidForRegisterOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody is subscribed.
            If (Not (Me.SatelliteSerialIsValidForRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises SatelliteSerialIsValidForRegisterCompleted with the String result inside
                ' Results.
                RaiseEvent SatelliteSerialIsValidForRegisterCompleted(Me, New SatelliteSerialIsValidForRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            ' New Object(2) holds three elements: an Integer ProjectId, then ProgramCode, then
            ' SerialKey. The id here is an Integer, unlike the Decimal id of RegisterSatellite.
            Dim results() As Object = Me.Invoke("RegisterSatelliteSerialKey", New Object(2) {ProjectId, ProgramCode, SerialKey})
            ' Unboxes the Boolean reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String)
            ' Forwards all three values with a Nothing userState.
            Me.RegisterSatelliteSerialKeyAsync(ProjectId, ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            ' Creates the RegisterSatelliteSerialKey callback once.
            If (Me.RegisterSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteSerialKeyOperationCompleted = AddressOf Me.OnRegisterSatelliteSerialKeyOperationCompleted
            End If
            ' Unbounded array literal holding the same three values in the same order.
            Me.InvokeAsync("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey}, Me.RegisterSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.RegisterSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RegisterSatelliteSerialKeyCompleted with the raw completion data.
                RaiseEvent RegisterSatelliteSerialKeyCompleted(Me, New RegisterSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetProjectSerialKey(ByVal ProjectId As Integer) As CLS_SatelliteSerialKeyInfo()
            ' Sends an Integer ProjectId and asks for the keys tied to that project.
            Dim results() As Object = Me.Invoke("GetProjectSerialKey", New Object(0) {ProjectId})
            ' Returns an array of CLS_SatelliteSerialKeyInfo. Check for Nothing and zero length
            ' before iterating.
            Return CType(results(0),CLS_SatelliteSerialKeyInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer)
            ' Forwards with a Nothing userState.
            Me.GetProjectSerialKeyAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectSerialKeyOperationCompleted Is Nothing) Then
                Me.GetProjectSerialKeyOperationCompleted = AddressOf Me.OnGetProjectSerialKeyOperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("GetProjectSerialKey", New Object(0) {ProjectId}, Me.GetProjectSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectSerialKeyOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.GetProjectSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetProjectSerialKeyCompleted with the array inside Results.
                RaiseEvent GetProjectSerialKeyCompleted(Me, New GetProjectSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrainingSatellites", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetTrainingSatellites() As CLS_SatelliteInfo()
            ' Parameterless request with an empty argument array.
            Dim results() As Object = Me.Invoke("GetTrainingSatellites", New Object(-1) {})
            ' Returns an array of CLS_SatelliteInfo, a different element type from the serial-key
            ' arrays above.
            Return CType(results(0),CLS_SatelliteInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTrainingSatellitesAsync()
            ' Starts GetTrainingSatellites without a userState.
            Me.GetTrainingSatellitesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTrainingSatellitesAsync(ByVal userState As Object)
            If (Me.GetTrainingSatellitesOperationCompleted Is Nothing) Then
                Me.GetTrainingSatellitesOperationCompleted = AddressOf Me.OnGetTrainingSatellitesOperationCompleted
            End If
            ' Empty parameter array, same as the blocking call.
            Me.InvokeAsync("GetTrainingSatellites", New Object(-1) {}, Me.GetTrainingSatellitesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTrainingSatellitesOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.GetTrainingSatellitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetTrainingSatellitesCompleted with the raw completion data.
                RaiseEvent GetTrainingSatellitesCompleted(Me, New GetTrainingSatellitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateTrainingProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
            ' Two elements: an Integer TrainingProjectId, then SerialKey.
            Dim results() As Object = Me.Invoke("CreateTrainingProject", New Object(1) {TrainingProjectId, SerialKey})
            ' Unboxes the Integer reply. Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String)
            ' Forwards both values with a Nothing userState.
            Me.CreateTrainingProjectAsync(TrainingProjectId, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CreateTrainingProjectOperationCompleted Is Nothing) Then
                Me.CreateTrainingProjectOperationCompleted = AddressOf Me.OnCreateTrainingProjectOperationCompleted
            End If
            ' Same Integer, String order as the blocking call.
            Me.InvokeAsync("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey}, Me.CreateTrainingProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTrainingProjectOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens.
            If (Not (Me.CreateTrainingProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CreateTrainingProjectCompleted with the raw completion data.
                RaiseEvent CreateTrainingProjectCompleted(Me, New CreateTrainingProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetObtenerVersion() As System.Data.DataTable
            ' Parameterless request. The reply is deserialized into a DataTable, schema and rows
            ' together.
            Dim results() As Object = Me.Invoke("GetObtenerVersion", New Object(-1) {})
            ' The DataTable's columns are whatever the service sends. This proxy does not check
            ' their names or types.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetObtenerVersionAsync()
            ' Starts GetObtenerVersion without a userState.
            Me.GetObtenerVersionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetObtenerVersionAsync(ByVal userState As Object)
            If (Me.GetObtenerVersionOperationCompleted Is Nothing) Then
                Me.GetObtenerVersionOperationCompleted = AddressOf Me.OnGetObtenerVersionOperationCompleted
            End If
            ' Empty parameter array, same as the blocking call.
            Me.InvokeAsync("GetObtenerVersion", New Object(-1) {}, Me.GetObtenerVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObtenerVersionOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.GetObtenerVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetObtenerVersionCompleted with the DataTable inside Results.
                RaiseEvent GetObtenerVersionCompleted(Me, New GetObtenerVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersionByLicenseAndProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetVersionByLicenseAndProject(ByVal License As String, ByVal Project As String) As System.Data.DataTable
            ' Both License and Project are Strings here, while most other operations take a
            ' numeric ProjectId. Order is License then Project.
            Dim results() As Object = Me.Invoke("GetVersionByLicenseAndProject", New Object(1) {License, Project})
            ' Returns a DataTable whose shape is set by the service.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String)
            ' Forwards both strings with a Nothing userState.
            Me.GetVersionByLicenseAndProjectAsync(License, Project, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String, ByVal userState As Object)
            If (Me.GetVersionByLicenseAndProjectOperationCompleted Is Nothing) Then
                Me.GetVersionByLicenseAndProjectOperationCompleted = AddressOf Me.OnGetVersionByLicenseAndProjectOperationCompleted
            End If
            ' Same License, Project order as the blocking call.
            Me.InvokeAsync("GetVersionByLicenseAndProject", New Object() {License, Project}, Me.GetVersionByLicenseAndProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionByLicenseAndProjectOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.GetVersionByLicenseAndProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetVersionByLicenseAndProjectCompleted with the raw completion data.
                RaiseEvent GetVersionByLicenseAndProjectCompleted(Me, New GetVersionByLicenseAndProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerUrlDescarga", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetObtenerUrlDescarga(ByVal Version_Solicitada As String) As String
            ' Sends Version_Solicitada as the single value, exactly as given.
            Dim results() As Object = Me.Invoke("GetObtenerUrlDescarga", New Object(0) {Version_Solicitada})
            ' Returns the String reply unparsed. Callers treat it as text and validate it before
            ' use.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String)
            ' Forwards with a Nothing userState.
            Me.GetObtenerUrlDescargaAsync(Version_Solicitada, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String, ByVal userState As Object)
            If (Me.GetObtenerUrlDescargaOperationCompleted Is Nothing) Then
                Me.GetObtenerUrlDescargaOperationCompleted = AddressOf Me.OnGetObtenerUrlDescargaOperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("GetObtenerUrlDescarga", New Object(0) {Version_Solicitada}, Me.GetObtenerUrlDescargaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObtenerUrlDescargaOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.GetObtenerUrlDescargaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetObtenerUrlDescargaCompleted with the String inside Results.
                RaiseEvent GetObtenerUrlDescargaCompleted(Me, New GetObtenerUrlDescargaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFoliosLicense(ByVal License As String) As Integer
            ' Here License is a String, not the Integer LicenseId used by GetLicenseOwner and
            ' SaveSecurityInfo.
            Dim results() As Object = Me.Invoke("GetFoliosLicense", New Object(0) {License})
            ' Unboxes the Integer reply.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String)
            ' Forwards with a Nothing userState.
            Me.GetFoliosLicenseAsync(License, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.GetFoliosLicenseOperationCompleted = AddressOf Me.OnGetFoliosLicenseOperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("GetFoliosLicense", New Object(0) {License}, Me.GetFoliosLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFoliosLicenseOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody is subscribed.
            If (Not (Me.GetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetFoliosLicenseCompleted with the raw completion data.
                RaiseEvent GetFoliosLicenseCompleted(Me, New GetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function SetFoliosLicense(ByVal Movimiento As CLS_FoliosControlInfo) As String
            ' Sends one CLS_FoliosControlInfo object. Its serialized members form the whole
            ' request body.
            Dim results() As Object = Me.Invoke("SetFoliosLicense", New Object(0) {Movimiento})
            ' Returns a String, not a count or a Boolean. Callers interpret it themselves.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo)
            ' Forwards with a Nothing userState.
            Me.SetFoliosLicenseAsync(Movimiento, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo, ByVal userState As Object)
            If (Me.SetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.SetFoliosLicenseOperationCompleted = AddressOf Me.OnSetFoliosLicenseOperationCompleted
            End If
            ' Same single object as the blocking call.
            Me.InvokeAsync("SetFoliosLicense", New Object(0) {Movimiento}, Me.SetFoliosLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetFoliosLicenseOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.SetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises SetFoliosLicenseCompleted with the String inside Results.
                RaiseEvent SetFoliosLicenseCompleted(Me, New SetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosDescargados", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function GetFoliosDescargados(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer) As System.Data.DataTable
            ' Two Integers in order, IdLicencia then IdProyecto. Both are Integers, so swapping
            ' them would still compile but would query the wrong records.
            Dim results() As Object = Me.Invoke("GetFoliosDescargados", New Object(1) {IdLicencia, IdProyecto})
            ' Returns a DataTable shaped by the service.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer)
            ' Forwards both ids with a Nothing userState.
            Me.GetFoliosDescargadosAsync(IdLicencia, IdProyecto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer, ByVal userState As Object)
            If (Me.GetFoliosDescargadosOperationCompleted Is Nothing) Then
                Me.GetFoliosDescargadosOperationCompleted = AddressOf Me.OnGetFoliosDescargadosOperationCompleted
            End If
            ' Unbounded array literal holding the same two Integers in the same order.
            Me.InvokeAsync("GetFoliosDescargados", New Object() {IdLicencia, IdProyecto}, Me.GetFoliosDescargadosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFoliosDescargadosOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.GetFoliosDescargadosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetFoliosDescargadosCompleted with the DataTable inside Results.
                RaiseEvent GetFoliosDescargadosCompleted(Me, New GetFoliosDescargadosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveInfoCambioCFDI33", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function SaveInfoCambioCFDI33(ByVal paramsString As String) As Integer
            ' paramsString is sent as one opaque string. Any structure inside it must be built by
            ' the caller, because this proxy does no formatting.
            Dim results() As Object = Me.Invoke("SaveInfoCambioCFDI33", New Object(0) {paramsString})
            ' Unboxes the Integer reply. Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String)
            ' Forwards with a Nothing userState.
            Me.SaveInfoCambioCFDI33Async(paramsString, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String, ByVal userState As Object)
            If (Me.SaveInfoCambioCFDI33OperationCompleted Is Nothing) Then
                Me.SaveInfoCambioCFDI33OperationCompleted = AddressOf Me.OnSaveInfoCambioCFDI33OperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("SaveInfoCambioCFDI33", New Object(0) {paramsString}, Me.SaveInfoCambioCFDI33OperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveInfoCambioCFDI33OperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.SaveInfoCambioCFDI33CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises SaveInfoCambioCFDI33Completed with the raw completion data.
                RaiseEvent SaveInfoCambioCFDI33Completed(Me, New SaveInfoCambioCFDI33CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTellMeProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTellMeProjects(ByVal SerialKey As String) As CLS_ProjectTellMeInfo()
            ' Sends the serial key as the only value, the same input as GetProjects.
            Dim results() As Object = Me.Invoke("GetTellMeProjects", New Object(0) {SerialKey})
            ' Returns an array of CLS_ProjectTellMeInfo, a different element type from the
            ' CLS_ProjectInfo array of GetProjects.
            Return CType(results(0),CLS_ProjectTellMeInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTellMeProjectsAsync(ByVal SerialKey As String)
            ' Forwards with a Nothing userState.
            Me.GetTellMeProjectsAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTellMeProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetTellMeProjectsOperationCompleted Is Nothing) Then
                Me.GetTellMeProjectsOperationCompleted = AddressOf Me.OnGetTellMeProjectsOperationCompleted
            End If
            ' One-element array, same as the blocking call.
            Me.InvokeAsync("GetTellMeProjects", New Object(0) {SerialKey}, Me.GetTellMeProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTellMeProjectsOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens.
            If (Not (Me.GetTellMeProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetTellMeProjectsCompleted with the array inside Results.
                RaiseEvent GetTellMeProjectsCompleted(Me, New GetTellMeProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterTellMe", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function RegisterTellMe(ByVal ProjectId As Decimal, ByVal URL As String) As Long
            ' Inside this function the parameter URL hides the class's Url property, because
            ' Visual Basic names are case-insensitive and the parameter is closer in scope. So URL
            ' here is the argument, not the endpoint. ProjectId is a Decimal, as in
            ' RegisterSatellite.
            Dim results() As Object = Me.Invoke("RegisterTellMe", New Object(1) {ProjectId, URL})
            ' Unboxes a Long, as RegisterSatellite does.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterTellMeAsync(ByVal ProjectId As Decimal, ByVal URL As String)
            ' Here too URL is the parameter, not the endpoint property. It is forwarded with a
            ' Nothing userState.
            Me.RegisterTellMeAsync(ProjectId, URL, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterTellMeAsync(ByVal ProjectId As Decimal, ByVal URL As String, ByVal userState As Object)
            If (Me.RegisterTellMeOperationCompleted Is Nothing) Then
                Me.RegisterTellMeOperationCompleted = AddressOf Me.OnRegisterTellMeOperationCompleted
            End If
            ' Same Decimal, String order as the blocking call.
            Me.InvokeAsync("RegisterTellMe", New Object() {ProjectId, URL}, Me.RegisterTellMeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterTellMeOperationCompleted(ByVal arg As Object)
            ' Guard on the event's backing field.
            If (Not (Me.RegisterTellMeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RegisterTellMeCompleted with the Long inside Results.
                RaiseEvent RegisterTellMeCompleted(Me, New RegisterTellMeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base, which cancels the pending async call started with this
            ' userState. That call then completes with Cancelled set, so calls started with a
            ' Nothing userState cannot be picked out this way.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Used only by the constructor and the Url setter. It decides whether an address counts as
        ''' a local endpoint that warrants automatic default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' Nothing, or the String.Empty instance itself, returns False without parsing.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                ' Returning False here means such an address never counts as local, so it never
                ' triggers the credential switch.
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address. That
            ' exception reaches whichever caller asked, the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' A True result lets the constructor switch default credentials on, and lets the
                ' Url setter switch them off again when the address moves to a non-local host.
                Return true
            End If
            ' Every other absolute address, including localhost below port 1024, is treated as not
            ' local.
            Return false
        End Function
    End Class
    
End Namespace
