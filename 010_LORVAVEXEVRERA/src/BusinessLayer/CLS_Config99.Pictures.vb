' The folder of the program's pictures that the user form xPWC100012 looks in (CONFIG.PicturesDirectory plus
' a file name) to decide whether the directory-user fields are shown; without the member the form can't load.
Namespace BusinessLayer

    Partial Public Class CLS_Config99

        ''' <summary>The Pictures folder beside the program (PATH_STRING), with a closing separator.</summary>
        Public ReadOnly Property PicturesDirectory As String
            Get
                Return System.IO.Path.Combine(PATH_STRING, "Pictures") & System.IO.Path.DirectorySeparatorChar
            End Get
        End Property

    End Class

End Namespace
