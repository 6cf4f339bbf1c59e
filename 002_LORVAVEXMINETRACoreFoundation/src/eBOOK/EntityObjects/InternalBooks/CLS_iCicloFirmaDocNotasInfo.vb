Option Strict On
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_iCicloFirmaDocNotasInfo
        Public Class FieldNames
            ''' <summary>
            ''' The name texts match their properties except Id, which maps to Num_Doc as in the
            ''' other classes here.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const IdCiclo As String = "IdCiclo"
            Public Const BookIdDoc As String = "BookIdDoc"
            Public Const IdDocumento As String = "IdDocumento"
            Public Const ClaveUsuario As String = "ClaveUsuario"
            Public Const Nota As String = "Nota"
            Public Const Cancelado As String = "Cancelado"
        End Class
        Public Property Id As Integer
        Public Property IdCiclo As Double
        Public Property BookIdDoc As Double
        Public Property IdDocumento As Double
        Public Property ClaveUsuario As String
        Public Property Nota As String
        ''' <summary>
        ''' Cancelado is Boolean here, while the anticipo detail class keeps a flag of the same name
        ''' as Integer, so values moved between them need an explicit conversion under Option
        ''' Strict.
        ''' </summary>
        Public Property Cancelado As Boolean
    End Class
End Namespace
