' Holds a department's key and description; only the key has a database column name defined.
Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_DepartamentoInfo
        Public Class FieldNames
            Public Const CveDepartamento As String = "CveDepartamento"
        End Class

        Public Property CveDepartamento As String
        Public Property Descripcion As String
    End Class
End Namespace
