Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CORP.Controllers

''' <summary>
''' Postal address record whose ten parts are all strings. Every backing field starts as
''' String.Empty, so a part that is never set reads as "" rather than Nothing.
''' </summary>
Public Class CLS_DomicilioInfo
    Private m_Calle As String = String.Empty
    Private m_NoExterior As String = String.Empty
    Private m_NoInterior As String = String.Empty
    Private m_Colonia As String = String.Empty
    Private m_Localidad As String = String.Empty
    Private m_Referencia As String = String.Empty
    Private m_Municipio As String = String.Empty
    Private m_Estado As String = String.Empty
    Private m_Pais As String = String.Empty
    Private m_CodigoPostal As String = String.Empty

    Public Property Calle As String
        Get
            Return m_Calle
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            ' The value is stored exactly as passed. Assigning Nothing makes the getter return
            ' Nothing from then on, so callers cannot rely on the empty-string default after a
            ' set.
            m_Calle = value
        End Set
    End Property
    Public Property noExterior As String
        Get
            Return m_NoExterior
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_NoExterior = value
        End Set
    End Property
    Public Property noInterior As String
        Get
            Return m_NoInterior
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_NoInterior = value
        End Set
    End Property
    Public Property Colonia As String
        Get
            Return m_Colonia
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Colonia = value
        End Set
    End Property
    Public Property Localidad As String
        Get
            Return m_Localidad
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Localidad = value
        End Set
    End Property
    Public Property Referencia As String
        Get
            Return m_Referencia
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Referencia = value
        End Set
    End Property
    Public Property Municipio As String
        Get
            Return m_Municipio
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Municipio = value
        End Set
    End Property
    Public Property Estado As String
        Get
            Return m_Estado
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Estado = value
        End Set
    End Property
    Public Property Pais As String
        Get
            Return m_Pais
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_Pais = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as a string, so leading zeros and letters in a postal code survive unchanged.
    ''' </summary>
    Public Property CodigoPostal As String
        Get
            Return m_CodigoPostal
        End Get
        Set(value As String)
            IIf(value = String.Empty, "", value)
            m_CodigoPostal = value
        End Set
    End Property
End Class
