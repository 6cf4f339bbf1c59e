' Holds an activity type's number and description, with FieldName giving the columns NUM_DOC and
' DescrTipo they map to.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ScheduleActivityTypeInfo

#Region " Propiedades "

        Public Property Id As Integer
        Public Property Name As String = String.Empty
#End Region

#Region " Nombre de campos "
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Name As String = "DescrTipo"

        End Class
#End Region

    End Class
End Namespace
