' Carries one record of an extra page tied to a book: its numeric keys, the page's name and
' description, how its data relates (one of two eRelationType values), the name of the relating
' field and a view number. Every property is a plain get/set over a private field with no checks,
' so whatever a caller assigns, including Nothing for the strings, is returned as is. FieldName
' gives the column name each property maps to, and the Alias constants hand the same names to the
' data layer.
Namespace CRM.EntityObjects

    Public Class CLS_CustomerAdditionalInfo

#Region "  Atributos Privados  "
        Private _Id As Int32
        Private _BookId As Int32
        ''' <summary>
        ''' The string fields start as String.Empty, so a new instance returns empty text rather
        ''' than Nothing until a caller sets them.
        ''' </summary>
        Private _PageName As String = String.Empty
        Private _PageDescription As String = String.Empty
        ''' <summary>
        ''' Left unset, this is OneToOne, the enum member with value 0.
        ''' </summary>
        Private _RelationType As eRelationType
        Private _RelationFieldName As String = String.Empty
        Private _ViewId As Int32
#End Region

#Region "  Constantes  "
        Public Class FieldName
            ''' <summary>
            ''' The Id property maps to the column num_doc, not to a column named Id;
            ''' RelationFieldName below likewise maps to RelationField rather than to its own name.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const BookId As String = "BookId"
            Public Const PageName As String = "PageName"
            Public Const PageDescription As String = "PageDescription"
            Public Const RelationType As String = "RelationType"
            Public Const RelationFieldName As String = "RelationField"
            Public Const ViewId As String = "ViewId"
        End Class
        ' The column names under the names the data layer reads them by.
        Public Const IdAlias As String = FieldName.Id
        Public Const BookIdAlias As String = FieldName.BookId
        Public Const PageNameAlias As String = FieldName.PageName
        Public Const PageDescriptionAlias As String = FieldName.PageDescription
        Public Const RelationTypeAlias As String = FieldName.RelationType
        Public Const RelationFieldNameAlias As String = FieldName.RelationFieldName
        Public Const ViewIdAlias As String = FieldName.ViewId
#End Region

#Region "   Enumeraciones"
        ''' <summary>
        ''' Members take implicit values 0 and 1 in declared order, so inserting or reordering them
        ''' changes the number each name stands for.
        ''' </summary>
        Public Enum eRelationType
            OneToOne
            OneToMany
        End Enum
#End Region

#Region "   Propiedades"

        Public Property Id() As Int32
            Get
                Return _Id
            End Get
            Set(ByVal Value As Int32)
                _Id = Value
            End Set
        End Property
        Public Property BookId() As Int32
            Get
                Return _BookId
            End Get
            Set(ByVal Value As Int32)
                _BookId = Value
            End Set
        End Property
        Public Property PageName() As String
            Get
                Return _PageName
            End Get
            Set(ByVal Value As String)
                _PageName = Value
            End Set
        End Property
        Public Property PageDescription() As String
            Get
                Return _PageDescription
            End Get
            Set(ByVal Value As String)
                _PageDescription = Value
            End Set
        End Property
        ''' <summary>
        ''' The setter does no range check, so an integer cast to eRelationType outside 0 and 1 is
        ''' stored too.
        ''' </summary>
        Public Property RelationType() As eRelationType
            Get
                Return _RelationType
            End Get
            Set(ByVal Value As eRelationType)
                _RelationType = Value
            End Set
        End Property
        Public Property RelationFieldName() As String
            Get
                Return _RelationFieldName
            End Get
            Set(ByVal Value As String)
                _RelationFieldName = Value
            End Set
        End Property

        Public Property ViewId() As Int32
            Get
                Return _ViewId
            End Get
            Set(ByVal Value As Int32)
                _ViewId = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
