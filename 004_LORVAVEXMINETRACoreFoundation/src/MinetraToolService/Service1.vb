' Calls a remote SOAP web service that sends email: to one address, to several, with a byte
' attachment, or with an XML string plus PDF bytes. Each call returns a Boolean reply. Each
' operation has a blocking method that passes its arguments in a fixed order to Invoke and casts
' the first returned value. A pair of Async overloads hands the same array to InvokeAsync, with a
' completion callback that is built once and kept in a field. When an async call ends, that
' callback wraps the base class's completion data in an operation-specific args object and raises
' the matching Completed event. The endpoint comes from application settings at construction, and
' the Url and UseDefaultCredentials wrappers share one flag that decides when default credentials
' are switched off.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraToolService

    ''' <summary>
    ''' The base SoapHttpClientProtocol builds the envelope, does the HTTP transport and runs the
    ''' async machinery. The members here only name each operation, fix its argument order and route
    ''' its completion to an event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The completion callbacks stay Nothing until the first async call of their operation, and
        ''' are then reused for every later call of that operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback

        Private SendEmailOperationCompleted As System.Threading.SendOrPostCallback

        Private SendEmail1OperationCompleted As System.Threading.SendOrPostCallback

        Private SendEmail2OperationCompleted As System.Threading.SendOrPostCallback

        Private SendInvoiceEmailOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Becomes True once a caller assigns UseDefaultCredentials, or when the constructor finds
        ''' a non-local endpoint. While it is False, the Url setter may turn default credentials
        ''' back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowing Url setter. The base Url is still empty
            ' at this point, so that setter's local check is False and it only stores the address.
            Me.Url = Global.LORVAVEX.MINETRA.CoreFoundation.My.MySettings.Default.PrivoRia_MinetraToolService_Service1
            ' A localhost endpoint on port 1024 or higher gets default credentials automatically.
            ' The shadowing setter just marked the choice explicit, so the flag is reset to False
            ' after it, leaving the choice open for the Url setter to undo.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three conditions hold: the current
                ' address is local, nobody set credentials explicitly, and the new address is not
                ' local. For example, moving from localhost port 8080 to a remote host turns them
                ' off, while moving between two localhost ports keeps them. The check reads
                ' MyBase.Url, so it must run before the new value is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Recording the explicit choice stops any later Url change from overriding the
                ' caller's setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Each event is raised only from its operation's completion callback, after the matching
        ''' Async call finishes, fails or is cancelled.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler

        Public Event SendEmailCompleted As SendEmailCompletedEventHandler

        Public Event SendEmail1Completed As SendEmail1CompletedEventHandler

        Public Event SendEmail2Completed As SendEmail2CompletedEventHandler

        Public Event SendInvoiceEmailCompleted As SendInvoiceEmailCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' HelloWorld takes no parameters, so an empty argument array is sent. The reply string
            ' is the first element of the result array.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub HelloWorldAsync()
            ' Passing Nothing as userState leaves this call with no caller token, so the
            ' completion handler gets Nothing back as UserState.
            Me.HelloWorldAsync(Nothing)
        End Sub

        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback delegate is created on first use and cached, so repeated async calls do
            ' not allocate a new one.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub

        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field VB keeps for the event. When
            ' no handler is attached, no args object is built and nothing is raised.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The base class passes its completion data as a plain Object, so it is cast back
                ' to InvokeCompletedEventArgs before its results, error, cancel flag and state are
                ' copied.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' On the wire this is the SendEmailForOneReceipt element with a
        ''' SendEmailForOneReceiptResult reply. The method name "SendEmail" is what Invoke uses to
        ''' find this description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendEmailForOneReceipt", RequestElementName:="SendEmailForOneReceipt", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendEmailForOneReceiptResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String) As <System.Xml.Serialization.XmlElementAttribute("SendEmailForOneReceiptResult")> Boolean
            ' The nine values are sent by position, so their order must match the parameter order
            ' of this method. SmtpPort travels as a string, not a number.
            Dim results() As Object = Me.Invoke("SendEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail})
            ' CType turns a Nothing result into False, so a missing reply reads the same as a
            ' failed send.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String)
            Me.SendEmailAsync(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Nothing)
        End Sub

        Public Overloads Sub SendEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String, ByVal userState As Object)
            If (Me.SendEmailOperationCompleted Is Nothing) Then
                Me.SendEmailOperationCompleted = AddressOf Me.OnSendEmailOperationCompleted
            End If
            ' This uses the same operation name and argument order as the blocking SendEmail
            ' above. The cached callback routes completion to SendEmailCompleted.
            Me.InvokeAsync("SendEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail}, Me.SendEmailOperationCompleted, userState)
        End Sub

        Private Sub OnSendEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmailCompleted(Me, New SendEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Three public methods share the name SendEmail, so MessageName gives this one the
        ''' distinct name "SendEmail1". Invoke and InvokeAsync use that name to pick this overload's
        ''' message, which travels as SendEmailForManyReceipts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendEmailForManyReceipts", RequestElementName:="SendEmailForManyReceipts", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendEmailForManyReceiptsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="SendEmail1")>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String) As <System.Xml.Serialization.XmlElementAttribute("SendEmailForManyReceiptsResult")> Boolean
            ' ReceiptEmail is a string array here, serialized as a list of addresses in one
            ' request rather than one call per recipient.
            Dim results() As Object = Me.Invoke("SendEmail1", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendEmail1Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String)
            Me.SendEmail1Async(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Nothing)
        End Sub

        Public Overloads Sub SendEmail1Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal userState As Object)
            If (Me.SendEmail1OperationCompleted Is Nothing) Then
                Me.SendEmail1OperationCompleted = AddressOf Me.OnSendEmail1OperationCompleted
            End If
            ' The async form must use the message name "SendEmail1", not "SendEmail", or the call
            ' would be described as the single-recipient operation.
            Me.InvokeAsync("SendEmail1", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail}, Me.SendEmail1OperationCompleted, userState)
        End Sub

        Private Sub OnSendEmail1OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmail1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmail1Completed(Me, New SendEmail1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The message name "SendEmail2" separates this attachment overload from the other two
        ''' SendEmail methods. On the wire it becomes SendAttachmentForManyReceipts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendAttachmentForManyReceipts", RequestElementName:="SendAttachmentForManyReceipts", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendAttachmentForManyReceiptsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="SendEmail2")>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Attachment() As Byte, ByVal AttachmentFileName As String) As <System.Xml.Serialization.XmlElementAttribute("SendAttachmentForManyReceiptsResult")> Boolean
            ' Attachment is serialized as base64Binary text and goes in the same request as
            ' AttachmentFileName, which follows it by position.
            Dim results() As Object = Me.Invoke("SendEmail2", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendEmail2Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal Attachment() As Byte, ByVal AttachmentFileName As String)
            Me.SendEmail2Async(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName, Nothing)
        End Sub

        Public Overloads Sub SendEmail2Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal Attachment() As Byte, ByVal AttachmentFileName As String, ByVal userState As Object)
            If (Me.SendEmail2OperationCompleted Is Nothing) Then
                Me.SendEmail2OperationCompleted = AddressOf Me.OnSendEmail2OperationCompleted
            End If
            ' The eleven arguments keep the blocking method's order. A different order would put
            ' values into the wrong message elements.
            Me.InvokeAsync("SendEmail2", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName}, Me.SendEmail2OperationCompleted, userState)
        End Sub

        Private Sub OnSendEmail2OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmail2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmail2Completed(Me, New SendEmail2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The operation name "SendInvoiceEmail" maps to the SendInvoiceByEmail element. CFDXML
        ''' travels as a plain string, while PDFData is base64-encoded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendInvoiceByEmail", RequestElementName:="SendInvoiceByEmail", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendInvoiceByEmailResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendInvoiceEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal PDFData() As Byte, ByVal PDFFileName As String) As <System.Xml.Serialization.XmlElementAttribute("SendInvoiceByEmailResult")> Boolean
            ' Thirteen values are sent by position: the mail settings, the recipients, then each
            ' attachment's content followed by its file name.
            Dim results() As Object = Me.Invoke("SendInvoiceEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendInvoiceEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, ByVal PDFData() As Byte, ByVal PDFFileName As String)
            Me.SendInvoiceEmailAsync(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName, Nothing)
        End Sub

        Public Overloads Sub SendInvoiceEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, ByVal PDFData() As Byte, ByVal PDFFileName As String, ByVal userState As Object)
            If (Me.SendInvoiceEmailOperationCompleted Is Nothing) Then
                Me.SendInvoiceEmailOperationCompleted = AddressOf Me.OnSendInvoiceEmailOperationCompleted
            End If
            ' The argument array is built exactly like the blocking call's. Only the cached
            ' callback and userState are added.
            Me.InvokeAsync("SendInvoiceEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName}, Me.SendInvoiceEmailOperationCompleted, userState)
        End Sub

        Private Sub OnSendInvoiceEmailOperationCompleted(ByVal arg As Object)
            ' With no subscriber the result is dropped silently, including any error reported in
            ' invokeArgs.
            If (Not (Me.SendInvoiceEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendInvoiceEmailCompleted(Me, New SendInvoiceEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancellation is keyed on the userState object that was handed to an Async method. To
        ''' single out one pending call, start it with its own state object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as non-local, so the constructor and the Url setter treat
            ' it like a remote endpoint.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' so both callers need an absolute URL.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
