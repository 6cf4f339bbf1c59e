''' <summary>
''' The application's host: the subset list xCRC220010 shows the machine's name as its caption.
''' </summary>
Friend Module bApp
    Public Function GetHostName() As String
        Return System.Net.Dns.GetHostName()
    End Function
End Module
