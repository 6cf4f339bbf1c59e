Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Layout for importing files. It holds the extension of the files it reads, how a line is
    ''' split, the end-of-line text and the decimal separator. SeparationType holds a
    ''' SeparationTypes value as a plain Integer, so nothing here stops an out-of-range number. All
    ''' string settings start as Nothing.
    ''' </summary>
    Public Class CLS_eLayoutConfig_Info
#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the Name that has LayoutConfig object in the table in the database
        ''' </summary>
        Public Property Name() As String

        ''' <summary>
        ''' Indicates the Description that has LayoutConfig object in the table in the database
        ''' </summary>
        Public Property Description() As String

        ''' <summary>
        ''' Indica la extension del archivo
        ''' </summary>
        Public Property FileExtention As String

        ''' <summary>
        ''' Indica el tipo de separación
        ''' </summary>
        Public Property SeparationType As Integer

        ''' <summary>
        ''' Indica el separador
        ''' </summary>
        Public Property Separator As String


        ''' <summary>
        ''' Indica la leyenda de final de linea
        ''' </summary>
        Public Property EndLine As String

        ''' <summary>
        ''' Indica el separador decimal
        ''' </summary>
        Public Property DecimalSeparator() As String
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
            ''' Identificador de la propiedad que representa el nombre 
            ''' </summary>
            Public Const Name As String = "Name"

            ''' <summary>
            ''' Identificador de la propiedad que representa la description 
            ''' </summary>
            Public Const Description As String = "Description"

            ''' <summary>
            ''' Identificador de la propiedad que representa la extension 
            ''' </summary>
            Public Const FileExtention As String = "FileExtention"

            ''' <summary>
            ''' Identificador de la propiedad que representa el tipo de separacion
            ''' </summary>
            Public Const SeparationType As String = "SeparationType"

            ''' <summary>
            ''' Identificador de la propiedad que representa el separador 
            ''' </summary>
            Public Const Separator As String = "Separator"

            ''' <summary>
            ''' Identificador de la propiedad que representa la leyenda de final de linea 
            ''' </summary>
            Public Const EndLine As String = "EndLine"

            ''' <summary>
            ''' Identificador de la propiedad que representa el separador decimal 
            ''' </summary>
            Public Const DecimalSeparator As String = "DecimalSeparator"
        End Class

        ''' <summary>
        ''' These numbers are what SeparationType stores, so renumbering them changes the meaning of
        ''' saved configurations.
        ''' </summary>
        Public Enum SeparationTypes
            ''' <summary>
            ''' Separator mode; the Separator property gives the text used.
            ''' </summary>
            Separador = 0

            ''' <summary>
            ''' Length mode, used instead of a separator.
            ''' </summary>
            Longitud = 1

        End Enum
    End Class
End Namespace
