' The *CompletedEventHandler delegates of the DbMinetraWS web-service proxy, which raises each one
' when its asynchronous call finishes (normally generated into Reference.vb).
Namespace DbMinetraWS

    Public Delegate Sub DeleteProductCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteProductCompletedEventArgs)

    Public Delegate Sub GetDbMinetraConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDbMinetraConnectionCompletedEventArgs)

    Public Delegate Sub GetProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCompletedEventArgs)

    Public Delegate Sub GetProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsCompletedEventArgs)

    Public Delegate Sub GetProjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetProjectCompletedEventArgs)

    Public Delegate Sub GetProjectsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProjectsCompletedEventArgs)

    Public Delegate Sub GetRootUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetRootUserCompletedEventArgs)

    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    Public Delegate Sub SaveDbMinetraConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As SaveDbMinetraConnectionCompletedEventArgs)

    Public Delegate Sub SaveLicenceCompletedEventHandler(ByVal sender As Object, ByVal e As SaveLicenceCompletedEventArgs)

    Public Delegate Sub SaveProductCompletedEventHandler(ByVal sender As Object, ByVal e As SaveProductCompletedEventArgs)

    Public Delegate Sub SaveProjectCompletedEventHandler(ByVal sender As Object, ByVal e As SaveProjectCompletedEventArgs)

    Public Delegate Sub SaveRootUserCompletedEventHandler(ByVal sender As Object, ByVal e As SaveRootUserCompletedEventArgs)

End Namespace
