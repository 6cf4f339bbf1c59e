''' <summary>
''' Carries the outcome of asynchronous web-service calls to their completion handlers. Each
''' event-args class keeps the raw result array it receives when a call finishes. Its GetResult
''' first lets the base class throw for a failed or cancelled call, then reads the first slot as a
''' Boolean. The delegates give the handler signatures, each pairing a sender with one of these
''' argument types.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public NotInheritable Class CheckCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw values returned by the call; only index 0 is ever read.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in the same assembly can create these; exception and cancelled go to
    ''' the base class, which GetResult checks.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public Function GetResult() As Boolean
        ' Throws TargetInvocationException wrapping the error if the call failed, or
        ' InvalidOperationException if it was cancelled, so a bad result is not returned silently.
        Me.RaiseExceptionIfNecessary()
        ' A Nothing slot converts to False, while a null or empty array throws here instead.
        Return CType(Me.results(0), Boolean)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public NotInheritable Class VerifyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public Function GetResult() As Boolean
        ' Failure or cancellation surfaces as an exception before the array is touched, so callers
        ' need no separate Error check.
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), Boolean)
    End Function
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public NotInheritable Class QueryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public Function GetResult() As Boolean
        Me.RaiseExceptionIfNecessary()
        ' For example, a results array holding one boxed True yields True, and a boxed string
        ' "True" also converts at run time.
        Return CType(Me.results(0), Boolean)
    End Function
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public NotInheritable Class ProcessCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public Function GetResult() As Boolean
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), Boolean)
    End Function
End Class

''' <summary>
''' Each handler receives a sender and the matching typed arguments, from which it calls GetResult.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub ProcessCompletedHandler(ByVal sender As Object, ByVal e As ProcessCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub UpdateCompletedHandler(ByVal sender As Object, ByVal e As StringCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub SaveCompletedHandler(ByVal sender As Object, ByVal e As BooleanCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub CheckCompletedHandler(ByVal sender As Object, ByVal e As CheckCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub VerifyCompletedHandler(ByVal sender As Object, ByVal e As VerifyCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
Public Delegate Sub QueryCompletedHandler(ByVal sender As Object, ByVal e As QueryCompletedEventArgs)
