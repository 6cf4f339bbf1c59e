' Holds one client record as a plain property bag with no logic beyond initial values, paired with
' a nested table of column-name constants that other code can use to read or write each field by
' name. Most string properties start as String.Empty through initializers, while the constructor
' sets only NumCtaPago. Numeric properties start at zero, booleans at False, and the enum at its
' zero member. No method here reads or validates these values, so callers own any checks on RFC,
' tax or account fields.
Namespace eBOOK.EntityObjects.DefaultBooks
Public Class CLS_ClientInfo

    ''' <summary>
    ''' Runs after the property initializers, so NumCtaPago becomes the one property without an
    ''' initializer that begins as String.Empty rather than Nothing. Observaciones,
    ''' ResidenciaFiscal, UsoCFDI and the other uninitialized string properties still start as
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        NumCtaPago = String.Empty
    End Sub

    ''' <summary>
    ''' The values are explicit, so the stored numbers stay stable. An unset RFCType property holds
    ''' 0 and so reads as National.
    ''' </summary>
    Public Enum eRFCType
        National = 0
        Foreigner = 1
    End Enum

    ''' <summary>
    ''' Column names that correspond to the properties below. Most constants repeat the property's
    ''' own name, but Id maps to num_doc and ControlInterno to RefCliente, so lookups by column must
    ''' go through these constants rather than the property names. ParentId has no property of that
    ''' name here, and EmpresaPadre has no constant.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const Clave As String = "Clave"
        Public Const RFC As String = "RFC"
        Public Const NombreComercial As String = "NombreComercial"
        Public Const RazonSocial As String = "RazonSocial"
        Public Const Calle As String = "Calle"
        Public Const NoExterior As String = "NoExterior"
        Public Const NoInterior As String = "NoInterior"
        Public Const Referencia As String = "Referencia"
        Public Const Colonia As String = "Colonia"
        Public Const Localidad As String = "Localidad"
        Public Const Municipio As String = "Municipio"
        Public Const Estado As String = "Estado"
        Public Const Pais As String = "Pais"
        Public Const Telefono As String = "Telefono"
        Public Const Telefono2 As String = "Telefono2"
        Public Const Fax As String = "Fax"
        Public Const Web As String = "Web"
        Public Const Observaciones As String = "Observaciones"
        Public Const IdPais As String = "IdPais"
        Public Const IdEstado As String = "IdEstado"
        Public Const CodigoPostal As String = "CodigoPostal"
        Public Const ParentId As String = "ParentId"
        Public Const IsActive As String = "IsActive"
        Public Const RFCType As String = "RFCType"
        Public Const CoreBusinessId As String = "CoreBusinessId"
        Public Const ExecutiveId As String = "ExecutiveId"
        Public Const MarketSegmentId As String = "MarketSegmentId"
        Public Const Email As String = "Email"
        Public Const StatusId As String = "StatusId"
        ''' <summary>
        ''' The column text is RefCliente, not the property name ControlInterno.
        ''' </summary>
        Public Const ControlInterno As String = "RefCliente"
        Public Const DiasCredito As String = "DiasCredito"
        Public Const DescDepartamento As String = "DescDepartamento"
        Public Const Departamento As String = "Departamento"
        Public Const DescCtaContable As String = "DescCtaContable"
        Public Const ClaveCliente As String = "ClaveCliente"
        Public Const ClaveProveedor As String = "ClaveProveedor"
        Public Const CveCtaContable As String = "CveCtaContable"
        Public Const CveCtaContableExtra As String = "CveCtaContableExtra"
        Public Const CveDeptoContableExtra As String = "CveDeptoContableExtra"
        Public Const cxpFormaPago As String = "cxpFormaPago"
        Public Const CtaDestSAT As String = "CtaDestSAT"
        Public Const BancoDestNalSAT As String = "BancoDestNalSAT"
        Public Const BancoDestExtranjeroSAT As String = "BancoDestExtranjeroSAT"
        Public Const NumCtaPago As String = "NumCtaPago"
        Public Const AgrupadorSAT As String = "AgrupadorSAT"
        Public Const Grupo As String = "Grupo"
        Public Const ResidenciaFiscal As String = "ResidenciaFiscal"
        Public Const NumRegIdTrib As String = "NumRegIdTrib"
        Public Const UsoCFDI As String = "UsoCFDI"
        Public Const ValidaCtaContable As String = "ValidaCtaContable"
        Public Const CveFlujoPagosClientes As String = "CveFlujoPagosClientes"
        Public Const CveFlujoPagosProv As String = "CveFlujoPagosProv"
        Public Const ValInterna As String = "ValInterna"
        Public Const CveEjecutivo As String = "CveEjecutivo"
        Public Const RegimenFiscalReceptor As String = "RegimenFiscalReceptor"

    End Class


