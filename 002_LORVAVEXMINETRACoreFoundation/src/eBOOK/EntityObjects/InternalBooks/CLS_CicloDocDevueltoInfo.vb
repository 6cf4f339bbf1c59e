' Describes the header record of a document returned in a signing cycle: FieldNames gives each
' column name and the properties carry the typed values, with Detalle holding the detail rows.
' Detalle is not created here, so it stays Nothing until a caller assigns a list.
Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Define las propiedades de la tabla de Documentos Devueltos
    ''' </summary>
    Public Class CLS_CicloDocDevueltoInfo

        ' Field Name
        ' ------------------------------------
        Public Class FieldNames
            ''' <summary>
            ''' Spelled "Num_Doc" here but "NUM_DOC" in the other entity classes, so a
            ''' case-sensitive column lookup needs this exact spelling.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const CicloId As String = "CicloId"
            Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
            Public Const FechaDevolucion As String = "FechaDevolucion"
            Public Const Iniciales As String = "Iniciales"
            Public Const MotivoDevolucion As String = "MotivoDevolucion"
            Public Const OrdenPasoDestino As String = "OrdenPasoDestino"
            Public Const OrdenPasoOrigen As String = "OrdenPasoOrigen"
            Public Const ClaveSerie As String = "ClaveSerie"
            Public Const FolioSerie As String = "FolioSerie"
            Public Const DescripcionDevolucion As String = "DescripcionDevolucion"
        End Class

        Public Property Id As Integer
        Public Property CicloId As Double
        Public Property GrupoFirmanteId As Double
        Public Property FechaDevolucion As Date
        Public Property Iniciales As String
        Public Property MotivoDevolucion As String
        Public Property OrdenPasoDestino As Integer
        Public Property OrdenPasoOrigen As Integer
        Public Property ClaveSerie As String
        Public Property FolioSerie As Integer
        ''' <summary>
        ''' The property name differs from the DescripcionDevolucion constant, so mapping that pairs
        ''' constants with properties by name will not match these two.
        ''' </summary>
        Public Property DescripcionDevuelto As String
        Public Property Detalle As List(Of CLS_CicloDocDevueltoDETInfo)

    End Class
End Namespace
