Namespace eBook.BusinessLayer
''' <summary>
''' Holds only a pair of field names. Nothing here checks that either is set or that the two differ.
''' </summary>
Public Class CLS_FIELDRELATION
    ''' <summary>
    ''' Propiedad que identifica con que se relacionará
    ''' un campo para determinar valores de otro
    ''' </summary>
    ''' <value>Nombre del campo</value>
    ''' <returns>Nombre del campo</returns>
    Public Property SourceField As String
    ''' <summary>
    ''' Propiedad que identifica el nombre del campo a determinar
    ''' </summary>
    ''' <value>Nombre del campo</value>
    ''' <returns>Nombre del campo</returns>
    Public Property TargetField As String
End Class
End Namespace
