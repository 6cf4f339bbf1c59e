' Plain data holder for a market segment's id, code, name and description, with strings defaulting
' to empty rather than Nothing.
Namespace CRM.EntityObjects
Public Class CLS_MarketSegmentInfo

    Public Property Id As Long
    Public Property Code As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Description As String = String.Empty

    ''' <summary>
    ''' Field names for each property; Id maps to "num_doc", not "Id".
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const Code As String = "Code"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
    End Class
End Class
End Namespace
