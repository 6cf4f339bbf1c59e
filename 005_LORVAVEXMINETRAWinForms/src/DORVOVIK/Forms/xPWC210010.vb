' Opened by the messages list xPWR100010 (ShowEntireForm), which hands it the list's own
' FlagsBindingSource: the message viewer xPWC260010 opened on that source's current message.
Namespace DORVOVIK.Forms
Public Class xPWC210010
    Inherits xPWC260010

    Private _FlagsBindingSource As BindingSource

    Public Property FlagsBindingSource As BindingSource
        Get
            Return _FlagsBindingSource
        End Get
        Set(value As BindingSource)
            _FlagsBindingSource = value
            MessageInfo = If(value Is Nothing, Nothing, TryCast(value.Current, CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo))
        End Set
    End Property

End Class
End Namespace
