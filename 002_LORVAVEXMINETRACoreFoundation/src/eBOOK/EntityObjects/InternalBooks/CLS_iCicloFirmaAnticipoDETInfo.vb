Option Strict On
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_iCicloFirmaAnticipoDETInfo
        ''' <summary>
        ''' Each constant holds the name text for the property of the same name; only Id's text
        ''' differs from its property name.
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' The Id property's name text is Num_Doc, so anything that finds Id through this
            ''' constant uses Num_Doc.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const Cancelado As String = "Cancelado"
            Public Const IdDocto As String = "IdDocto"
            Public Const BookNumId As String = "BookNumId"
            Public Const FolioSerieAnticipo As String = "FolioSerieAnticipo"
            Public Const Procesado As String = "Procesado"
        End Class
        Public Property Id As Integer
        ''' <summary>
        ''' Cancelado and Procesado are Integer flags here, unlike the Boolean Cancelado in
        ''' CLS_iCicloFirmaDocNotasInfo.
        ''' </summary>
        Public Property Cancelado As Integer
        Public Property IdDocto As Double
        Public Property BookNumId As Double
        Public Property FolioSerieAnticipo As Double
        Public Property Procesado As Integer
    End Class
End Namespace
