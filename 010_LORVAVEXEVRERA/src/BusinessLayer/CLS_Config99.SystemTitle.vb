' The title that the dashboard editor (005 xEBD470010) gives its message boxes (CONFIG.SystemTitle): the project's name.
Namespace BusinessLayer

    Partial Public Class CLS_Config99

        ''' <summary>The system's title on message boxes: the name of the project the settings are for.</summary>
        Public ReadOnly Property SystemTitle As String
            Get
                Return Me.ProjectName
            End Get
        End Property

    End Class

End Namespace
