Namespace eBook.EntityObjects.DefaultBooks
    ''' <summary>
    ''' One movement (line) of an accounting voucher of the ePoliza books, as CLS_PolizaDAL uses
    ''' it: each property is the column of the same name that the DAL inserts and updates.
    ''' </summary>
    Public Class CLS_PolizaInfo
        Public Property Id As Integer
        Public Property CveEmpresa As String
        Public Property CveBusqueda1 As String
        Public Property CveBusqueda2 As String
        Public Property Estatus As String
        Public Property CveCtaContable As String
        Public Property CveDepartamento As String
        Public Property SerieReferencia As String
        Public Property EstatusDet As String
        Public Property TipoMovimiento As String
        Public Property CveFlujo As String
        Public Property RFCxml As String
        Public Property versPoliza As String
        Public Property Moneda As String
        Public Property DescripCuenta As String
        Public Property ReferenciaMovto As String
        Public Property ReferPoliza As String
        Public Property UUIDxml As String
        Public Property FechaPoliza As Date
        Public Property FechaMovto As Date
        Public Property FechaDocumento As Date
        Public Property FolioPoliza As Integer
        Public Property NumPoliza As String
        Public Property IdCapturaContable As Integer
        Public Property Cargo As Decimal
        Public Property Credito As Decimal
        Public Property NumReferencia As String
        Public Property MesProceso As Integer
        Public Property AnioProceso As Integer
        Public Property MesSinfExport As Integer
        Public Property INV_TipoDoc As Integer
        Public Property INV_NoDoc As Integer
        Public Property INV_IdSupplier As Integer
        Public Property IdGuardata As Integer
        Public Property MontoXML As Decimal
        Public Property IdGrupoXMLs As Integer
        Public Property IdProcesoImportacion As Integer
        Public Property Paridad As Decimal?
        Public Property CopaConceptoServicio As String
        Public Property ManuallyCreated As Boolean
        Public Property MotivoEdicion As String
    End Class
End Namespace
