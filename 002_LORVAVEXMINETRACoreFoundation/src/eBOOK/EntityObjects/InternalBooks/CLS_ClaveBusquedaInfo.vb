Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>Clase que almacena la represetacion de un elemento de la clase CLS_ClaveBusqueda</summary>
    <Serializable()> _
    Public Class CLS_ClaveBusquedaInfo

#Region "Propiedades"
        Public Property CveBusqueda() As String

        Public Property Descripcion() As String

        Public Property TipoPolizaSAT() As String

#End Region
#Region "Constructor"

        ''' <summary>Constructor de la clase CLS_ClaveBusquedaInfo</summary>
        Public Sub New()

        End Sub

#End Region

        ''' <summary>Nombres de las propiedades de la tabla</summary>
        Public Class FieldNames
            ''' <summary>
            ''' Column names used when reading or writing this table. Changing a value here changes
            ''' which database column is used, not the property name.
            ''' </summary>
            Public Const CveBusqueda As String = "CveBusqueda"
            Public Const Descripcion As String = "Descripcion"
            Public Const CveEquivContpaq As String = "CveEquivContpaq"
            Public Const TipoPolizaSAT As String = "TipoPolizaSAT"
        End Class

    End Class
End Namespace
