' Record describing one tab page of an integrator, with its book, name, description, view, display
' order, a link back to its configuration, and how its data relates to the parent. The
' RelationType value comes from the nested eRelationType enum. RelationFieldName and
' CampoPadreRelacional carry the field names used by that relation. FieldName and its subclass
' ColumnNames supply column names, and NombreTabla names the table of these rows.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_IntegradorPestanasInfo

    ''' <summary>
    ''' No values are assigned, so the members take the implicit values OneToOne = 0, OneToMany = 1,
    ''' IdToId = 2, UniqueEntity = 3 and lnkField = 4. Reordering or inserting members changes these
    ''' numbers for any value held as an integer.
    ''' </summary>
    Public Enum eRelationType
        OneToOne
        OneToMany
        IdToId
        UniqueEntity
        ' The page is linked through the field that RelationFieldName names (Trabajador).
        lnkField
    End Enum

    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const BookId As String = "BookId"
        Public Const PageName As String = "PageName"
        Public Const PageDescription As String = "PageDescription"
        Public Const RelationType As String = "RelationType"
        ''' <summary>
        ''' The column name is "RelationField", not the property name RelationFieldName, so mapping
        ''' by property name alone would miss this column.
        ''' </summary>
        Public Const RelationFieldName As String = "RelationField"
        Public Const IdConfiguracion As String = "IdConfiguracion"
        Public Const ViewId As String = "ViewId"
        Public Const OrderIndex As String = "OrderIndex"
        Public Const CampoPadreRelacional As String = "CampoPadreRelacional"
    End Class

    ''' <summary>The column names under the name the data layer uses; the book id column is IdInternalBook.</summary>
    Public Class ColumnNames
        Inherits FieldName
        ''' <summary>
        ''' This is the same string as FieldName.BookId ("BookId"). Because ColumnNames inherits
        ''' FieldName, every other constant is also reachable through ColumnNames.
        ''' </summary>
        Public Const IdInternalBook As String = FieldName.BookId
    End Class

    ''' <summary>The name under which the tab pages' rows are listed (their book).</summary>
    Public Const NombreTabla As String = "iIntegradorPestanas"


    Private __id As Integer
    Private __bookId As Integer
    ''' <summary>
    ''' The string fields start as String.Empty, so PageName, PageDescription and RelationFieldName
    ''' return "" rather than Nothing on a new instance.
    ''' </summary>
    Private __pageName As String = String.Empty
    Private __pageDescription As String = String.Empty
    ''' <summary>
    ''' Unset, this field is 0, which is OneToOne.
    ''' </summary>
    Private __relationType As eRelationType
    Private __relationFieldName As String = String.Empty
    ''' <summary>
    ''' This field backs IdConfiguracion.
    ''' </summary>
    Private __idConfig As Integer
    Private __viewId As Integer
    ''' <summary>
    ''' The default is 0, so pages that are never given an order all share index 0.
    ''' </summary>
    Private __orderIndex As Integer
    ''' <summary>
    ''' Unlike the other string fields, this one has no initializer, so CampoPadreRelacional returns
    ''' Nothing until it is set.
    ''' </summary>
    Private __campoPadreRelacional As String

    Property Id As Integer
        Get
            Return __id
        End Get
        Set(value As Integer)
            __id = value
        End Set
    End Property

    Property BookId As Integer
        Get
            Return __bookId
        End Get
        Set(value As Integer)
            __bookId = value
        End Set
    End Property

    Property PageName As String
        Get
            Return __pageName
        End Get
        Set(value As String)
            __pageName = value
        End Set
    End Property

    Property PageDescription As String
        Get
            Return __pageDescription
        End Get
        Set(value As String)
            __pageDescription = value
        End Set
    End Property

    Property RelationType As eRelationType
        Get
            Return __relationType
        End Get
        Set(value As eRelationType)
            __relationType = value
        End Set
    End Property

    Property RelationFieldName As String
        Get
            Return __relationFieldName
        End Get
        Set(value As String)
            __relationFieldName = value
        End Set
    End Property

    Property IdConfiguracion As Integer
        Get
            Return __idConfig
        End Get
        Set(value As Integer)
            __idConfig = value
        End Set
    End Property

    Property ViewId As Integer
        Get
            Return __viewId
        End Get
        Set(value As Integer)
            __viewId = value
        End Set
    End Property

    Property OrderIndex As Integer
        Get
            Return __orderIndex
        End Get
        Set(value As Integer)
            __orderIndex = value
        End Set
    End Property

    Property CampoPadreRelacional As String
        Get
            Return __campoPadreRelacional
        End Get
        Set(value As String)
            __campoPadreRelacional = value
        End Set
    End Property
End Class
End Namespace
