Option Strict On
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_iDigitalizador_DoctosInfo
        ''' <summary>
        ''' Each constant names its property's field by the same text, except Id, whose text is
        ''' Num_Doc; the order of the constants differs from the order of the properties.
        ''' </summary>
        Public Class FieldNames
            Public Const Id As String = "Num_Doc"
            Public Const CicloId As String = "CicloId"
            Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
            Public Const Descripcion As String = "Descripcion"
            Public Const ArchivoDir As String = "ArchivoDir"
            Public Const FileSize As String = "FileSize"
            Public Const FileData As String = "FileData"
            Public Const DocId As String = "DocId"
            Public Const BookId As String = "BookId"
            Public Const FileType As String = "FileType"
            Public Const FileName As String = "FileName"
            Public Const FileDeleted As String = "FileDeleted"
        End Class
        Public Property Id As Integer
        Public Property Descripcion As String
        ''' <summary>
        ''' CicloId, GrupoFirmanteId, DocId and BookId are Integer here, while the same kinds of
        ''' keys in the anticipo classes are Double, so Option Strict demands explicit conversion
        ''' when copying between them.
        ''' </summary>
        Public Property CicloId As Integer
        Public Property GrupoFirmanteId As Integer
        Public Property ArchivoDir As String
        ''' <summary>
        ''' FileSize is typed String, so any size arithmetic must first parse it.
        ''' </summary>
        Public Property FileSize As String
        Public Property FileData As Double
        Public Property DocId As Integer
        Public Property BookId As Integer
        Public Property FileType As String
        Public Property FileName As String
        ''' <summary>
        ''' FileDeleted is a Boolean flag on the record itself, which defaults to False on a new
        ''' instance.
        ''' </summary>
        Public Property FileDeleted As Boolean
    End Class
End Namespace
