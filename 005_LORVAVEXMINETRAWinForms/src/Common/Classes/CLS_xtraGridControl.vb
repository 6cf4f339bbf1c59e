' CLS_xtraGridControl: the grid-layout helper that xEBC560013's closing creates (New CLS_xtraGridControl) and
' then leaves unused. It has no members.
Namespace Common.Classes
    Public Class CLS_xtraGridControl
    End Class
End Namespace
