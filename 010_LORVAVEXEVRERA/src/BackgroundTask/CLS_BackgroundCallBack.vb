' Runs a caller-supplied thread as a background thread and lets the worker report back through an
' event. The event is raised on the synchronization context that was captured when the object was
' built. The worker calls FireEvent, which posts a wrapped response to that context. Cancellation
' is cooperative: CancelTask only sets a flag that the worker must poll.
Imports System.ComponentModel
Imports System.Threading

Namespace BackgroundTask

    Public Class CLS_BackgroundCallBack

        Private _CancellationPending As Boolean
        ''' <summary>
        ''' Captured once at construction, so events reach the thread that created the object. With
        ''' no current context, the default one posts to the thread pool.
        ''' </summary>
        Public ReadOnly SyncContext As SynchronizationContext = AsyncOperationManager.SynchronizationContext

        Public Event GralCallBack As EventHandler(Of CLS_BackgroundResponse)
        Public Property obj As Object
        Public Property ThreadToRun As Threading.Thread

        Public ReadOnly Property CancellationPending As Boolean
            Get
                Return _CancellationPending
            End Get
        End Property

        Public Sub New()

        End Sub

        Public Sub New(ByVal _obj As Object)
            MyClass.obj = _obj
        End Sub

        Private Sub OnFireEvent(ByVal response As CLS_BackgroundResponse)
            ' The sender is obj when it is set, otherwise this object.
            RaiseEvent GralCallBack(If(obj, Me), response)
        End Sub

        Public Sub RunMethod()
            _CancellationPending = False
            If ThreadToRun Is Nothing Then Return
            ThreadToRun.IsBackground = True
            ThreadToRun.Start()
        End Sub

        Public Sub RunMethod(ByVal _ThreadToRun As Thread)
            MyClass.ThreadToRun = _ThreadToRun
            RunMethod()
        End Sub

        Public Sub FireEvent(ByVal ResponseInfo As CLS_BackgroundResponseInfo)
            SyncContext.Post(Sub(state) OnFireEvent(New CLS_BackgroundResponse(ResponseInfo)), Nothing)
        End Sub

        Public Sub CancelTask()
            _CancellationPending = True
        End Sub

        Public Sub Abort()
            ThreadToRun.Abort()
        End Sub

    End Class

End Namespace
