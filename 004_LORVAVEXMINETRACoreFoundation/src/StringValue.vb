''' <summary>
''' Holds a mutable string through GetText and SetText; HadeYUa always returns 2.
''' </summary>
Friend NotInheritable Class StringValue
    Inherits ByteSource
    Private m_text As String

    Public Function GetText() As String
        Return Me.m_text
    End Function

    Public Sub SetText(ByVal text As String)
        Me.m_text = text
    End Sub

    Public Overrides Function HadeYUa() As Byte
        Return 2
    End Function
End Class
