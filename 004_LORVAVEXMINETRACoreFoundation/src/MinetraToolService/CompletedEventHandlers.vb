' The *CompletedEventHandler delegates of the MinetraToolService web-service proxy, which raises each one
' when its asynchronous call finishes (normally generated into Reference.vb).
Namespace MinetraToolService

    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    Public Delegate Sub SendEmail1CompletedEventHandler(ByVal sender As Object, ByVal e As SendEmail1CompletedEventArgs)

    Public Delegate Sub SendEmail2CompletedEventHandler(ByVal sender As Object, ByVal e As SendEmail2CompletedEventArgs)

    Public Delegate Sub SendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailCompletedEventArgs)

    Public Delegate Sub SendInvoiceEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendInvoiceEmailCompletedEventArgs)

End Namespace
