' i18n.Translate: the translation of a plain text of the screens (xEBC750011 calls it for its title, xEBC810010
' for its messages). No part holds a translation table, so each text is returned as it is given.
Public Class i18n

    Public Shared Function Translate(ByVal Text As String) As String
        Return Text
    End Function

End Class
