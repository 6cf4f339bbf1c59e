Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' One field of a layout for one book. FieldName names the field, and ValueIndex and
    ''' ValueLenght give the index and length of its value. eLayoutBookConfigId points to
    ''' CLS_eLayoutBookConfig_Info, so these settings belong to one layout and book pair. On a new
    ''' object IsMandatory is False and both numbers are 0. The property and its constant share the
    ''' spelling ValueLenght, which is the stored column name.
    ''' </summary>
    Public Class CLS_eLayoutFieldConfig_Info
#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the number Id of the layout book configuration
        ''' </summary>
        Public Property eLayoutBookConfigId() As Integer

        ''' <summary>
        ''' Indicates the FieldName that has FieldConfig object in the table in the database
        ''' </summary>
        Public Property FieldName() As String

        ''' <summary>
        ''' Indicates the ValueIndex that has FieldConfig object in the table in the database
        ''' </summary>
        Public Property ValueIndex() As Integer

        ''' <summary>
        ''' Indicates the ValueLenght that has FieldConfig object in the table in the database
        ''' </summary>
        Public Property ValueLenght() As Integer

        ''' <summary>
        ''' Indicaes if the Field Config is Mandatory
        ''' </summary>
        Public Property IsMandatory As Boolean

#End Region
        ''' <summary>
        ''' Clase que representa los identificadores del objeto publicado en el diccionario de datos
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Identificador de la propiedad que representa el ID del nombre del campo en el libro seteado en la base de datos
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            ''' <summary>
            ''' Identificador de la propiedad que representa el id de la configuracion del layout del libro
            ''' </summary>
            Public Const eLayoutBookConfigId As String = "eLayoutBookConfigId"

            ''' <summary>
            ''' Identificador de la propiedad que representa el nombre del campo seteado en la base de datos
            ''' </summary>
            Public Const FieldName As String = "FieldName"

            ''' <summary>
            ''' Identificador de la propiedad que representa el indice del valor seteado en la base de datos
            ''' </summary>
            Public Const ValueIndex As String = "ValueIndex"

            ''' <summary>
            ''' Identificador de la propiedad que representa la longtud  del valor seteado en la base de datos
            ''' </summary>
            Public Const ValueLenght As String = "ValueLenght"

            ''' <summary>
            ''' Indica si el campo es obligatorio
            ''' </summary>
            Public Const IsMandatory As String = "IsMandatory"
        End Class
    End Class
End Namespace
