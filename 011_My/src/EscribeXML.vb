' Wraps the results of asynchronous web service calls so completion handlers can read a String or
' Boolean answer, and exposes an application-scoped setting that holds the web service address.
' Each event-args class keeps the results array passed to its constructor and unpacks only its
' first element when its getter runs, after the base class confirms the call neither failed nor
' was cancelled. The settings class keeps one synchronized shared instance, and the address
' property reads from it by key.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public NotInheritable Class StringCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor records the error, the cancellation flag and the caller's state, which
    ''' the getter checks before touching the results.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public Function GetStringResult() As String
        ' Throws the stored exception if the call failed, or an InvalidOperationException if it
        ' was cancelled, so a result is never read from an unfinished call.
        Me.RaiseExceptionIfNecessary
        ' The answer is expected at index 0; an empty array raises IndexOutOfRangeException here.
        Return CType(Me.results(0),String)
    End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public NotInheritable Class BooleanCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public Function GetBooleanResult() As Boolean
        Me.RaiseExceptionIfNecessary
        Return CType(Me.results(0),Boolean)
    End Function
End Class

Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized wraps the single shared instance so that threads share one thread-safe
        ''' settings object.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared Function GetInstance() As MySettings
            Return defaultInstance
        End Function
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://servicios.example/ws/EscribeXML.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>  _
        Public ReadOnly Property ReportesX_WSxml_ServicioEscribeXML() As String
            Get
                ' The key must match the property name; if the configuration file sets no value,
                ' the attribute's default address is returned.
                Return CType(Me("ReportesX_WSxml_ServicioEscribeXML"),String)
            End Get
        End Property
    End Class
End Namespace
