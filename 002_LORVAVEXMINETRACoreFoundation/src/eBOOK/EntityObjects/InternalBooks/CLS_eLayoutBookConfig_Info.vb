Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Links a layout configuration to a book. eLayoutConfigId holds a CLS_eLayoutConfig_Info Id,
    ''' and BookId holds the book's Id. BookName is kept beside BookId in its own column. Field
    ''' configurations point at this row through eLayoutBookConfigId, not at the layout itself.
    ''' </summary>
    Public Class CLS_eLayoutBookConfig_Info
#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the number Id of the layout configuration
        ''' </summary>
        Public Property eLayoutConfigId() As Integer

        ''' <summary>
        ''' Indicates the number Id of the book
        ''' </summary>
        Public Property BookId() As Integer

        ''' <summary>
        ''' Indicates the name of the book
        ''' </summary>
        Public Property BookName() As String

#End Region
        ''' <summary>
        ''' Clase que representa los identificadores del objeto publicado en el diccionario de datos
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Identificador de la propiedad que representa el ID en el libro seteado en la base de datos
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            ''' <summary>
            ''' Identificador de la propiedad que representa el id de la configuracion del layout
            ''' </summary>
            Public Const eLayoutConfigId As String = "eLayoutConfigId"

            ''' <summary>
            ''' Identificador de la propiedad que representa el id del libro 
            ''' </summary>
            Public Const BookId As String = "BookId"

            ''' <summary>
            ''' Identificador de la propiedad que representa el nombre del libro 
            ''' </summary>
            Public Const BookName As String = "BookName"
        End Class
    End Class
End Namespace
