' Wraps one response info object so it can travel as event data.
Namespace BackgroundTask

    Public Class CLS_BackgroundResponse

        Public ReadOnly Property Response As CLS_BackgroundResponseInfo

        Public Sub New(ByVal _Response As CLS_BackgroundResponseInfo)
            Response = _Response
        End Sub

    End Class

End Namespace
