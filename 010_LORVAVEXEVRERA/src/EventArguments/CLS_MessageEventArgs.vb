Option Explicit On
Option Strict On
Namespace EventArguments
Public Class CLS_MessageEventArgs
    Inherits EventArgs
#Region "Propiedades"
    Public Property Message As String 'Mensaje a enviar en el evento personalizado
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Stores Message as given, Nothing included; handlers can still reassign it.
    ''' </summary>
    Public Sub New(ByVal Message As String)
        Me.Message = Message
    End Sub
#End Region

End Class
End Namespace
