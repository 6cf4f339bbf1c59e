Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Movement type row. Its FieldNames constants give the column names: Id reads Num_Doc, while
    ''' Clave and Descripcion match their property names. Both strings start as Nothing on a new
    ''' object, since they have no initializer.
    ''' </summary>
    Public Class CLS_TipoMovimientosInfo

#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the Clave that has TipoMovimiento object in the table in the database
        ''' </summary>
        Public Property Clave() As String

        ''' <summary>
        ''' Indicates the Description that has TipoMovimiento object in the table in the database
        ''' </summary>
        Public Property Descripcion() As String
#End Region
        ''' <summary>
        ''' Clase que representa los identificadores del objeto publicado en el diccionario de datos
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Identificador de la propiedad que representa la clave del TipoMovimiento en el libro seteado en la base de datos
            ''' </summary>
            Public Const Clave As String = "Clave"
            ''' <summary>
            ''' Identificador de la propiedad que representa la descripcion del TipoMovimiento en el libro seteado en la base de datos
            ''' </summary>
            Public Const Descripcion As String = "Descripcion"

            ''' <summary>
            ''' Identificador de la propiedad que representa el ID del TipoMovimiento en el libro seteado en la base de datos
            ''' </summary>
            Public Const Id As String = "Num_Doc"

        End Class
    End Class
End Namespace
