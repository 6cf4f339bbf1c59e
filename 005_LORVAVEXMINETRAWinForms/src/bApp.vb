''' <summary>
''' The application's host: the subset list xCRC220010 shows the machine's name as its caption.
''' Written from that caller, the only one.
''' </summary>
Friend Module bApp
    Public Function GetHostName() As String
        Return System.Net.Dns.GetHostName()
    End Function
End Module
