''' <summary>
''' Members of GLOBAL that the part's files use and GLOBAL.vb does not hold.
''' </summary>
Partial Public Module [GLOBAL]

    ''' <summary>Caption of the part's message boxes.</summary>
    Public ReadOnly Property MESS_TITLE As String
        Get
            Return My.Resources.Application_Title
        End Get
    End Property

    ''' <summary>Caption of Funciones' error messages.</summary>
    Public ReadOnly Property AplicationName As String
        Get
            Return My.Resources.Application_Title
        End Get
    End Property

    ''' <summary>
    ''' End-of-message marker of the TCP messages; CLS_Client splits on the same hidden string.
    ''' </summary>
    Friend ReadOnly Property ClientSeparator As String
        Get
            Return p.a(155815213)
        End Get
    End Property

End Module
