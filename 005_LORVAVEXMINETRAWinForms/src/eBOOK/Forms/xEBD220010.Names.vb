' The names the fiscal period close (xEBD220010) compares with and reads.
' TipoENTIDAD: the three kinds of process its TipoDeProceso takes (close the fiscal
' year, opening balances of the next year, open the period), kept as their own names, since the
' back office (006) hands the form hidden strings. BooksConfig: the books the form opens by name, their
' Id the book's name.
Namespace eBook.Forms
    Public NotInheritable Class TipoENTIDAD
        Public Const ejercicio As String = "ejercicio"
        Public Const año_siguiente As String = "año_siguiente"
        Public Const periodo As String = "periodo"
    End Class

    Public NotInheritable Class BooksConfig
        Public Class BookConfig
            Public ReadOnly Id As String
            Public Sub New(ByVal Id As String)
                Me.Id = Id
            End Sub
        End Class
        Public Shared ReadOnly BALANZACONSOLIDADA As New BookConfig("BALANZACONSOLIDADA")
        Public Shared ReadOnly BalanzadeComprobacion As New BookConfig("BalanzadeComprobacion")
    End Class
End Namespace
