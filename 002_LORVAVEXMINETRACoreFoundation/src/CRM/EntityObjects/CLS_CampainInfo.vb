' Holds a campaign's Id, Name and Description, and its constants give their stored names.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.Controllers

Namespace CRM.EntityObjects
    Public Class CLS_CampainInfo

        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
        End Class

        ''' <summary>
        ''' Id is a Long here, unlike the Integer ids of the sibling entities.
        ''' </summary>
        Public Property Id As Long
        ''' <summary>
        ''' Name and Description start as empty strings rather than Nothing.
        ''' </summary>
        Public Property Name As String = String.Empty
        Public Property Description As String = String.Empty

    End Class
End Namespace
