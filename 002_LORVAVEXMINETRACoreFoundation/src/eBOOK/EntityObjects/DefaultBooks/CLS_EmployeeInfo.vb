' Holds one record as settable properties, with a nested class of string constants that name each
' field. Each property has a constant of the same name in FieldName. Each constant's text equals
' its property name except Id, whose text is "num_doc". Only the start-of-relationship date has
' any logic: it is kept as culture-independent text. Every other member stores and returns its
' value unchanged, so no call order is needed beyond setting a value before reading it.
Imports System.Globalization
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataModel

Namespace eBook.EntityObjects.DefaultBooks

    ''' <summary>
    ''' On a new instance, defaults are not uniform. Id is 0, the two decimals are zero and the
    ''' Boolean is False. Some strings start empty, but others start as Nothing, so readers must
    ''' handle both.
    ''' </summary>
    Public Class CLS_EmployeeInfo

        ''' <summary>
        ''' Constants only, with no instances or logic. Because the constant text matches the
        ''' property name, renaming a property does not change its key, and renaming a key does not
        ''' change the property.
        ''' </summary>
        Public Class FieldName

            ''' <summary>
            ''' The only key whose text differs from its property name. Code that looks fields up by
            ''' property name will not find "num_doc".
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const RFC As String = "RFC"
            Public Const RazonSocial As String = "RazonSocial"
            Public Const Nombre As String = "Nombre"
            Public Const RFCEmpresa As String = "RFCEmpresa"
            Public Const RegistroPatronal As String = "RegistroPatronal"
            Public Const Curp As String = "Curp"
            Public Const NumSeguridadSocial As String = "NumSeguridadSocial"
            Public Const FechaInicioRelLaboral As String = "FechaInicioRelLaboral"
            Public Const Antiguedad As String = "Antiguedad"
            Public Const TipoContrato As String = "TipoContrato"
            Public Const Sindicalizado As String = "Sindicalizado"
            Public Const TipoJornada As String = "TipoJornada"
            Public Const TipoRegimen As String = "TipoRegimen"
            Public Const NumEmpleado As String = "NumEmpleado"
            Public Const Departamento As String = "Departamento"
            Public Const Puesto As String = "Puesto"
            Public Const RiesgoPuesto As String = "RiesgoPuesto"
            Public Const PeriodicidadPago As String = "PeriodicidadPago"
            Public Const MetodoDePago As String = "MetodoDePago"
            Public Const Banco As String = "Banco"
            Public Const CuentaBancaria As String = "CuentaBancaria"
            Public Const SalarioBaseCotApor As String = "SalarioBaseCotApor"
            Public Const SalarioDiarioIntegrado As String = "SalarioDiarioIntegrado"
            Public Const ClaveEntFed As String = "ClaveEntFed"
            Public Const AgrupadorSAT As String = "AgrupadorSAT"
            Public Const EstatusMigracionEspirit As String = "EstatusMigracionEspirit"
            Public Const CLAVE_EMPRESA As String = "CLAVE_EMPRESA"
            Public Const CLAVE_SUCURSAL As String = "CLAVE_SUCURSAL"
            Public Const CLAVE_DEPARTAMENTO As String = "CLAVE_DEPARTAMENTO"
            Public Const CLAVE_PUESTO As String = "CLAVE_PUESTO"
            Public Const CLAVE_CENTROC As String = "CLAVE_CENTROC"

        End Class


        ''' <summary>
        ''' Integer with no initializer, so it is 0 until assigned. Zero is indistinguishable from a
        ''' real Id of 0.
        ''' </summary>
        Public Property Id() As Integer

        Public Property RFC() As String = String.Empty

        ''' <summary>
        ''' No initializer, so this reads Nothing until set, unlike RFC and Nombre just around it.
        ''' RFCEmpresa and RegistroPatronal below behave the same way.
        ''' </summary>
        Public Property RazonSocial() As String

        Public Property Nombre() As String = String.Empty

        Public Property RFCEmpresa() As String

        Public Property RegistroPatronal() As String

        Public Property Curp() As String = String.Empty

        Public Property NumSeguridadSocial() As String = String.Empty

        Public Property FechaInicioRelLaboral() As Date
            Set(value As Date)
                ' The date is stored as round-trip text under the invariant culture, so the getter
                ' reads it back the same way whatever the current culture is.
                mFechaInicioRelLaboral = value.ToString("o", CultureInfo.InvariantCulture)
            End Set
            Get
                ' The stored text is parsed with the invariant culture. Before any assignment the
                ' text is empty, and reading this property then returns the default date.
                If String.IsNullOrEmpty(mFechaInicioRelLaboral) Then Return Date.MinValue
                ' RoundtripKind keeps the Kind written into the text. A value set with Kind Utc
                ' carries a trailing Z and parses back as Utc rather than being shifted to local
                ' time. Because "o" writes seven fractional digits, the full tick count survives
                ' the round trip.
                Return Date.Parse(mFechaInicioRelLaboral, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
            End Get
        End Property
        ''' <summary>
        ''' Starts empty, so the date reads as the default date until the setter has run once.
        ''' </summary>
        Private mFechaInicioRelLaboral As String = String.Empty

        ''' <summary>
        ''' Held as free text and not computed. Setting FechaInicioRelLaboral does not change this
        ''' value.
        ''' </summary>
        Public Property Antiguedad() As String = String.Empty

        Public Property TipoContrato() As String = String.Empty

        Public Property Sindicalizado() As String = String.Empty

        Public Property TipoJornada() As String = String.Empty

        Public Property TipoRegimen() As String = String.Empty

        Public Property NumEmpleado() As String = String.Empty

        Public Property Departamento() As String = String.Empty

        ''' <summary>
        ''' The explicit backing field adds no checks. Whatever is assigned, Nothing included, is
        ''' returned as is.
        ''' </summary>
        Public Property Puesto() As String
            Set(value As String)
                mPuesto = value
            End Set
            Get
                Return mPuesto
            End Get
        End Property
        Private mPuesto As String = String.Empty

        Public Property RiesgoPuesto() As String
            Set(value As String)
                mRiesgoPuesto = value
            End Set
            Get
                Return mRiesgoPuesto
            End Get
        End Property
        Private mRiesgoPuesto As String = String.Empty

        Public Property PeriodicidadPago() As String
            Set(value As String)
                mPeriodicidadPago = value
            End Set
            Get
                Return mPeriodicidadPago
            End Get
        End Property
        Private mPeriodicidadPago As String = String.Empty

        Public Property MetodoDePago() As String
            Set(value As String)
                mMetodoDePago = value
            End Set
            Get
                Return mMetodoDePago
            End Get
        End Property
        ''' <summary>
        ''' This backing field has no initializer, so MetodoDePago reads Nothing until set. Its
        ''' neighbours Banco and CuentaBancaria start empty instead.
        ''' </summary>
        Private mMetodoDePago As String

        Public Property Banco() As String
            Set(value As String)
                mBanco = value
            End Set
            Get
                Return mBanco
            End Get
        End Property
        Private mBanco As String = String.Empty

        Public Property CuentaBancaria() As String
            Set(value As String)
                mCuentaBancaria = value
            End Set
            Get
                Return mCuentaBancaria
            End Get
        End Property
        Private mCuentaBancaria As String = String.Empty

        ''' <summary>
        ''' Stored exactly as given, with no rounding, scale or sign check. A negative amount is
        ''' kept and returned unchanged.
        ''' </summary>
        Public Property SalarioBaseCotApor() As Decimal
            Set(value As Decimal)
                mSalarioBaseCotApor = value
            End Set
            Get
                Return mSalarioBaseCotApor
            End Get
        End Property
        Private mSalarioBaseCotApor As Decimal = Decimal.Zero

        ''' <summary>
        ''' Independent of SalarioBaseCotApor. Neither value is derived from the other, so both must
        ''' be set separately.
        ''' </summary>
        Public Property SalarioDiarioIntegrado() As Decimal
            Set(value As Decimal)
                mSalarioDiarioIntegrado = value
            End Set
            Get
                Return mSalarioDiarioIntegrado
            End Get
        End Property
        Private mSalarioDiarioIntegrado As Decimal = Decimal.Zero

        Public Property ClaveEntFed() As String
            Set(value As String)
                mClaveEntFed = value
            End Set
            Get
                Return mClaveEntFed
            End Get
        End Property
        Private mClaveEntFed As String = String.Empty

        Public Property AgrupadorSAT() As String
            Set(value As String)
                mAgrupadorSAT = value
            End Set
            Get
                Return mAgrupadorSAT
            End Get
        End Property
        ''' <summary>
        ''' No initializer, so AgrupadorSAT reads Nothing until assigned, while ClaveEntFed above
        ''' starts empty.
        ''' </summary>
        Private mAgrupadorSAT As String

        ''' <summary>
        ''' The backing field defaults to False, so a new instance reports False until the setter
        ''' runs.
        ''' </summary>
        Public Property EstatusMigracionEspirit() As Boolean
            Set(value As Boolean)
                mEstatusMigracionEspirit = value
            End Set
            Get
                Return mEstatusMigracionEspirit
            End Get
        End Property
        Private mEstatusMigracionEspirit As Boolean

        ''' <summary>
        ''' All five CLAVE_ properties start as Nothing, because none of their backing fields has an
        ''' initializer. Callers comparing them to empty text must check for Nothing too.
        ''' </summary>
        Public Property CLAVE_EMPRESA() As String
            Set(value As String)
                mCLAVE_EMPRESA = value
            End Set
            Get
                Return mCLAVE_EMPRESA
            End Get
        End Property
        Private mCLAVE_EMPRESA As String

        Public Property CLAVE_SUCURSAL() As String
            Set(value As String)
                mCLAVE_SUCURSAL = value
            End Set
            Get
                Return mCLAVE_SUCURSAL
            End Get
        End Property
        Private mCLAVE_SUCURSAL As String

        Public Property CLAVE_DEPARTAMENTO() As String
            Set(value As String)
                mCLAVE_DEPARTAMENTO = value
            End Set
            Get
                Return mCLAVE_DEPARTAMENTO
            End Get
        End Property
        Private mCLAVE_DEPARTAMENTO As String

        Public Property CLAVE_PUESTO() As String
            Set(value As String)
                mCLAVE_PUESTO = value
            End Set
            Get
                Return mCLAVE_PUESTO
            End Get
        End Property
        Private mCLAVE_PUESTO As String

        Public Property CLAVE_CENTROC() As String
            Set(value As String)
                mCLAVE_CENTROC = value
            End Set
            Get
                Return mCLAVE_CENTROC
            End Get
        End Property
        ''' <summary>
        ''' Like the other CLAVE_ fields, this one holds whatever was last assigned, Nothing
        ''' included.
        ''' </summary>
        Private mCLAVE_CENTROC As String

    End Class

End Namespace
