' Data holder for one signature-history record, with one public auto-property per column and a
' nested set of column-name constants. Nothing here validates, converts or persists values, so the
' code that fills and reads the object must keep them consistent.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_HistorialDeFirmasInfo
    ''' <summary>
    ''' Each constant holds the column name for the property of the same name, apart from Id
    ''' ("NUM_DOC"), docId ("IdDocumento") and Ciclo ("IdCiclo"), whose column names differ from the
    ''' property names.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const FechaVisto As String = "FechaVisto"
        Public Const Iniciales As String = "Iniciales"
        Public Const GrupoFirmante As String = "GrupoFirmante"
        Public Const docId As String = "IdDocumento"
        Public Const Ciclo As String = "IdCiclo"
        Public Const FirmaEncriptada As String = "FirmaEncriptada"
        Public Const Cancelada As String = "Cancelada"
        Public Const FechaCancelacion As String = "FechaCancelacion"
        Public Const GrupoOrden As String = "GrupoOrden"
        Public Const DocumentoBookId As String = "DocumentoBookId"
        Public Const OrdenPaso As String = "OrdenPaso"
        Public Const Devuelto As String = "Devuelto"
    End Class


    Public Property Id As Integer
    Public Property FechaVisto As Date
    Public Property Iniciales As String
    Public Property GrupoFirmante As Integer
    Public Property DocId As Integer
    Public Property Ciclo As Integer
    Public Property FirmaEncriptada As String
    ''' <summary>
    ''' Cancelada is an Integer while Devuelto is a Boolean, so any code mapping these columns must
    ''' convert each one differently.
    ''' </summary>
    Public Property Cancelada As Integer
    ''' <summary>
    ''' Date is a value type, so an unset FechaCancelacion reads as Date.MinValue rather than
    ''' Nothing.
    ''' </summary>
    Public Property FechaCancelacion As Date
    Public Property GrupoOrden As Integer
    Public Property DocumentoBookId As Integer
    Public Property OrdenPaso As Integer
    Public Property Devuelto As Boolean
End Class
End Namespace
