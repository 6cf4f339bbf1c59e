' Stores the settings of one dashboard filter question in plain get/set properties that have no
' logic, validation or events, so each value is whatever the caller last assigned. The nested
' FieldsNames class holds the text keys that go with these properties, so code that fills or reads
' an instance by key can use one set of constants. No call order is required. A fresh instance
' reads 0, False or Nothing, except FiltroPadre, which starts empty.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_DashboardQuestionInfo

#Region "Atributos"
    ''' <summary>
    ''' Integer fields start at 0, so an instance whose Id was never assigned reads 0, and callers
    ''' cannot tell an unset Id from a real 0.
    ''' </summary>
    Private _Id As Integer
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' String fields without an initializer, like this one, start as Nothing. FiltroPadre below
    ''' starts as an empty string instead, so code that concatenates or compares these strings must
    ''' allow for Nothing.
    ''' </summary>
    Private _FilterName As String
    Public Property FilterName() As String
        Get
            Return _FilterName
        End Get
        Set(ByVal value As String)
            _FilterName = value
        End Set
    End Property
    Private _FilterPrompt As String
    Public Property FilterPrompt() As String
        Get
            Return _FilterPrompt
        End Get
        Set(ByVal value As String)
            _FilterPrompt = value
        End Set
    End Property

    Private _FieldType As String
    Public Property FieldType() As String
        Get
            Return _FieldType
        End Get
        Set(ByVal value As String)
            _FieldType = value
        End Set
    End Property

    Private _FieldTable As String
    Public Property FieldTable() As String
        Get
            Return _FieldTable
        End Get
        Set(ByVal value As String)
            _FieldTable = value
        End Set
    End Property

    Private _FieldName As String
    Public Property FieldName() As String
        Get
            Return _FieldName
        End Get
        Set(ByVal value As String)
            _FieldName = value
        End Set
    End Property

    Private _CompareOperator As String
    Public Property CompareOperator() As String
        Get
            Return _CompareOperator
        End Get
        Set(ByVal value As String)
            _CompareOperator = value
        End Set
    End Property

    Private _DefaultValue As String
    Public Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal value As String)
            _DefaultValue = value
        End Set
    End Property

    Private _ReportId As Integer
    Public Property ReportId() As Integer
        Get
            Return _ReportId
        End Get
        Set(ByVal value As Integer)
            _ReportId = value
        End Set
    End Property

    Private _HelpId As Integer
    Public Property HelpId() As Integer
        Get
            Return _HelpId
        End Get
        Set(ByVal value As Integer)
            _HelpId = value
        End Set
    End Property

    Private _EnvironmentVariable As Integer
    Public Property EnvironmentVariable() As Integer
        Get
            Return _EnvironmentVariable
        End Get
        Set(ByVal value As Integer)
            _EnvironmentVariable = value
        End Set
    End Property

    Private _SoloLectura As Boolean
    Public Property SoloLectura() As Boolean
        Get
            Return _SoloLectura
        End Get
        Set(ByVal value As Boolean)
            _SoloLectura = value
        End Set
    End Property
    Private _Obligatorio As Boolean
    Public Property Obligatorio() As Boolean
        Get
            Return _Obligatorio
        End Get
        Set(ByVal value As Boolean)
            _Obligatorio = value
        End Set
    End Property
    ''' <summary>
    ''' This is the only field in the class seeded with String.Empty, so FiltroPadre can be read
    ''' without a Nothing check even when no parent filter was set.
    ''' </summary>
    Private _FiltroPadre As String = String.Empty
    Public Property FiltroPadre() As String
        Get
            Return _FiltroPadre
        End Get
        Set(ByVal value As String)
            _FiltroPadre = value
        End Set
    End Property
    Private _AyudaMultiple As Boolean
    Public Property AyudaMultiple() As Boolean
        Get
            Return _AyudaMultiple
        End Get
        Set(ByVal value As Boolean)
            _AyudaMultiple = value
        End Set
    End Property


#End Region

#Region "Inner Class"
    ''' <summary>
    ''' Most constant names mirror the properties. VB identifiers are case-insensitive, so
    ''' FilterNAme can also be written as FieldsNames.FilterName.
    ''' </summary>
    Public Class FieldsNames
        Public Const Id As String = "ID"
        Public Const FilterNAme As String = "VARIABLE"
        Public Const Description As String = "DESCRIPCION"
        Public Const FieldType As String = "TIPO_DATO"
        Public Const FieldTable As String = "TABLADATO"
        Public Const FieldName As String = "CAMPO"
        ''' <summary>
        ''' The brackets are needed because Operator is a VB keyword. This key goes with the
        ''' CompareOperator property.
        ''' </summary>
        Public Const [Operator] As String = "COMPARATIVO"
        Public Const DefaultValue As String = "DEFVALUE"
        Public Const ReportId As String = "ID_CONF"
        Public Const HelpId As String = "HELPID"
        ''' <summary>
        ''' This constant is spelled EnviromentVariable, unlike the EnvironmentVariable property, so
        ''' a text search for one spelling will not find the other.
        ''' </summary>
        Public Const EnviromentVariable As String = "ENVIRONMENTVARIABLE"
        ''' <summary>
        ''' From here on the values keep mixed case instead of the upper-case form used above, so a
        ''' case-sensitive comparison would need them exactly as written.
        ''' </summary>
        Public Const Obligatorio As String = "Obligatorio"
        Public Const SoloLectura As String = "SoloLectura"
        Public Const FiltroPadre As String = "FiltroPadre"
        Public Const AyudaMultiple As String = "AyudaMultiple"
    End Class
#End Region

End Class
End Namespace
