Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Rule checked on one configured field, linked by eLayoutFieldConfigId. MessageAlert is the
    ''' text shown when the condition is not met, and LevelRisk is a Double. ComparatorType is a
    ''' plain Integer with no enum in this class. ComparatorValue is kept as text whatever the
    ''' comparison. Inside this class the bare name Regex means the property, so code here that
    ''' needs System.Text.RegularExpressions.Regex must qualify it.
    ''' </summary>
    Public Class CLS_eLayoutFieldValidation_Info
#Region "Properties"
        ''' <summary>
        ''' Indicates the number Id of the object in the table in the database
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates the number Id of the layout field configuration
        ''' </summary>
        Public Property eLayoutFieldConfigId() As Integer

        ''' <summary>
        ''' Nivel de riesgo
        ''' </summary>
        Public Property LevelRisk As Double

        ''' <summary>
        ''' Mensaje a desplegar cuando la condicion no se cumpla
        ''' </summary>
        Public Property MessageAlert As String


        ''' <summary>
        ''' Tipo de comparador
        ''' </summary>
        Public Property ComparatorType As Integer

        ''' <summary>
        ''' Valor a comparar
        ''' </summary>
        Public Property ComparatorValue As String

        ''' <summary>
        ''' Expresión regular
        ''' </summary>
        Public Property Regex As String
#End Region
        ''' <summary>
        ''' Clase que representa los identificadores del objeto publicado en el diccionario de datos
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Identificador de la propiedad que representa el ID  en el libro seteado en la base de datos
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            ''' <summary>
            ''' Identificador de la propiedad que representa el ID de la configuracion del campo  en el libro seteado en la base de datos
            ''' </summary>
            Public Const eLayoutFieldConfigId As String = "eLayoutFieldConfigId"

            ''' <summary>
            ''' Identificador de la propiedad que representa el nivel de riesgo
            ''' </summary>
            Public Const LevelRisk As String = "LevelRisk"

            ''' <summary>
            ''' Identificador de la propiedad que representa el mensaje a desplegar
            ''' </summary>
            Public Const MessageAlert As String = "MessageAlert"

            ''' <summary>
            ''' Identificador de la propiedad que representa el comparador
            ''' </summary>
            Public Const ComparatorType As String = "ComparatorType"

            ''' <summary>
            ''' Identificador de la propiedad que representa el valor a comparar
            ''' </summary>
            Public Const ComparatorValue As String = "ComparatorValue"

            ''' <summary>
            ''' Identificador de la propiedad que representa la expresión regular
            ''' </summary>
            Public Const Regex As String = "Regex"


        End Class
    End Class
End Namespace
