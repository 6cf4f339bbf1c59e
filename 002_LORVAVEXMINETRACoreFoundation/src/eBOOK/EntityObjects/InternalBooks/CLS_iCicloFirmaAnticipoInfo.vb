Option Strict On
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_iCicloFirmaAnticipoInfo
        ''' <summary>
        ''' Each constant carries its property's own name except Id, whose text is Num_Doc; Detalle
        ''' has no constant here.
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Id still maps to Num_Doc, the same text the detail class uses for its Id, so both
            ''' classes share that name for their key.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const Iniciales As String = "Iniciales"
            Public Const MotivoAnticipo As String = "MotivoAnticipo"
            Public Const FechaAnticipo As String = "FechaAnticipo"
            Public Const CicloId As String = "CicloId"
            Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
            Public Const OrdenPasoOrigen As String = "OrdenPasoOrigen"
            Public Const OrdenPasoDestino As String = "OrdenPasoDestino"
            Public Const ClaveSerie As String = "ClaveSerie"
            Public Const FolioSerie As String = "FolioSerie"
            Public Const DescripcionAnticipo As String = "DescripcionAnticipo"
        End Class
        Public Property Id As Integer
        Public Property Iniciales As String
        Public Property MotivoAnticipo As String
        ''' <summary>
        ''' FechaAnticipo is a value type, so an unset instance holds DateTime.MinValue rather than
        ''' Nothing.
        ''' </summary>
        Public Property FechaAnticipo As DateTime
        Public Property CicloId As Double
        Public Property GrupoFirmanteId As Double
        Public Property OrdenPasoOrigen As Double
        Public Property OrdenPasoDestino As Double
        Public Property ClaveSerie As String
        Public Property FolioSerie As Double
        Public Property DescripcionAnticipo As String
        ''' <summary>
        ''' Detalle is never created in this class, so it stays Nothing until a caller assigns a
        ''' list, and code reading it must check for that.
        ''' </summary>
        Public Property Detalle As List(Of CLS_iCicloFirmaAnticipoDETInfo)
    End Class
End Namespace
