' A SOAP-over-HTTP client for a remote service that stores and returns licences, a database
' connection record, a root user, projects and the products inside a project. Each remote
' operation comes as three parts: a blocking method that calls Invoke and casts the first reply
' element, a pair of Async overloads that start InvokeAsync with a cached callback, and a private
' completion handler that wraps the framework's result in an operation-specific event argument and
' raises the matching Completed event. Every operation carries the object in AuthHeaderValue as a
' SOAP header, so set it before calling. The constructor sets the endpoint address from
' application settings. The Url and UseDefaultCredentials properties share one flag that decides
' whether changing the address may switch default credentials off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DbMinetraWS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the header object; every operation here names AuthHeaderValue in its
        ''' SoapHeaderAttribute, so whatever is stored here goes out with each request.
        ''' </summary>
        Private AuthHeaderValueField As AuthHeader
        
        ''' <summary>
        ''' Completion callbacks, one per operation, start as Nothing and are created on the first
        ''' Async call of that operation, then reused for later calls.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveLicenceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteProductOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen deliberately; while it is False, the
        ''' Url setter may switch default credentials off when the address moves away from a local
        ''' service.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Initialises the base protocol, then takes the endpoint address from the application
        ''' settings entry.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, not straight to the base
            ' property.
            Me.Url = My.MySettings.Default.PrivoRia_v5_1_0_35_DbMinetraWS_Service
            ' A localhost address on a port of 1024 or above gets the current Windows credentials
            ' by default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting the shadowed property marks the choice as explicit, so the next line
                ' must come after it to clear the flag again.
                Me.UseDefaultCredentials = true
                ' False here means the credentials were defaulted, not chosen, so a later move to
                ' a non-local Url may undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address the flag is set so that later Url changes never
                ' touch the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header sent with each operation; assign it before any call that the service expects to
        ''' authenticate.
        ''' </summary>
        Public Property AuthHeaderValue() As AuthHeader
            Get
                Return Me.AuthHeaderValueField
            End Get
            Set
                Me.AuthHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when all three hold: the old address is
                ' local, credentials were defaulted by the constructor, and the new address is not
                ' local. Example: a start on localhost port 8080 followed by a remote host resets
                ' them; a move from one localhost port to another leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is always stored, whether or not credentials changed.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by the caller is remembered as
        ''' explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set, the Url setter no longer overrides the caller's credential choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when a HelloWorldAsync call finishes, fails or is cancelled, and only if a
        ''' handler is attached.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SaveLicenceAsync call ends.
        ''' </summary>
        Public Event SaveLicenceCompleted As SaveLicenceCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SaveDbMinetraConnectionAsync call ends.
        ''' </summary>
        Public Event SaveDbMinetraConnectionCompleted As SaveDbMinetraConnectionCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetDbMinetraConnectionAsync call ends.
        ''' </summary>
        Public Event GetDbMinetraConnectionCompleted As GetDbMinetraConnectionCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SaveRootUserAsync call ends.
        ''' </summary>
        Public Event SaveRootUserCompleted As SaveRootUserCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetRootUserAsync call ends.
        ''' </summary>
        Public Event GetRootUserCompleted As GetRootUserCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SaveProjectAsync call ends.
        ''' </summary>
        Public Event SaveProjectCompleted As SaveProjectCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetProjectAsync call ends.
        ''' </summary>
        Public Event GetProjectCompleted As GetProjectCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetProjectsAsync call ends.
        ''' </summary>
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SaveProductAsync call ends.
        ''' </summary>
        Public Event SaveProductCompleted As SaveProductCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetProductAsync call ends.
        ''' </summary>
        Public Event GetProductCompleted As GetProductCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetProductsAsync call ends.
        ''' </summary>
        Public Event GetProductsCompleted As GetProductsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a DeleteProductAsync call ends.
        ''' </summary>
        Public Event DeleteProductCompleted As DeleteProductCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke looks up this class's method by the name given, so the string must match the
            ' method name exactly; New Object(-1) {} is an empty argument array because the
            ' operation takes no parameters.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The reply's single return value is the first element of the results array.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub HelloWorldAsync()
            ' Passes Nothing as the user state, so such a call cannot be singled out later for
            ' CancelAsync.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Binds the completion delegate on first use only; later calls reuse the same
            ' delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns at once; the reply comes back through the callback on the synchronization
            ' context captured when the call began.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' Checks the compiler-supplied backing field of the event so no event arguments are
            ' built when nobody listens.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The callback's argument is always the framework's InvokeCompletedEventArgs, so
                ' this cast holds for replies, faults and cancellations alike.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors are handed to the handler in the Error member rather than thrown here.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveLicence", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveLicence(ByVal LicenseInfo As CLS_LicenseInfo) As Integer
            ' Arguments are passed by position and must follow the method's parameter order, since
            ' Invoke maps them onto this method's parameters by position when it serialises the
            ' request.
            Dim results() As Object = Me.Invoke("SaveLicence", New Object() {LicenseInfo})
            ' The service's integer reply is unboxed from the first result element.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo)
            ' Forwards with no user state.
            Me.SaveLicenceAsync(LicenseInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo, ByVal userState As Object)
            If (Me.SaveLicenceOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.SaveLicenceOperationCompleted = AddressOf Me.OnSaveLicenceOperationCompleted
            End If
            ' Sends the same single-element argument array as the blocking SaveLicence.
            Me.InvokeAsync("SaveLicence", New Object() {LicenseInfo}, Me.SaveLicenceOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveLicenceOperationCompleted(ByVal arg As Object)
            ' No event arguments are built when there are no subscribers.
            If (Not (Me.SaveLicenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Re-raises the framework result as a typed SaveLicence event for handlers.
                RaiseEvent SaveLicenceCompleted(Me, New SaveLicenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDbMinetraConnection(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo) As Integer
            ' Three request values in parameter order: licence text, licence identifier, then the
            ' connection record.
            Dim results() As Object = Me.Invoke("SaveDbMinetraConnection", New Object() {License, LicenseId, ConnectionInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo)
            ' Forwards with no user state.
            Me.SaveDbMinetraConnectionAsync(License, LicenseId, ConnectionInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo, ByVal userState As Object)
            If (Me.SaveDbMinetraConnectionOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.SaveDbMinetraConnectionOperationCompleted = AddressOf Me.OnSaveDbMinetraConnectionOperationCompleted
            End If
            ' Argument order matches the blocking SaveDbMinetraConnection method.
            Me.InvokeAsync("SaveDbMinetraConnection", New Object() {License, LicenseId, ConnectionInfo}, Me.SaveDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached.
            If (Not (Me.SaveDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes results, error, cancellation flag and user state through unchanged.
                RaiseEvent SaveDbMinetraConnectionCompleted(Me, New SaveDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbMinetraConnection(ByVal License As String) As CLS_SQLConnectionInfo
            ' The licence text is the only request value.
            Dim results() As Object = Me.Invoke("GetDbMinetraConnection", New Object() {License})
            ' CType of Nothing to a class type yields Nothing, so an empty reply reaches the
            ' caller as Nothing rather than an exception.
            Return CType(results(0),CLS_SQLConnectionInfo)
        End Function
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal License As String)
            ' Forwards with no user state.
            Me.GetDbMinetraConnectionAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetDbMinetraConnectionOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetDbMinetraConnectionOperationCompleted = AddressOf Me.OnGetDbMinetraConnectionOperationCompleted
            End If
            ' Sends the same argument array as the blocking GetDbMinetraConnection.
            Me.InvokeAsync("GetDbMinetraConnection", New Object() {License}, Me.GetDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event argument carries the raw results array that the handler reads
                ' the connection record from.
                RaiseEvent GetDbMinetraConnectionCompleted(Me, New GetDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveRootUser(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo) As Integer
            ' Licence text first, then the user record, in parameter order.
            Dim results() As Object = Me.Invoke("SaveRootUser", New Object() {License, SuperUserInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveRootUserAsync(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo)
            ' Forwards with no user state.
            Me.SaveRootUserAsync(License, SuperUserInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveRootUserAsync(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo, ByVal userState As Object)
            If (Me.SaveRootUserOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.SaveRootUserOperationCompleted = AddressOf Me.OnSaveRootUserOperationCompleted
            End If
            ' Argument order matches the blocking SaveRootUser.
            Me.InvokeAsync("SaveRootUser", New Object() {License, SuperUserInfo}, Me.SaveRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveRootUserOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.SaveRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for SaveRootUserCompleted handlers.
                RaiseEvent SaveRootUserCompleted(Me, New SaveRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two attributes are listed in the opposite order from the other operations; attribute
        ''' order has no effect, so this operation also sends the header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function GetRootUser(ByVal License As String) As CLS_SuperUserInfo
            Dim results() As Object = Me.Invoke("GetRootUser", New Object() {License})
            ' An absent user record comes back as Nothing.
            Return CType(results(0),CLS_SuperUserInfo)
        End Function
        
        Public Overloads Sub GetRootUserAsync(ByVal License As String)
            ' Forwards with no user state.
            Me.GetRootUserAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetRootUserAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetRootUserOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetRootUserOperationCompleted = AddressOf Me.OnGetRootUserOperationCompleted
            End If
            ' Sends the same argument array as the blocking GetRootUser.
            Me.InvokeAsync("GetRootUser", New Object() {License}, Me.GetRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRootUserOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for GetRootUserCompleted handlers.
                RaiseEvent GetRootUserCompleted(Me, New GetRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' Unlike the other save operations, this one takes no licence argument; only the
            ' project record is sent.
            Dim results() As Object = Me.Invoke("SaveProject", New Object() {ProjectInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            ' Forwards with no user state.
            Me.SaveProjectAsync(ProjectInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.SaveProjectOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.SaveProjectOperationCompleted = AddressOf Me.OnSaveProjectOperationCompleted
            End If
            ' Argument array matches the blocking SaveProject.
            Me.InvokeAsync("SaveProject", New Object() {ProjectInfo}, Me.SaveProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProjectOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.SaveProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for SaveProjectCompleted handlers.
                RaiseEvent SaveProjectCompleted(Me, New SaveProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProject(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' The project identifier is boxed into the argument array after the licence text.
            Dim results() As Object = Me.Invoke("GetProject", New Object() {License, ProjectId})
            ' An absent project comes back as Nothing.
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        Public Overloads Sub GetProjectAsync(ByVal License As String, ByVal ProjectId As Integer)
            ' Forwards with no user state.
            Me.GetProjectAsync(License, ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetProjectOperationCompleted = AddressOf Me.OnGetProjectOperationCompleted
            End If
            ' Argument order matches the blocking GetProject.
            Me.InvokeAsync("GetProject", New Object() {License, ProjectId}, Me.GetProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for GetProjectCompleted handlers.
                RaiseEvent GetProjectCompleted(Me, New GetProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal License As String) As CLS_ProjectInfo()
            ' Returns every project the service sends for the licence.
            Dim results() As Object = Me.Invoke("GetProjects", New Object() {License})
            ' The whole array is the first result element; an absent array comes back as Nothing,
            ' not as an empty array, so callers should check before iterating.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        Public Overloads Sub GetProjectsAsync(ByVal License As String)
            ' Forwards with no user state.
            Me.GetProjectsAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectsAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            ' Sends the same argument array as the blocking GetProjects.
            Me.InvokeAsync("GetProjects", New Object() {License}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for GetProjectsCompleted handlers.
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer
            ' Three request values in order: licence text, project identifier, product record.
            Dim results() As Object = Me.Invoke("SaveProduct", New Object() {License, ProjectId, SateliteInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo)
            ' Forwards with no user state.
            Me.SaveProductAsync(License, ProjectId, SateliteInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal userState As Object)
            If (Me.SaveProductOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.SaveProductOperationCompleted = AddressOf Me.OnSaveProductOperationCompleted
            End If
            ' Argument order matches the blocking SaveProduct.
            Me.InvokeAsync("SaveProduct", New Object() {License, ProjectId, SateliteInfo}, Me.SaveProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProductOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.SaveProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for SaveProductCompleted handlers.
                RaiseEvent SaveProductCompleted(Me, New SaveProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As CLS_ProductoSatelliteInfo
            ' A product is addressed by licence, project identifier and product name, sent in that
            ' order.
            Dim results() As Object = Me.Invoke("GetProduct", New Object() {License, ProjectId, ProductName})
            ' An absent product comes back as Nothing.
            Return CType(results(0),CLS_ProductoSatelliteInfo)
        End Function
        
        Public Overloads Sub GetProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String)
            ' Forwards with no user state.
            Me.GetProductAsync(License, ProjectId, ProductName, Nothing)
        End Sub
        
        Public Overloads Sub GetProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String, ByVal userState As Object)
            If (Me.GetProductOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetProductOperationCompleted = AddressOf Me.OnGetProductOperationCompleted
            End If
            ' Argument order matches the blocking GetProduct.
            Me.InvokeAsync("GetProduct", New Object() {License, ProjectId, ProductName}, Me.GetProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for GetProductCompleted handlers.
                RaiseEvent GetProductCompleted(Me, New GetProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Attribute order differs from most operations but has no effect; the header is still
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function GetProducts(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProductoSatelliteInfo()
            Dim results() As Object = Me.Invoke("GetProducts", New Object() {License, ProjectId})
            ' As with GetProjects, an absent list comes back as Nothing rather than an empty
            ' array.
            Return CType(results(0),CLS_ProductoSatelliteInfo())
        End Function
        
        Public Overloads Sub GetProductsAsync(ByVal License As String, ByVal ProjectId As Integer)
            ' Forwards with no user state.
            Me.GetProductsAsync(License, ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProductsAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            ' Argument order matches the blocking GetProducts.
            Me.InvokeAsync("GetProducts", New Object() {License, ProjectId}, Me.GetProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for GetProductsCompleted handlers.
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Attribute order differs from most operations but has no effect; the header is still
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function DeleteProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As Integer
            ' Uses the same three-part product key as GetProduct: licence, project identifier,
            ' product name.
            Dim results() As Object = Me.Invoke("DeleteProduct", New Object() {License, ProjectId, ProductName})
            ' The service's integer reply is unboxed from the first result element.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String)
            ' Forwards with no user state.
            Me.DeleteProductAsync(License, ProjectId, ProductName, Nothing)
        End Sub
        
        Public Overloads Sub DeleteProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String, ByVal userState As Object)
            If (Me.DeleteProductOperationCompleted Is Nothing) Then
                ' Binds the completion delegate on first use only.
                Me.DeleteProductOperationCompleted = AddressOf Me.OnDeleteProductOperationCompleted
            End If
            ' Argument order matches the blocking DeleteProduct.
            Me.InvokeAsync("DeleteProduct", New Object() {License, ProjectId, ProductName}, Me.DeleteProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProductOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.DeleteProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework result for DeleteProductCompleted handlers.
                RaiseEvent DeleteProductCompleted(Me, New DeleteProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending Async call started with this same user state; its Completed event
        ''' then reports Cancelled, so calls started with Nothing as user state cannot be told apart
        ''' here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address points at a service on this machine; both the constructor and
        ''' the Url setter rely on it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local and is never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The text must be an absolute URI, otherwise the Uri constructor throws and the
            ' calling constructor or Url setter fails.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
