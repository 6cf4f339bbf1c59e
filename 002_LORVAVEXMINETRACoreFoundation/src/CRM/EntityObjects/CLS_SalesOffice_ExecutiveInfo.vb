' Pairs a sales office id with an executive id under its own Id, all Integer, while
' CLS_SalesOfficeInfo uses Long.
Namespace CRM.EntityObjects
Public Class CLS_SalesOffice_ExecutiveInfo

    Public Property Id As Integer
    Public Property SalesOfficeId As Integer
    Public Property ExecutiveId As Integer

    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const SalesOfficeId As String = "SalesOfficeId"
        Public Const ExecutiveId As String = "ExecutiveId"
    End Class
End Class
End Namespace
