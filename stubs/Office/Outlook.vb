' Stand-in for Microsoft Outlook's interop (Microsoft.Office.Interop.Outlook): there is no COM and no Outlook here,
' so sending mail through Outlook can't be had. A mail item is built as the code asks (subject, body, recipients,
' attachments, whose files must exist); Send then fails as it does where Outlook can't be reached.
' Application carries the ProgId "Outlook.Application", so CreateObject finds it too.

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    <ProgId("Outlook.Application")>
    Public Class Application
        ''' <summary>A new, unsent item of the given type.</summary>
        Public Function CreateItem(itemType As OlItemType) As Object
            If itemType <> OlItemType.olMailItem Then Throw New ArgumentOutOfRangeException(NameOf(itemType))
            Return New MailItem()
        End Function
    End Class

    Public Interface _MailItem
        Property Subject As String
        Property HTMLBody As String
        Property [To] As String
        Property CC As String
        ReadOnly Property Attachments As Attachments
        Sub Send()
    End Interface

    Public Class MailItem
        Implements _MailItem

        Public Property Subject As String Implements _MailItem.Subject
        Public Property HTMLBody As String Implements _MailItem.HTMLBody
        Public Property [To] As String Implements _MailItem.To
        Public Property CC As String Implements _MailItem.CC
        Public ReadOnly Property Attachments As New Attachments Implements _MailItem.Attachments

        Public Sub Send() Implements _MailItem.Send
            If String.IsNullOrWhiteSpace([To]) AndAlso String.IsNullOrWhiteSpace(CC) Then Throw New COMException("There must be at least one name or contact group in the To, Cc, or Bcc box.")
            Throw New COMException("Outlook is not available on this machine; the message was not sent.")
        End Sub
    End Class

    Public Class Attachments
        Private ReadOnly _items As New List(Of Attachment)

        ''' <summary>Attaches a copy of the file at source; Position and DisplayName are kept as given.</summary>
        Public Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing, Optional DisplayName As Object = Nothing) As Attachment
            Dim path As String = Convert.ToString(Source)
            If Not IO.File.Exists(path) Then Throw New COMException("Cannot add the attachment; no file was found at " & path & ".")
            Dim item As New Attachment(path, If(DisplayName Is Nothing, IO.Path.GetFileName(path), Convert.ToString(DisplayName)))
            _items.Add(item)
            Return item
        End Function
    End Class

    Public Class Attachment
        Friend Sub New(fileName As String, displayName As String)
            Me.FileName = fileName
            Me.DisplayName = displayName
        End Sub

        Friend ReadOnly Property FileName As String
        Friend ReadOnly Property DisplayName As String
    End Class

End Namespace
