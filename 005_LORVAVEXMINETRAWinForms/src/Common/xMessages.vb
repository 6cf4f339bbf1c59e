' Status bar and message box texts that xVideos reads:
' the "loading" status message, and the product caption of its message boxes.
Namespace Global.LORVAVEX.MINETRA.Controls
    Public Module xMessages
        Public Const Loading As String = "Cargando..."
    End Module
End Namespace

Public Module xCaptions
        ''' <summary>The running program's title, the caption of its message boxes.</summary>
        Public ReadOnly Property xEBookNameFormated As String
            Get
                Return My.Application.Info.Title
            End Get
        End Property
End Module
