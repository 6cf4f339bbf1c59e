' Defines a serializable email-account record and a service client whose two methods fetch that
' record by code and license. The record's setters store a new value only when it differs from the
' current one. They then raise PropertyChanged with the property's name, so bound views refresh
' only on a change the setter detects. The client passes each call unchanged to the channel from
' its WCF base class, so the endpoint and binding come from how the client is built or configured.
' Members received on the wire that this contract does not declare are kept in ExtensionData and
' written back on the next serialization.
Imports System.ServiceModel

Namespace MinetraConfig

<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="CLS_Email_Info", [Namespace]:="http://schemas.datacontract.org/2004/07/MinetraConfigCore.EntityObjects"),  _
 System.SerializableAttribute()>  _
Public Class CLS_Email_Info
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Keeps wire members this contract does not declare. NonSerialized keeps them out of binary
    ''' serialization, while the data contract serializer reads and writes them through
    ''' ExtensionData.
    ''' </summary>
    <System.NonSerializedAttribute(),  _
     System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' Each backing field is marked OptionalField, so a binary payload that lacks it still
    ''' deserializes and leaves the type's default: Nothing, 0 or False.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CodeField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DescriptionField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private EmailField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private IdField As Integer
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private NameField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private PasswordField As String
    
    ''' <summary>
    ''' Port is held as a Double, so a port such as 587 is carried as 587.0, and callers that need
    ''' an integer must convert it.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private PortField As Double
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SSLField As Boolean
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ServerField As String
    
    '''<summary>
    '''Obtiene o establece los datos del objeto de extensión.
    '''</summary>
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Code() As String
        Get
            Return Me.CodeField
        End Get
        Set
            ' String properties detect change by reference, not by content. Assigning a distinct
            ' String instance with the same text, such as a new "ABC" over an existing "ABC",
            ' still stores it and raises the event. Assigning Nothing over Nothing raises nothing.
            If (Object.ReferenceEquals(Me.CodeField, value) <> true) Then
                Me.CodeField = value
                RaisePropertyChanged("Code")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Description() As String
        Get
            Return Me.DescriptionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                Me.DescriptionField = value
                RaisePropertyChanged("Description")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Email() As String
        Get
            Return Me.EmailField
        End Get
        Set
            If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                Me.EmailField = value
                RaisePropertyChanged("Email")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Id() As Integer
        Get
            Return Me.IdField
        End Get
        Set
            ' Value types are compared with Equals, so setting Id to its current value, such as 5
            ' over 5, neither stores nor notifies.
            If (Me.IdField.Equals(value) <> true) Then
                Me.IdField = value
                RaisePropertyChanged("Id")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Name() As String
        Get
            Return Me.NameField
        End Get
        Set
            If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                Me.NameField = value
                RaisePropertyChanged("Name")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Password() As String
        Get
            Return Me.PasswordField
        End Get
        Set
            If (Object.ReferenceEquals(Me.PasswordField, value) <> true) Then
                Me.PasswordField = value
                RaisePropertyChanged("Password")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Port() As Double
        Get
            Return Me.PortField
        End Get
        Set
            ' Double.Equals treats NaN as equal to NaN, unlike the = operator. Assigning NaN over
            ' NaN therefore raises no event.
            If (Me.PortField.Equals(value) <> true) Then
                Me.PortField = value
                RaisePropertyChanged("Port")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SSL() As Boolean
        Get
            Return Me.SSLField
        End Get
        Set
            If (Me.SSLField.Equals(value) <> true) Then
                Me.SSLField = value
                RaisePropertyChanged("SSL")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Server() As String
        Get
            Return Me.ServerField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ServerField, value) <> true) Then
                Me.ServerField = value
                RaisePropertyChanged("Server")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' The delegate is copied to a local first, so a handler removed on another thread between
        ' the check and the call cannot lead to invoking Nothing. PropertyChangedEvent is the
        ' backing field VB creates for the event.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class ServiceClient
    Inherits System.ServiceModel.ClientBase(Of IService)
    Implements IService
    
    ''' <summary>
    ''' Blocks until the service replies, and communication errors or faults from the channel reach
    ''' the caller as exceptions.
    ''' </summary>
    Public Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info Implements IService.GetEmail
        Return MyBase.Channel.GetEmail(code, license)
    End Function
    
    ''' <summary>
    ''' Returns the channel's task without awaiting it, so any failure appears only when the caller
    ''' awaits or inspects the task.
    ''' </summary>
    Public Function GetEmailAsync(ByVal code As String, ByVal license As String) As System.Threading.Tasks.Task(Of CLS_Email_Info) Implements IService.GetEmailAsync
        Return MyBase.Channel.GetEmailAsync(code, license)
    End Function
    
End Class
End Namespace
