' Holds a named client subset with a description and a text kept in Sentencia, and its constants
' give the stored names, with Id stored as num_doc.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.Controllers

Namespace CRM.EntityObjects
    Public Class CLS_ClientSubsetInfo
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const Sentencia As String = "Sentencia"

        End Class

        Public Property Id As Integer
        Public Property Nombre As String = String.Empty
        Public Property Descripcion As String = String.Empty
        Public Property Sentencia As String = String.Empty

        ''' <summary>
        ''' Returns only Nombre, so list controls and string conversions show the subset by its
        ''' name. A new instance shows an empty string, because Nombre starts empty.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Nombre
        End Function
    End Class
End Namespace
