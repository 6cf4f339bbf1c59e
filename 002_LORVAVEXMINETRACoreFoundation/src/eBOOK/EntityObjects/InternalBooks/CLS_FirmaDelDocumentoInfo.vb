' Holds one signature on a document as a property bag. FieldName gives the data column behind each
' property, and sNombresDeColumnas exposes two of those column names under other identifiers.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_FirmaDelDocumentoInfo
    
        ''' <summary>
        ''' The key maps to the column NUM_DOC, and the document and cycle ids map to IdDocumento
        ''' and IdCiclo. Rows must therefore be read through these constants, not through the
        ''' property names.
        ''' </summary>
        Public Class FieldName
            Public Const Id = "NUM_DOC"
            Public Const FechaFirmado = "FechaFirmado"
            Public Const Iniciales = "Iniciales"
            Public Const GrupoFirmante = "GrupoFirmante"
            Public Const docId = "IdDocumento"
            Public Const Ciclo = "IdCiclo"
            Public Const FirmaEncriptada = "FirmaEncriptada"
            Public Const Cancelada = "Cancelada"
            Public Const FechaCancelacion = "FechaCancelacion"
            Public Const GrupoOrden = "GrupoOrden"
            Public Const DocumentoBookId = "DocumentoBookId"
            Public Const Devuelto = "Devuelto"
            Public Const FechaDevolucion = "FechaDevolucion"
        End Class

        ''' <summary>The column names under the names 005 CTRL_BookCapture's signing reads them by (inferred from FieldName).</summary>
        Public Class sNombresDeColumnas
            ''' <summary>
            ''' Each alias chains to a FieldName constant, so renaming a column there also updates
            ''' the alias. sUsuario resolves to the Iniciales column.
            ''' </summary>
            Public Const sUsuario As String = FieldName.Iniciales
            Public Const sDocId As String = FieldName.docId
        End Class

        'se agrego id(propiedad incremental en la tabla para ser compatible con la exportacion)
        Public Property Id As Integer
        Public Property FechaFirmado As Date
        Public Property Iniciales As String
        Public Property GrupoFirmante As Integer

        Public Property DocId As Integer
        Public Property Ciclo As Integer
        Public Property FirmaEncriptada As String
        ''' <summary>
        ''' Cancelada is an Integer while Devuelto is a Boolean, so the two status values are read
        ''' and compared differently.
        ''' </summary>
        Public Property Cancelada As Integer


        Public Property FechaCancelacion As Date
        Public Property GrupoOrden As Integer
        Public Property DocumentoBookId As Integer
        Public Property Devuelto As Boolean
        Public Property FechaDevolucion As Date


    End Class

End Namespace
