''' <summary>
''' Sends DataSets and name strings to a remote SOAP service and hands back its Boolean or String
''' answers. Each of the six operations is offered three ways: a blocking call, a Begin/End pair,
''' and an event-style call whose outcome goes to subscribed handlers. All three funnel into the
''' base protocol's Invoke, BeginInvoke or InvokeAsync, passing the operation name and an argument
''' array in declared parameter order. The endpoint comes from application settings. The URL and
''' credential setters share one flag, so default credentials switched on automatically for a
''' localhost endpoint are dropped when the URL moves elsewhere, unless the caller set them
''' explicitly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServicioEscribeXMLSoap", [Namespace]:="http://tempuri.org/WS_EscribeXML/Service1")>  _
Public NotInheritable Class EscribeXmlClient
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callbacks, one per operation, are each created on the first event-style call and
    ''' then reused. The base class posts them back once InvokeAsync finishes.
    ''' </summary>
    Private JuntaTrozosXMLOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EscribeXMLOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EscribeXMLTempOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ExisteRPTOperationCompleted As System.Threading.SendOrPostCallback
    
    Private BorraXMLTempOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTempOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller has chosen the credential setting through SetUseDefaultCredentials, or
    ''' when the constructor found a non-local endpoint. While it stays false, SetUrl may turn
    ''' default credentials off on its own.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Multicast handler lists, one per operation, fed by the Add and Remove methods. A field holds
    ''' Nothing while no handler is subscribed, and the completion callbacks then skip building
    ''' event arguments.
    ''' </summary>
    Private juntaTrozosXMLCompletedHandler As SaveCompletedHandler
    
    Private escribeXMLCompletedHandler As VerifyCompletedHandler
    
    Private escribeXMLTempCompletedHandler As QueryCompletedHandler
    
    Private existeRPTCompletedHandler As ProcessCompletedHandler
    
    Private borraXMLTempCompletedHandler As CheckCompletedHandler
    
    Private getTempCompletedHandler As UpdateCompletedHandler
    
    ''' <summary>
    ''' Assigning the URL goes through SetUrl while the base URL is still unset, so the credential
    ''' check in SetUrl finds no local endpoint and changes nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.SetUrl(My.MySettings.GetInstance().ReportesX_WSxml_ServicioEscribeXML)
        ' A localhost endpoint on port 1024 or above gets default credentials straight away.
        If (Me.IsLocalFileSystemWebService(Me.GetUrl()) = true) Then
            Me.SetUseDefaultCredentials(true)
            ' This must follow the call above, because SetUseDefaultCredentials sets the flag to
            ' true. Resetting it marks the credentials as automatic, so a later SetUrl to a remote
            ' host can withdraw them.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A non-local starting URL counts as an explicit choice, so later URL changes never
            ' touch the credential setting on their own.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the base URL unchanged. The constructor and SetUrl read it to decide whether the
    ''' endpoint is local.
    ''' </summary>
    Public Function GetUrl() As String
        Return MyBase.Url
    End Function
    
    Public Sub SetUrl(ByVal value As String)
        ' All three conditions must hold: the current URL is local, the credentials were not set
        ' explicitly, and the new URL is not local. Moving from one local endpoint to another
        ' keeps the credentials.
        If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                    AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                    AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
            MyBase.UseDefaultCredentials = false
        End If
        ' The URL is replaced only after the check, because the check reads the old value through
        ' MyBase.Url.
        MyBase.Url = value
    End Sub
    
    ''' <summary>
    ''' Reads the base setting directly; the explicit flag plays no part here.
    ''' </summary>
    Public Function GetUseDefaultCredentials() As Boolean
        Return MyBase.UseDefaultCredentials
    End Function
    
    ''' <summary>
    ''' Any call here, even with False, pins the choice, and SetUrl will not override it afterwards.
    ''' </summary>
    Public Sub SetUseDefaultCredentials(ByVal value As Boolean)
        MyBase.UseDefaultCredentials = value
        Me.useDefaultCredentialsSetExplicitly = true
    End Sub
    
    ''' <summary>
    ''' Delegate.Combine appends the handler to the list. Adding the same handler twice makes it run
    ''' twice per completion, and a Nothing handler leaves the list as it is.
    ''' </summary>
    Public Sub AddJuntaTrozosXMLCompleted(ByVal handler As SaveCompletedHandler)
        Me.juntaTrozosXMLCompletedHandler = CType(System.Delegate.Combine(Me.juntaTrozosXMLCompletedHandler, handler), SaveCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Delegate.Remove drops the last matching occurrence. Removing a handler that is not present
    ''' changes nothing, and removing the only one sets the field back to Nothing.
    ''' </summary>
    Public Sub RemoveJuntaTrozosXMLCompleted(ByVal handler As SaveCompletedHandler)
        Me.juntaTrozosXMLCompletedHandler = CType(System.Delegate.Remove(Me.juntaTrozosXMLCompletedHandler, handler), SaveCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Same Combine pattern for the EscribeXML completion list; the handler type differs from the
    ''' operation's name.
    ''' </summary>
    Public Sub AddEscribeXMLCompleted(ByVal handler As VerifyCompletedHandler)
        Me.escribeXMLCompletedHandler = CType(System.Delegate.Combine(Me.escribeXMLCompletedHandler, handler), VerifyCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Same Remove pattern as the other operations, applied to the EscribeXML list.
    ''' </summary>
    Public Sub RemoveEscribeXMLCompleted(ByVal handler As VerifyCompletedHandler)
        Me.escribeXMLCompletedHandler = CType(System.Delegate.Remove(Me.escribeXMLCompletedHandler, handler), VerifyCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Adds to the EscribeXMLTemp list, which is raised with QueryCompletedEventArgs.
    ''' </summary>
    Public Sub AddEscribeXMLTempCompleted(ByVal handler As QueryCompletedHandler)
        Me.escribeXMLTempCompletedHandler = CType(System.Delegate.Combine(Me.escribeXMLTempCompletedHandler, handler), QueryCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Removes from the EscribeXMLTemp list; when it is empty, completions of that operation reach
    ''' no one.
    ''' </summary>
    Public Sub RemoveEscribeXMLTempCompleted(ByVal handler As QueryCompletedHandler)
        Me.escribeXMLTempCompletedHandler = CType(System.Delegate.Remove(Me.escribeXMLTempCompletedHandler, handler), QueryCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Adds to the ExisteRPT list, which is raised with ProcessCompletedEventArgs.
    ''' </summary>
    Public Sub AddExisteRPTCompleted(ByVal handler As ProcessCompletedHandler)
        Me.existeRPTCompletedHandler = CType(System.Delegate.Combine(Me.existeRPTCompletedHandler, handler), ProcessCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Removes from the ExisteRPT list.
    ''' </summary>
    Public Sub RemoveExisteRPTCompleted(ByVal handler As ProcessCompletedHandler)
        Me.existeRPTCompletedHandler = CType(System.Delegate.Remove(Me.existeRPTCompletedHandler, handler), ProcessCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Adds to the BorraXMLTemp list, which is raised with CheckCompletedEventArgs.
    ''' </summary>
    Public Sub AddBorraXMLTempCompleted(ByVal handler As CheckCompletedHandler)
        Me.borraXMLTempCompletedHandler = CType(System.Delegate.Combine(Me.borraXMLTempCompletedHandler, handler), CheckCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Removes from the BorraXMLTemp list.
    ''' </summary>
    Public Sub RemoveBorraXMLTempCompleted(ByVal handler As CheckCompletedHandler)
        Me.borraXMLTempCompletedHandler = CType(System.Delegate.Remove(Me.borraXMLTempCompletedHandler, handler), CheckCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Adds to the GetTemp list, which is raised with StringCompletedEventArgs and so carries a
    ''' String result.
    ''' </summary>
    Public Sub AddGetTempCompleted(ByVal handler As UpdateCompletedHandler)
        Me.getTempCompletedHandler = CType(System.Delegate.Combine(Me.getTempCompletedHandler, handler), UpdateCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Removes from the GetTemp list.
    ''' </summary>
    Public Sub RemoveGetTempCompleted(ByVal handler As UpdateCompletedHandler)
        Me.getTempCompletedHandler = CType(System.Delegate.Remove(Me.getTempCompletedHandler, handler), UpdateCompletedHandler)
    End Sub
    
    ''' <summary>
    ''' Blocks until the service answers. The attribute fixes the SOAP action and a wrapped, literal
    ''' message, so the element names come from this method's parameter names. The array passed to
    ''' Invoke must keep the same order: Nombre, NombreOriginal, NombreArchTemp.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/JuntaTrozosXML", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JuntaTrozosXML(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String) As Boolean
        Dim results() As Object = Me.Invoke("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp})
        ' The response's single return value arrives as element 0 and is converted to Boolean.
        ' Service faults surface as exceptions from Invoke before this line runs.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The callback runs when the reply arrives, and
    ''' asyncState is handed back inside the IAsyncResult.
    ''' </summary>
    Public Function BeginJuntaTrozosXML(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from BeginJuntaTrozosXML. It waits if the call is still
    ''' running and rethrows any failure from the request.
    ''' </summary>
    Public Function EndJuntaTrozosXML(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so this call carries no token that CancelAsyncOperation could
    ''' match.
    ''' </summary>
    Public Sub JuntaTrozosXMLAsync(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String)
        Me.JuntaTrozosXMLAsyncOperation(Nombre, NombreOriginal, NombreArchTemp, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState travels to the handler through the event arguments and is the key
    ''' CancelAsyncOperation uses to cancel this call.
    ''' </summary>
    Public Sub JuntaTrozosXMLAsyncOperation(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String, ByVal userState As Object)
        If (Me.JuntaTrozosXMLOperationCompleted Is Nothing) Then
            Me.JuntaTrozosXMLOperationCompleted = AddressOf Me.OnJuntaTrozosXMLOperationCompleted
        End If
        Me.InvokeAsync("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp}, Me.JuntaTrozosXMLOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes, with arg holding the base class's InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnJuntaTrozosXMLOperationCompleted(ByVal arg As Object)
        If (Not (Me.juntaTrozosXMLCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The list is copied to a local before the second check, so a Remove running between
            ' the check and the call cannot leave a Nothing delegate to invoke.
            Dim handler As SaveCompletedHandler = Me.juntaTrozosXMLCompletedHandler
            If (Not (handler) Is Nothing) Then
                ' Results, Error, Cancelled and UserState are passed through unchanged. A failed
                ' or cancelled call still reaches the handler, which must check Error and
                ' Cancelled before using Results.
                handler.Invoke(Me, New BooleanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a whole DataSet plus a name. The DataSet is serialized into the SOAP body, so large
    ''' sets make large requests. The argument order is DS, then Nombre.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/EscribeXML", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function EscribeXML(ByVal DS As System.Data.DataSet, ByVal Nombre As String) As Boolean
        Dim results() As Object = Me.Invoke("EscribeXML", New Object() {DS, Nombre})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginEscribeXML(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("EscribeXML", New Object() {DS, Nombre}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same End pattern: it takes the Begin result, returns element 0 as Boolean and rethrows
    ''' request errors.
    ''' </summary>
    Public Function EndEscribeXML(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Sub EscribeXMLAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String)
        Me.EscribeXMLAsyncOperation(DS, Nombre, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy callback setup as the other operations, then an asynchronous send of DS and
    ''' Nombre.
    ''' </summary>
    Public Sub EscribeXMLAsyncOperation(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal userState As Object)
        If (Me.EscribeXMLOperationCompleted Is Nothing) Then
            Me.EscribeXMLOperationCompleted = AddressOf Me.OnEscribeXMLOperationCompleted
        End If
        Me.InvokeAsync("EscribeXML", New Object() {DS, Nombre}, Me.EscribeXMLOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds VerifyCompletedEventArgs from the raw completion data, but only if a handler is
    ''' subscribed.
    ''' </summary>
    Private Sub OnEscribeXMLOperationCompleted(ByVal arg As Object)
        If (Not (Me.escribeXMLCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            Dim handler As VerifyCompletedHandler = Me.escribeXMLCompletedHandler
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New VerifyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Like EscribeXML with a third string, Temp. The order DS, Nombre, Temp must match here and in
    ''' both asynchronous forms.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/EscribeXMLTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function EscribeXMLTemp(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String) As Boolean
        Dim results() As Object = Me.Invoke("EscribeXMLTemp", New Object() {DS, Nombre, Temp})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginEscribeXMLTemp(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("EscribeXMLTemp", New Object() {DS, Nombre, Temp}, callback, asyncState)
    End Function
    
    Public Function EndEscribeXMLTemp(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Sub EscribeXMLTempAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String)
        Me.EscribeXMLTempAsyncOperation(DS, Nombre, Temp, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses one callback for all EscribeXMLTemp calls, and userState tells concurrent calls
    ''' apart.
    ''' </summary>
    Public Sub EscribeXMLTempAsyncOperation(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String, ByVal userState As Object)
        If (Me.EscribeXMLTempOperationCompleted Is Nothing) Then
            Me.EscribeXMLTempOperationCompleted = AddressOf Me.OnEscribeXMLTempOperationCompleted
        End If
        Me.InvokeAsync("EscribeXMLTemp", New Object() {DS, Nombre, Temp}, Me.EscribeXMLTempOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same copy-then-invoke pattern, using QueryCompletedEventArgs.
    ''' </summary>
    Private Sub OnEscribeXMLTempOperationCompleted(ByVal arg As Object)
        If (Not (Me.escribeXMLTempCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            Dim handler As QueryCompletedHandler = Me.escribeXMLTempCompletedHandler
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New QueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a single name and returns the service's Boolean answer. A fault throws instead of
    ''' returning False.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/ExisteRPT", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ExisteRPT(ByVal Nombre As String) As Boolean
        Dim results() As Object = Me.Invoke("ExisteRPT", New Object() {Nombre})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginExisteRPT(ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ExisteRPT", New Object() {Nombre}, callback, asyncState)
    End Function
    
    Public Function EndExisteRPT(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Sub ExisteRPTAsync(ByVal Nombre As String)
        Me.ExisteRPTAsyncOperation(Nombre, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts ExisteRPT asynchronously; the answer reaches handlers added through
    ''' AddExisteRPTCompleted.
    ''' </summary>
    Public Sub ExisteRPTAsyncOperation(ByVal Nombre As String, ByVal userState As Object)
        If (Me.ExisteRPTOperationCompleted Is Nothing) Then
            Me.ExisteRPTOperationCompleted = AddressOf Me.OnExisteRPTOperationCompleted
        End If
        Me.InvokeAsync("ExisteRPT", New Object() {Nombre}, Me.ExisteRPTOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same copy-then-invoke pattern, using ProcessCompletedEventArgs.
    ''' </summary>
    Private Sub OnExisteRPTOperationCompleted(ByVal arg As Object)
        If (Not (Me.existeRPTCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            Dim handler As ProcessCompletedHandler = Me.existeRPTCompletedHandler
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New ProcessCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a name and a Temp string, in that order, and returns the service's Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/BorraXMLTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BorraXMLTemp(ByVal Nombre As String, ByVal Temp As String) As Boolean
        Dim results() As Object = Me.Invoke("BorraXMLTemp", New Object() {Nombre, Temp})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginBorraXMLTemp(ByVal Nombre As String, ByVal Temp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BorraXMLTemp", New Object() {Nombre, Temp}, callback, asyncState)
    End Function
    
    Public Function EndBorraXMLTemp(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Sub BorraXMLTempAsync(ByVal Nombre As String, ByVal Temp As String)
        Me.BorraXMLTempAsyncOperation(Nombre, Temp, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts BorraXMLTemp asynchronously with the usual lazy callback.
    ''' </summary>
    Public Sub BorraXMLTempAsyncOperation(ByVal Nombre As String, ByVal Temp As String, ByVal userState As Object)
        If (Me.BorraXMLTempOperationCompleted Is Nothing) Then
            Me.BorraXMLTempOperationCompleted = AddressOf Me.OnBorraXMLTempOperationCompleted
        End If
        Me.InvokeAsync("BorraXMLTemp", New Object() {Nombre, Temp}, Me.BorraXMLTempOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same copy-then-invoke pattern, using CheckCompletedEventArgs.
    ''' </summary>
    Private Sub OnBorraXMLTempOperationCompleted(ByVal arg As Object)
        If (Not (Me.borraXMLTempCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            Dim handler As CheckCompletedHandler = Me.borraXMLTempCompletedHandler
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New CheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation with a String result. The CType on element 0 yields Nothing if the
    ''' service returns no value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/GetTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTemp(ByVal Nombre As String) As String
        Dim results() As Object = Me.Invoke("GetTemp", New Object() {Nombre})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginGetTemp(ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetTemp", New Object() {Nombre}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same End pattern, converting element 0 to String.
    ''' </summary>
    Public Function EndGetTemp(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    Public Sub GetTempAsync(ByVal Nombre As String)
        Me.GetTempAsyncOperation(Nombre, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts GetTemp asynchronously; the String answer reaches handlers added through
    ''' AddGetTempCompleted.
    ''' </summary>
    Public Sub GetTempAsyncOperation(ByVal Nombre As String, ByVal userState As Object)
        If (Me.GetTempOperationCompleted Is Nothing) Then
            Me.GetTempOperationCompleted = AddressOf Me.OnGetTempOperationCompleted
        End If
        Me.InvokeAsync("GetTemp", New Object() {Nombre}, Me.GetTempOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same copy-then-invoke pattern, using StringCompletedEventArgs.
    ''' </summary>
    Private Sub OnGetTempOperationCompleted(ByVal arg As Object)
        If (Not (Me.getTempCompletedHandler) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            Dim handler As UpdateCompletedHandler = Me.getTempCompletedHandler
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New StringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Cancels the pending event-style call started with this same userState. Its handler still
    ''' runs, with Cancelled set. It does not affect blocking calls or Begin/End calls.
    ''' </summary>
    Public Sub CancelAsyncOperation(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A Nothing URL returns False before any parsing.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' New Uri throws on a relative or malformed string, so a bad URL fails in the constructor
        ' or SetUrl rather than here returning False.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
