Namespace Valvomex.Esp
    ''' <summary>
    ''' The Spanish texts that ImportForm's template look-ups (Funciones.ayudaF4x_) name as
    ''' Valvomex.Esp.Resources.
    ''' </summary>
    Friend Module Resources
        ''' <summary>The heading of the book list's column in the look-up.</summary>
        Public Const BOOK_LIST_LEGEND As String = "Libro"
    End Module
End Namespace
