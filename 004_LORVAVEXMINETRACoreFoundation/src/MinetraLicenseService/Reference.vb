' Wraps the outcome of asynchronous SOAP web service calls (System.Web.Services) in
' completion-event argument classes, one class per result type. Each class's Friend constructor
' takes the raw result array, the error, the cancel flag and the caller's state, and passes the
' last three to AsyncCompletedEventArgs. Reading Result first checks for failure or cancellation
' and only then converts element 0 of the array to the declared type. Option Strict Off lets those
' conversions from Object compile, so for value and String results the Visual Basic runtime
' conversion rules apply at run time instead of a strict cast.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraLicenseService

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class GetProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Hidden from debugger variable windows so only Result is inspected; element 0 is the
        ''' single slot any Result getter here reads.
        ''' </summary>
        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can create the args; the exception and cancelled
        ''' values passed here decide whether Result throws later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps these as Error, Cancelled and UserState, which
            ' RaiseExceptionIfNecessary inspects on every Result read.
            MyBase.New(exception, cancelled, userState)
            ' Stores a reference to the caller's array, not a copy, so a later change to element 0
            ' by the creator shows through Result.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_ProjectInfo
            Get
                ' If Error is set this throws a TargetInvocationException wrapping it, otherwise
                ' if Cancelled is True it throws InvalidOperationException, so a failed or
                ' cancelled call never reaches the cast below.
                Me.RaiseExceptionIfNecessary
                ' A Nothing results array gives NullReferenceException and an empty one
                ' IndexOutOfRangeException; an element of another reference type gives
                ' InvalidCastException, while a Nothing element is returned as Nothing.
                Return CType(Me.results(0),CLS_ProjectInfo)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class GetProjectSerialKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Same role as in the other classes here: holds the raw reply, with element 0 as the value
        ''' Result returns.
        ''' </summary>
        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        ''' <summary>
        ''' Callers outside this assembly only receive these args through completion handlers; they
        ''' cannot construct them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_SatelliteSerialKeyInfo()
            Get
                ' Must run before the cast, otherwise a failed call would surface as a misleading
                ' cast or index error instead of the real exception.
                Me.RaiseExceptionIfNecessary
                ' The element must already be a CLS_SatelliteSerialKeyInfo array; an empty array
                ' is returned as is and stays distinct from a Nothing element, so callers may need
                ' to check both.
                Return CType(Me.results(0),CLS_SatelliteSerialKeyInfo())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class GetProjectsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error may be set even when results holds data; Result still throws in that case,
            ' because the check runs first.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_ProjectInfo()
            Get
                ' Reading Result on a cancelled call throws, so handlers that may see cancellation
                ' should test Cancelled before touching Result.
                Me.RaiseExceptionIfNecessary
                ' Returns the same array object held in results, so every handler reading Result
                ' shares it and sees changes another one makes to its elements.
                Return CType(Me.results(0),CLS_ProjectInfo())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class GetSatelliteSerialKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState lets the starter of the call match this completion to its request when
            ' several calls run at once.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_SatelliteSerialKeyInfo
            Get
                ' Throws on each read, not just the first, because the base class stores no record
                ' of an earlier check.
                Me.RaiseExceptionIfNecessary
                ' Single-object result; a Nothing element means the reply carried no object and is
                ' passed back unchanged.
                Return CType(Me.results(0),CLS_SatelliteSerialKeyInfo)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class GetTellMeProjectsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Each args class reads only the first slot of results, so any further elements stay
            ' unused.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_ProjectTellMeInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' Array cast with no element-type conversion; an array of any other element type
                ' fails with InvalidCastException.
                Return CType(Me.results(0),CLS_ProjectTellMeInfo())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class GetTrainingSatellitesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CLS_SatelliteInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty array and a Nothing element both mean no items, and callers iterating
                ' the result must guard against the Nothing case.
                Return CType(Me.results(0),CLS_SatelliteInfo())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class GetVersionByLicenseAndProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The DataTable arrives inside results; this class neither clones nor validates it.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' Reference cast: the returned DataTable is the stored object itself, so rows
                ' added or removed by one handler are visible to later readers of Result.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' As in every Result getter here, the error check comes before any access to
                ' results.
                Me.RaiseExceptionIfNecessary
                ' Converted by Visual Basic runtime rules: a Nothing element returns Nothing, and
                ' a boxed number would be turned into its text instead of failing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class ListasRFCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The exception argument is whatever the completing code observed; this class does not
            ' inspect it.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Throws before the cast when the call failed, so an error never comes back as a
                ' Nothing array.
                Me.RaiseExceptionIfNecessary
                ' Requires an actual String array; a Nothing element is returned as Nothing, not
                ' as an empty array.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class LoadBlacklistCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Value-typed result, so the check here is the only way a failure surfaces; the
                ' conversion itself never signals it.
                Me.RaiseExceptionIfNecessary
                ' Under runtime conversion a Nothing element becomes 0, so 0 cannot tell an absent
                ' value from a real zero; a boxed Long of 5 gives 5, but one above
                ' Integer.MaxValue throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class LoadBlacklistIndividualCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Same conversion as the other Integer result: a Nothing element reads as 0, and
                ' an out-of-range Long throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class RecoverSecurityCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Cancelled takes effect only when Error is Nothing; with both set, the wrapped
                ' error is what the caller sees.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False, so a missing value looks like a negative
                ' answer; a boxed string such as "True" would convert to True by runtime rules.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class RegisterSatelliteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                ' Must precede the conversion, because a Nothing element would otherwise quietly
                ' read as 0 on a failed call.
                Me.RaiseExceptionIfNecessary
                ' Widening from a boxed Integer works, so 7 becomes 7L; a Nothing element becomes
                ' 0L.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class RegisterSatelliteSerialKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Same Boolean conversion as above: Nothing reads as False, which callers cannot
                ' tell apart from an explicit False reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class RegisterTellMeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing reads as 0L and a boxed Integer widens, so callers receive a Long either
                ' way.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class SatelliteSerialIsValidForRegisterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Runtime String conversion: Nothing stays Nothing, so check for Nothing before
                ' using the text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class SaveInfoCambioCFDI33CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields 0 and a Long outside Integer range throws
                ' OverflowException, following the same rules as the other Integer results.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")> _
    Public Class SaveSecurityInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)> _
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' False is returned both for an explicit False and for a Nothing element; a failed
                ' or cancelled call throws above instead of returning False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

End Namespace
