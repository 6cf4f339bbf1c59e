Public NotInheritable Class MainForm

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs; keep it first.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