#Region "Properties of Base Objects eBook ver. 3.2.21"
    ''' <summary>
    ''' Defaults to 0 until set, and its column name is num_doc per FieldName.Id.
    ''' </summary>
    Public Property Id As Integer

    Public Property Clave As String = String.Empty

    Public Property RFC As String = String.Empty

    Public Property NombreComercial As String = String.Empty

    Public Property RazonSocial As String = String.Empty

    Public Property Calle As String = String.Empty

    Public Property CodigoPostal As String = String.Empty

    Public Property NoExterior As String = String.Empty

    Public Property NoInterior As String = String.Empty

    Public Property Referencia As String = String.Empty

    Public Property Colonia As String = String.Empty

    Public Property Localidad As String = String.Empty

    Public Property Municipio As String = String.Empty

    Public Property Estado As String = String.Empty

    Public Property Pais As String = String.Empty

    Public Property Web As String = String.Empty

    ''' <summary>
    ''' Has no initializer, so it starts as Nothing, and callers that concatenate or trim it must
    ''' allow for that.
    ''' </summary>
    Public Property Observaciones As String

    Public Property IdEstado As Integer

    Public Property EmpresaPadre As Integer

    ''' <summary>
    ''' Defaults to False, so a new instance reads as inactive until this is set.
    ''' </summary>
    Public Property IsActive As Boolean

    ''' <summary>
    ''' Starts as National, because National is the enum's zero value.
    ''' </summary>
    Public Property RFCType As eRFCType

    Public Property CoreBusinessId As Integer

    Public Property ExecutiveId As Integer

    Public Property MarketSegmentId As Integer

    Public Property Email As String = String.Empty

    Public Property StatusId As Integer

    Public Property DiasCredito As Integer

    Public Property Telefono As String = String.Empty

    Public Property Fax As String = String.Empty

    Public Property IdPais As Integer 'numero

    Public Property Telefono2 As String = String.Empty

    Public Property ControlInterno As String = String.Empty

    Public Property DescDepartamento As String = String.Empty

    Public Property Departamento As String = String.Empty

    Public Property DescCtaContable As String = String.Empty

    Public Property ClaveCliente As String = String.Empty

    Public Property ClaveProveedor As String = String.Empty

    Public Property CveCtaContable As String = String.Empty

    Public Property CveCtaContableExtra As String = String.Empty

    Public Property CveDeptoContableExtra As String = String.Empty

    Public Property cxpFormaPago As String = String.Empty

    Public Property CtaDestSAT As String = String.Empty

    Public Property BancoDestNalSAT As String = String.Empty

    Public Property BancoDestExtranjeroSAT As String = String.Empty

    ''' <summary>
    ''' Apart from ValidaCtaContable and NumCtaPago, this property and every one after it starts as
    ''' Nothing rather than String.Empty. ValidaCtaContable starts at 0, and the constructor sets
    ''' NumCtaPago.
    ''' </summary>
    Public Property ResidenciaFiscal As String

    Public Property NumRegIdTrib As String

    Public Property UsoCFDI As String

    Public Property NumCtaPago As String

    Public Property AgrupadorSAT As String

    ''' <summary>
    ''' Is an Integer rather than a Boolean, defaults to 0, and no code here limits its range.
    ''' </summary>
    Public Property ValidaCtaContable As Integer

    Public Property Grupo As String

    Public Property CveFlujoPagosClientes As String

    Public Property CveFlujoPagosProv As String

    Public Property ValInterna As String

    Public Property CveEjecutivo As String

    Public Property RegimenFiscalReceptor As String
#End Region

End Class
End Namespace
