' Wraps a stored header-detail import configuration (CLS_HEADERDETAIL_IMPORT) as an internal book.
' Loading copies the header, detail and import book ids. It also sorts each field-configuration
' row by its type code into a header, detail or source relation list. Save and UpdateBook run
' Validate, rebuild the full row list from those three lists and pass it back to the same data
' object. The private field kw is the one data object shared by every method: loading sets it, the
' first Save or UpdateBook creates it if missing, and Delete acts only when it exists. FindBy
' turns a filter instance into a data-layer filter and wraps each match, while
' GetTemplateFieldStruct returns a fixed six-field template.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer.InternalBooks
    Partial Public Class CLS_HEADERDETAILBOOKIMPORT
        Inherits CLS_InternalBook
        Implements IInternalBook
        ''' <summary>
        ''' FixedHeaderTable returns this constant, so the book always reports a fixed header table.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        ''' <summary>Key column of the configurations that GetSimpleReportTable lists.</summary>
        Public Const C_KEYFIELDNAME As String = "ID"

        ''' <summary>
        ''' Data-layer object this instance reads from and writes to. It is Nothing until a
        ''' constructor loads it or Save/UpdateBook creates it, and while it is Nothing, Delete
        ''' returns -1.
        ''' </summary>
        Private kw As CLS_HEADERDETAIL_IMPORT
        ''' <summary>
        ''' Filled by LoadData from rows whose type code is H. Save and UpdateBook write these back
        ''' as H rows, and Validate requires at least one.
        ''' </summary>
        Private m_HeaderFieldRelations As List(Of CLS_FIELDRELATION)
        ''' <summary>
        ''' Filled from D rows and written back as D rows. Validate does not require any, so an
        ''' empty list simply yields no detail rows.
        ''' </summary>
        Private m_DetailFieldRelations As List(Of CLS_FIELDRELATION)
        ''' <summary>
        ''' Filled from S rows and written back as S rows. Validate requires at least one entry.
        ''' </summary>
        Private m_SourceRelationships As List(Of CLS_FIELDRELATION)

        ''' <summary>Empty instance (FindBy compares filters against one).</summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Looks the configuration up by id through the data layer. A failure is logged and
        ''' rethrown, so no instance is produced.
        ''' </summary>
        Public Sub New(Id As Integer)
            LoadData(Id)
        End Sub

        ''' <summary>
        ''' Wraps an already-loaded data object without another lookup, which is how FindBy builds
        ''' each result. A Nothing argument throws.
        ''' </summary>
        Public Sub New(Config As CLS_HEADERDETAIL_IMPORT)
            LoadData(Config)
        End Sub

        ''' <summary>
        ''' Zero marks an unsaved configuration: Save inserts when Id is 0 and updates otherwise.
        ''' FindBy also reads 0 as "no filter on Id".
        ''' </summary>
        Public Property Id As Integer

        ''' <summary>
        ''' Libro Cabecera
        ''' </summary>
        Public Property HeaderBook As Integer
        ''' <summary>
        ''' Libro Detalle
        ''' </summary>
        Public Property DetailBook As Integer

        ''' <summary>
        ''' Like HeaderBook and DetailBook, this must be above zero or Validate throws.
        ''' </summary>
        Public Property ImportBook As Integer

        ''' <summary>
        ''' The getter creates an empty list on first read, so callers can Add to it directly. The
        ''' setter stores the given reference as is, so callers share that list with this instance.
        ''' </summary>
        Public Property HeaderFieldRelations As List(Of CLS_FIELDRELATION)
            Get
                If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                Return m_HeaderFieldRelations
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                m_HeaderFieldRelations = value
            End Set
        End Property
        Public Property DetailFieldRelations As List(Of CLS_FIELDRELATION)
            Get
                If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                Return m_DetailFieldRelations
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                m_DetailFieldRelations = value
            End Set
        End Property
        Public Property SourceRelationships As List(Of CLS_FIELDRELATION)
            Get
                If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                Return m_SourceRelationships
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                m_SourceRelationships = value
            End Set
        End Property

        ''' <summary>
        ''' The fixed name includes its leading and trailing spaces.
        ''' </summary>
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return " MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION "
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return " MODIFICAR CABECERA-DETALLE-ENTRADA-DEVOLUCION "
            End Get
        End Property

        ''' <summary>
        ''' Builds the data object from the id and then delegates, so the field lists are only ever
        ''' filled by the overload below.
        ''' </summary>
        Private Sub LoadData(Id As Integer)
            Try
                kw = New CLS_HEADERDETAIL_IMPORT(Id)
                LoadData(kw)
            Catch ex As Exception
                Console.WriteLine("Error al cargar los datos:" + ex.Message)
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Copies the scalar book ids and then appends each non-null field row to the list that
        ''' matches its type code. The lists are appended to, not cleared, and only the constructors
        ''' call this, so each list starts from Nothing.
        ''' </summary>
        Private Sub LoadData(Config As CLS_HEADERDETAIL_IMPORT)
            Try
                If Not Config Is Nothing Then
                    With Me
                        kw = Config
                        With kw
                            DetailBook = .DetailBook
                            HeaderBook = .HeaderBook
                            Id = .Id
                            ImportBook = .ImportBook
                            If Not .FieldConfig Is Nothing Then
                                If .FieldConfig.Count > 0 Then
                                    For Each fd As CLS_HeaderDetailImportFieldConfiguration In .FieldConfig
                                        If Not fd Is Nothing Then
                                            With fd
                                                ' The code is trimmed and upper-cased before
                                                ' matching, so " d " goes to the detail list. Any
                                                ' code other than H, D or S is skipped silently and
                                                ' will not be written back on the next Save.
                                                Select Case .ConfigType.Trim.ToUpper
                                                    Case "H"
                                                        If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                                                        Dim x As New CLS_FIELDRELATION
                                                        x.SourceField = .SourceField
                                                        x.TargetField = .TargetField

                                                        m_HeaderFieldRelations.Add(x)
                                                    Case "D"
                                                        If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                                                        Dim x As New CLS_FIELDRELATION
                                                        x.SourceField = .SourceField
                                                        x.TargetField = .TargetField

                                                        m_DetailFieldRelations.Add(x)
                                                    Case "S"
                                                        If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                                                        Dim x As New CLS_FIELDRELATION
                                                        x.SourceField = .SourceField
                                                        x.TargetField = .TargetField

                                                        m_SourceRelationships.Add(x)
                                                End Select
                                            End With
                                        End If
                                    Next
                                End If
                            End If
                        End With
                    End With
                Else
                    ' A Nothing configuration raises here, and the catch below logs and rethrows
                    ' it.
                    Throw New Exception("El objeto de configuracion esta en nulo...")
                End If
            Catch ex As Exception
                Console.WriteLine("Error al cargar los datos:" + ex.Message)
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Validate throws instead of returning False, so the body runs only when all three book
        ''' ids are positive and the header and source lists are non-empty. FieldConfig is replaced
        ''' with a fresh list on every call, so a relation removed from a list disappears from the
        ''' stored configuration. The rows are added in this order: H rows first, then D rows, then
        ''' S rows.
        ''' </summary>
        Public Function Save() As Integer
            Try
                If Validate() Then
                    If kw Is Nothing Then kw = New CLS_HEADERDETAIL_IMPORT
                    With kw
                        .DetailBook = DetailBook
                        .HeaderBook = HeaderBook
                        .Id = Id
                        .ImportBook = ImportBook
                        .FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)
                        ' No Nothing check is needed on this list because Validate has just
                        ' confirmed it has entries.
                        For Each cf As CLS_FIELDRELATION In m_HeaderFieldRelations
                            If Not cf Is Nothing Then
                                Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                fd.ConfigType = "H"
                                fd.SourceField = cf.SourceField
                                fd.TargetField = cf.TargetField

                                .FieldConfig.Add(fd)
                            End If
                        Next
                        ' Detail relations are optional, so a missing list is skipped rather than
                        ' treated as an error.
                        If m_DetailFieldRelations IsNot Nothing Then
                            For Each cf As CLS_FIELDRELATION In m_DetailFieldRelations
                                If Not cf Is Nothing Then
                                    Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                    fd.ConfigType = "D"
                                    fd.SourceField = cf.SourceField
                                    fd.TargetField = cf.TargetField

                                    .FieldConfig.Add(fd)
                                End If
                            Next
                        End If
                        ' Source relations are appended last, and each becomes a row with type
                        ' code S.
                        If SourceRelationships IsNot Nothing Then
                            For Each cf As CLS_FIELDRELATION In SourceRelationships
                                If Not cf Is Nothing Then
                                    Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                    fd.ConfigType = "S"
                                    fd.SourceField = cf.SourceField
                                    fd.TargetField = cf.TargetField

                                    .FieldConfig.Add(fd)
                                End If
                            Next
                        End If

                        ' For example, with Id 0 the Insert result is stored in Id and returned,
                        ' so a second Save on the same instance updates instead. With Id 7, the
                        ' result of Update is returned unchanged.
                        If Id = 0 Then
                            Id = .Insert
                            Return Id
                        Else
                            Return .Update
                        End If

                    End With
                End If

            Catch ex As Exception
                Console.WriteLine("Error al almacenar los datos:" + ex.Message)
                Throw ex

            End Try
        End Function
        ''' <summary>
        ''' Calls DeleteLogic on the loaded or saved data object and returns its result. It returns
        ''' -1 when this instance was built empty and never saved.
        ''' </summary>
        Public Function Delete() As Int32
            Try
                If Not kw Is Nothing Then
                    Return kw.DeleteLogic
                Else
                    Return -1
                End If
            Catch ex As Exception
                Console.WriteLine("Error al eliminar el libro:" + ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Checks run in this order, and the first failure's message is the one raised. For
        ''' example, HeaderBook 0 together with empty lists reports the missing header book. Detail
        ''' relations are never checked.
        ''' </summary>
        Private Function Validate() As Boolean
            Try
                If HeaderBook <= 0 Then Throw New Exception("No se ha especificado el libro cabecera para mapear.")
                If DetailBook <= 0 Then Throw New Exception("No se ha especificado el libro detalle para mapear.")
                If ImportBook <= 0 Then Throw New Exception("No se ha especificado el libro de importacion para mapear.")
                If m_HeaderFieldRelations Is Nothing OrElse m_HeaderFieldRelations.Count <= 0 Then Throw New Exception("No se han especificado Relaciones de campos para Cabecera entre el libro de importacion y la cabecera actual.")
                If m_SourceRelationships Is Nothing OrElse m_SourceRelationships.Count <= 0 Then Throw New Exception("No se han especificado Relaciones de campos para la fuente entre el libro de importacion y la cabecera actual.")
                Return True
            Catch ex As Exception
                Console.WriteLine("Error al Validar los datos: " + ex.Message)
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Rebuilds the row list exactly as Save does, but passes it to the data object's
        ''' UpdateBook along with the truncate flag. It does not choose between insert and update by
        ''' Id.
        ''' </summary>
        Public Function UpdateBook(TruncateBookTables As Boolean) As Int32
            Try
                If Validate() Then
                    If kw Is Nothing Then kw = New CLS_HEADERDETAIL_IMPORT
                    With kw
                        .DetailBook = DetailBook
                        .HeaderBook = HeaderBook
                        .Id = Id
                        .ImportBook = ImportBook
                        .FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)
                        For Each cf As CLS_FIELDRELATION In m_HeaderFieldRelations
                            If Not cf Is Nothing Then
                                Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                fd.ConfigType = "H"
                                fd.SourceField = cf.SourceField
                                fd.TargetField = cf.TargetField

                                .FieldConfig.Add(fd)
                            End If
                        Next
                        ' Reading through the property creates an empty list when none exists, so
                        ' this loop runs with no Nothing check.
                        For Each cf As CLS_FIELDRELATION In DetailFieldRelations
                            If Not cf Is Nothing Then
                                Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                fd.ConfigType = "D"
                                fd.SourceField = cf.SourceField
                                fd.TargetField = cf.TargetField

                                .FieldConfig.Add(fd)
                            End If
                        Next
                        ' Source rows are appended after header and detail rows, as in Save.
                        For Each cf As CLS_FIELDRELATION In SourceRelationships
                            If Not cf Is Nothing Then
                                Dim fd As New CLS_HeaderDetailImportFieldConfiguration
                                fd.ConfigType = "S"
                                fd.SourceField = cf.SourceField
                                fd.TargetField = cf.TargetField

                                .FieldConfig.Add(fd)
                            End If
                        Next

                        ' Returns the data object's UpdateBook result as is.
                        Return .UpdateBook(TruncateBookTables)
                    End With

                End If
            Catch ex As Exception
                Console.WriteLine("Error al actualizar los datos: " + ex.Message)
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Compares each scalar of the filter with a freshly built instance, whose Integer
        ''' properties are all 0, and copies only values that differ into the data-layer filter. For
        ''' example, a filter with only HeaderBook 3 produces a data filter that sets just
        ''' HeaderBook. The filter's relation lists are ignored.
        ''' </summary>
        Public Shared Function FindBy(Config As CLS_HEADERDETAILBOOKIMPORT) As List(Of CLS_HEADERDETAILBOOKIMPORT)
            Dim lstData As List(Of CLS_HEADERDETAILBOOKIMPORT) = Nothing
            Try
                If Not Config Is Nothing Then
                    Dim x As New CLS_HEADERDETAILBOOKIMPORT
                    Dim dtloc As New CLS_HEADERDETAIL_IMPORT
                    With Config
                        If .DetailBook <> x.DetailBook Then
                            dtloc.DetailBook = .DetailBook
                        End If
                        If .HeaderBook <> x.HeaderBook Then
                            dtloc.HeaderBook = .HeaderBook
                        End If
                        If .Id <> x.Id Then
                            dtloc.Id = .Id
                        End If
                        If .ImportBook <> x.ImportBook Then
                            dtloc.ImportBook = .ImportBook
                        End If
                    End With

                    ' Each non-null match is wrapped through the constructor that takes a data
                    ' object, which fills its relation lists from the match's rows.
                    Dim lstDT As List(Of CLS_HEADERDETAIL_IMPORT) = CLS_HEADERDETAIL_IMPORT.FindBy(dtloc)
                    If Not lstDT Is Nothing AndAlso lstDT.Count > 0 Then
                        Dim lst As New List(Of CLS_HEADERDETAILBOOKIMPORT)
                        For Each dt As CLS_HEADERDETAIL_IMPORT In lstDT
                            If Not dt Is Nothing Then
                                lst.Add(New CLS_HEADERDETAILBOOKIMPORT(dt))
                            End If
                        Next
                        lstData = lst
                    End If
                Else
                    ' A Nothing filter raises here, and the catch logs and rethrows it.
                    Throw New Exception("El objeto esta en nulo... no se cargaran los datos.")
                End If

            Catch ex As Exception
                Console.WriteLine("Error al buscar el objeto:" + ex.Message)
                Throw ex
            End Try
            ' Returns Nothing, not an empty list, when the data layer finds no match.
            Return lstData
        End Function

        ''' <summary>
        ''' Delegates directly to the data layer, so the table's shape is whatever that layer
        ''' returns.
        ''' </summary>
        Public Shared Function GetSimpleReportTable() As DataTable
            Return CLS_HEADERDETAIL_IMPORT.GetSimpleReportTable()
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "2.9.14.4"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call. It holds three E-section fields placed at X 5 and
        ''' Y 5, 25 and 45, followed by three D-section fields. Both sections use tab indexes 0, 4
        ''' and 8, and all six fields are mandatory and read-only. If any step throws, the error is
        ''' logged and rethrown, so the method never returns a partial collection.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim fld As CLS_Template_Fields
            Dim ls As CLS_Template_Field_Collection = Nothing
            Try
                Dim col As New CLS_Template_Field_Collection
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "CABECERA ENTRADAS DEVOLUCIÓN"
                    .FieldName = "CAB_ENTRADA_DEVOLUCION"
                    .FieldType = "TX"
                    .isMandatory = True
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                col.Add(fld)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "BUSCAR CABECERA ENTRADA DEVOLUCION"
                    .FieldName = "IMP_CABECERA_ENTRADA_DEV"
                    .FieldType = "TX"
                    .isMandatory = True
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                col.Add(fld)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "BUSCAR DETALLE ENTRADA DEVOLUCIÓN"
                    .FieldName = "IMP_DETALLE_ENTRADA_DEV"
                    .FieldType = "TX"
                    .isMandatory = True
                    .Letter = "Z"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                col.Add(fld)
                ' The D-section fields set no coordinates or Letter, so those keep whatever
                ' defaults CLS_Template_Fields gives them.
                fld = New CLS_Template_Fields
                With fld
                    .Description = "PRECIO C/IVA"
                    .FieldName = "PREC_IVAC"
                    .FieldType = "TXN"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 0
                End With
                col.Add(fld)
                fld = New CLS_Template_Fields
                With fld
                    .Description = "DESCUENTO"
                    .FieldName = "DESCUENTO"
                    .FieldType = "TXN"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 4
                End With
                col.Add(fld)
                fld = New CLS_Template_Fields
                With fld
                    .Description = "COD_CLTE/PROVE"
                    .FieldName = "O_IM"
                    .FieldType = "TXN"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 8
                End With
                col.Add(fld)
                ls = col
            Catch ex As Exception
                Console.WriteLine("Error al cargar estructura:" + ex.Message)
                Throw ex
            End Try
            Return ls

        End Function
    End Class
End Namespace
