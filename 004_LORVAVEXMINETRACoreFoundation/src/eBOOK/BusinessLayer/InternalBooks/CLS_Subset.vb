' Holds the business rules for subset configurations and a small task-list book. CLS_SubSet keeps
' one data-layer CLS_Subset object per instance and sends reads, searches, deletes and saves to
' it; the connection string is stored only in that object. Save calls ConfigurationIsValid first,
' which throws on the first broken rule, so invalid data never reaches the data layer. Other
' methods resolve a source id through the Book, Report or View business classes, return fixed
' parameter labels and book metadata for IInternalBook, and build the field layout of the edit
' window.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Extends CLS_InternalBook and implements IInternalBook. Most members only pass calls to the
    ''' private Dal object. The logic of its own is in validation, the Save branching and the
    ''' template and parameter definitions.
    ''' </summary>
    Public Class CLS_SubSet
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Each CLS_SubSet instance creates its own data-layer object when it is constructed, so a
        ''' connection string set on one instance does not carry over to another.
        ''' </summary>
        Private Dal As New DataLayer.CLS_Subset
        ''' <summary>
        ''' Public constant fixed to True. FixedHeaderTable also returns True, but that value is a
        ''' literal in its getter and does not read this constant.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Browsable(False) keeps BookName out of designer property grids, while the Category and
        ''' Description attributes still describe it for tools that read them.
        ''' </summary>
        <System.ComponentModel.Category("Configuration")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.Description("Indicates the name of the book.")> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.ReadOnly(False)> _
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' Fixed identifier that IInternalBook callers get for this book. It does not
                ' depend on any stored data.
                Return "SubSet"
            End Get

        End Property

        ''' <summary>
        ''' Returns a fixed Spanish description string. Like BookName, it never touches the data
        ''' layer.
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Configuraciones de Subconjuntos de Documentación de Interna"
            End Get
        End Property


        ''' <summary>
        ''' Pure pass-through: the getter and setter read and write the Dal object's
        ''' ConnectionString, so the value lives only there and is never copied into this class.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Dal.ConnectionString()
            End Get
            Set(ByVal value As String)
                Dal.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Looks a configuration up by numeric id. The overload at 55 looks it up by code. VB picks
        ''' the overload from the argument type, so passing a String that holds digits still goes to
        ''' the code lookup.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Id As Integer) As CLS_SubsetInfo

            Return Dal.GetSubSetConfiguration(Id)

        End Function

        ''' <summary>
        ''' Returns the data layer's list of processes linked to the given subset id. Unlike Save,
        ''' this method runs no validation.
        ''' </summary>
        Public Function GetSubsetProcessList(ByVal SubsetId As Integer) As List(Of CLS_SubsetProcessInfo)

            Return Dal.GetSubsetProcessList(SubsetId)

        End Function

        ''' <summary>
        ''' Looks a configuration up by its Code, the field that ConfigurationIsValid requires to be
        ''' non-empty.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Code As String) As CLS_SubsetInfo

            Return Dal.GetSubSetConfiguration(Code)

        End Function

        ''' <summary>
        ''' Returns the id of the saved configuration. Because ConfigurationIsValid either returns
        ''' True or throws, a bad configuration ends in an exception and the method never falls
        ''' through with a default 0.
        ''' </summary>
        Public Function Save(ByVal SubSetInfo As CLS_SubsetInfo) As Integer

            ' A Nothing Processes list leaves the stored processes untouched, and only an
            ' explicitly empty list clears them. This delete runs only after ConfigurationIsValid
            ' has accepted the configuration.
            If ConfigurationIsValid(SubSetInfo) AndAlso SubSetInfo.Processes IsNot Nothing Then
                ' Count 0 is the only size that triggers the delete here. A non-empty list skips
                ' it and goes straight to Insert or Update below. When Id is 0, DeleteProcess(0)
                ' still runs before the Insert.
                If SubSetInfo.Processes.Count < 1 Then
                    Me.Dal.DeleteProcess(SubSetInfo.Id)
                End If
            End If

            ' Validation runs a second time here. With the current rules it has no side effects,
            ' so calling it again gives the same result as the first call.
            If ConfigurationIsValid(SubSetInfo) Then
                ' Id 0 marks a new record. For example, Id 0 goes to Insert, and the return value
                ' is whatever Insert reports. Id 17 goes to Update, and 17 is returned.
                If SubSetInfo.Id = 0 Then
                    Return Dal.Insert(SubSetInfo)
                Else
                    Dal.Update(SubSetInfo)
                    ' On update the caller's own Id is returned unchanged. The integer result of
                    ' Update is not used.
                    Return SubSetInfo.Id
                End If
            End If

        End Function

        ''' <summary>
        ''' Deletes the configuration by id with no validation and returns the data layer's integer
        ''' result unchanged.
        ''' </summary>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer

            Return Dal.Delete(ConfigurationID)

        End Function

        ''' <summary>
        ''' Checks the rules in a fixed order (object present, Code, SourceId, Title). Only the
        ''' first failure is reported, as an Exception with a Spanish message. The method never
        ''' returns False.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal SubsetInfo As CLS_SubsetInfo) As Boolean

            ' Must come first, because every later check reads a property of SubsetInfo and would
            ' otherwise throw NullReferenceException.
            If SubsetInfo Is Nothing Then
                Throw New Exception("La configuración está vacía, no se puede guardar.")
            End If

            ' IsNullOrEmpty rejects Nothing and "". A Code made only of spaces passes.
            If String.IsNullOrEmpty(SubsetInfo.Code) Then
                Throw New Exception("Falta definir un código para este subconjunto.")
            End If

            ' SourceId must be positive. For example, GetSourceId_BySourceTypeSourceName with type
            ' None gives 0, and that 0 makes this check throw.
            If SubsetInfo.SourceId <= 0 Then
                Throw New Exception("Debe elegir un origen y un Template.")
            End If

            ' Same rule as Code: Nothing or "" is rejected, and whitespace is accepted.
            If String.IsNullOrEmpty(SubsetInfo.Title) Then
                Throw New Exception("Falta el Título del Subconjunto.")
            End If


            ' Reached only when all four checks pass.
            Return True

        End Function

        ''' <summary>
        ''' Sends the given object to the data layer as search criteria. Which properties act as
        ''' filters is decided there.
        ''' </summary>
        Public Function FindBy(ByVal SubSet As CLS_SubsetInfo) As List(Of CLS_SubsetInfo)
            Return Dal.FindBy(SubSet)
        End Function

        ''' <summary>
        ''' Returns the data layer's help (lookup) table as is.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable

            Return Dal.GetSimpleHelpTable()

        End Function

        ''' <summary>
        ''' Maps parameter keys to display labels. The keys "titulo" and "nombreproyecto" also
        ''' appear as FieldName values in GetTemplateFieldStruct.
        ''' </summary>
        Public Function GetParameterOptions() As Hashtable

            Dim Options As Hashtable = Nothing
            Try
                ' The three keys are distinct, so Hashtable.Add, which throws on a duplicate key,
                ' does not fail here. Adding a repeated key would send control to the Catch.
                Options = New Hashtable
                Options.Add("idproyecto", "Documento")
                Options.Add("nombreproyecto", "Nombre Documento")
                Options.Add("titulo", "Título")

            Catch ex As Exception
                ' The error is written to the console and then raised again as a plain Exception
                ' with the same text. Callers get a message, not the original exception type.
                Console.WriteLine(String.Format("Error obteniendo opciones de parámetros de este libro: {0}", ex.Message))
                Throw New Exception(String.Format("Error obteniendo opciones de parámetros de este libro: {0}", ex.Message))
            End Try

            Return Options

        End Function

        ''' <summary>
        ''' Private wrapper around Dal.DeleteProcess. Save calls Dal.DeleteProcess directly rather
        ''' than through this method.
        ''' </summary>
        Private Function DeleteProcess(ByVal SubsetId As Integer) As Integer
            Return Dal.DeleteProcess(SubsetId)
        End Function

        ''' <summary>
        ''' Turns a source type and name into a numeric id. For each type it creates a new business
        ''' object and calls its GetId. The result is meant for SubsetInfo.SourceId, which
        ''' ConfigurationIsValid requires to be greater than 0.
        ''' </summary>
        Public Function GetSourceId_BySourceTypeSourceName(ByVal SourceType As CLS_SubsetInfo.eSubSetSourceType, ByVal SourceName As String) As Integer

            Dim IdSource As Integer = 0

            ' Any enum value not listed below leaves IdSource at its initial 0, the same result as
            ' None.
            Select Case SourceType

                ' None gives 0 on purpose, so a configuration with no source is rejected later by
                ' the SourceId <= 0 check.
                Case CLS_SubsetInfo.eSubSetSourceType.None

                    IdSource = 0

                Case CLS_SubsetInfo.eSubSetSourceType.Book

                    ' Book, Report and View each create a new instance for this single lookup. No
                    ' instance is cached between calls.
                    IdSource = (New CLS_Book).GetId(SourceName)

                Case CLS_SubsetInfo.eSubSetSourceType.Report

                    IdSource = New CLS_ReportBAL().GetId(SourceName)

                Case CLS_SubsetInfo.eSubSetSourceType.View

                    IdSource = New CLS_View().GetId(SourceName)

            End Select


            ' Returns 0 for None or an unlisted type. For the other types it returns whatever that
            ' class's GetId returned for SourceName.
            Return IdSource
        End Function

        ''' <summary>
        ''' Pass-through to a second data-layer help table, separate from GetSimpleHelpTable.
        ''' </summary>
        Public Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Return Dal.GetSimpleHelpTableActualizarProyectobyBiblioteca()
        End Function

#Region "Version and FixedTable"

        ''' <summary>
        ''' Returns a fixed string literal as required by IInternalBook.Version. It is not read from
        ''' storage.
        ''' </summary>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return "VICENTE"
            End Get
        End Property

        ''' <summary>
        ''' Always True for this book. The value is a literal and does not come from
        ''' m_FixedTableName.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

#End Region


#Region "Template Campos Ventana Edición MINETRA_SUBSET"

        ''' <summary>
        ''' Builds a new collection on every call, so callers can change the result without
        ''' affecting later calls. Section "E" fields stack in one column at X 5, while section "D"
        ''' fields leave X and Y at 0 and differ only by TabIndex and, for some, Width.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim field As CLS_Template_Fields = Nothing
            Dim fields As CLS_Template_Field_Collection = Nothing
            Try
                ' The collection is created inside the Try, so a failure while adding fields is
                ' logged and re-thrown, and no partial collection is returned.
                fields = New CLS_Template_Field_Collection
                Dim field1 As New CLS_Template_Fields
                field = field1

                ' The E-section rows step down 20 units at a time (Y 5, 25, ... 425) while
                ' TabIndex steps by 5 (0, 5, ... 100). When inserting a row, the later Y values
                ' and tab indexes have to be shifted to keep this order.
                field.Coord_X = 5
                field.Coord_Y = 5
                field.Description = "Código Subconjunto"
                field.FieldName = "titulo"
                field.FieldType = "String"
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 0
                fields.Add(field)
                Dim field2 As New CLS_Template_Fields
                field = field2

                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "Organo Inspección Técnico"
                field.FieldName = "nombreproyecto"
                field.FieldType = "Text"
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 5
                fields.Add(field)
                Dim field3 As New CLS_Template_Fields
                field = field3

                field.Coord_X = 5
                field.Coord_Y = 45
                field.Description = "Número de documento"
                field.FieldName = "NumDocumento"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "N"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 10
                fields.Add(field)
                Dim field4 As New CLS_Template_Fields
                field = field4

                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Fecha"
                field.FieldName = "Fecha"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "F"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 15
                fields.Add(field)
                Dim field5 As New CLS_Template_Fields
                field = field5

                field.Coord_X = 5
                field.Coord_Y = 85
                field.Description = "Tipo Documento"
                field.FieldName = "DocumentType"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "Y"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 20
                fields.Add(field)
                Dim field6 As New CLS_Template_Fields
                field = field6

                field.Coord_X = 5
                field.Coord_Y = 105
                field.Description = "Código Interesado"
                field.FieldName = "Type"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "T"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 25
                fields.Add(field)
                Dim field7 As New CLS_Template_Fields
                field = field7

                field.Coord_X = 5
                field.Coord_Y = 125
                field.Description = "Nombre Interesado"
                field.FieldName = "State"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "S"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 30
                fields.Add(field)
                Dim field8 As New CLS_Template_Fields
                field = field8

                field.Coord_X = 5
                field.Coord_Y = 145
                field.Description = "Proyecto"
                field.FieldName = "DocumentNumber"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "U"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 35
                fields.Add(field)
                Dim field9 As New CLS_Template_Fields
                field = field9

                field.Coord_X = 5
                field.Coord_Y = 165
                field.Description = "Objeto"
                field.FieldName = "Number"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "V"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 40
                fields.Add(field)

                ' From here on each field is created directly with New before its properties are
                ' set, so each Add receives its own object, as in the field1 to field9 pattern
                ' above.
                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 185
                field.Description = "Version"
                field.FieldName = "JNumDocument"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "W"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 45
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 205
                field.Description = "Revisión"
                field.FieldName = "Side"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "D"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 50
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 225
                field.Description = "Reg. de Entrada"
                field.FieldName = "EntryNumber"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "B"
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 55
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 245
                field.Description = "N. Lista Firmas"
                field.FieldName = "matrixList"
                field.FieldType = "Byte"
                field.isMandatory = False
                field.Length = 50
                field.Letter = "L"
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 60
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 265
                field.Description = "Modelo Firma"
                field.FieldName = "emailtype"
                field.FieldType = "Byte"
                field.isMandatory = False
                field.Length = 50
                field.Letter = "Q"
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 65
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 285
                field.Description = "Nombre Firma"
                field.FieldName = "listName"
                field.FieldType = "Byte"
                field.isMandatory = False
                field.Length = 50
                field.Letter = "R"
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 70
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 305
                field.Description = "Modo De envio"
                field.FieldName = "listName"
                field.FieldType = "Byte"
                field.isMandatory = False
                field.Length = 50
                field.Letter = "R"
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 70
                fields.Add(field)

                ' From this field on, isMandatory and, for most fields, Read_Only are not
                ' assigned, so these fields keep whatever defaults CLS_Template_Fields gives them.
                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 325
                field.Description = "Seguridad Documento"
                field.FieldName = "SeguridadSerie"
                field.FieldType = "Byte"
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = True
                field.SectionType = "E"c
                field.TabIndex = 75
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 345
                field.Description = "Documento Clasificado"
                field.FieldName = "Clasification"
                field.FieldType = "Byte"
                field.Length = 50
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 80
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 365
                field.Description = "Sello De Entrega"
                field.FieldName = "SelloEntrega"
                field.FieldType = "Byte"
                field.Length = 50
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 85
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 385
                field.Description = "Descripción"
                field.FieldName = "Observations"
                field.FieldType = "Text"
                field.Length = 100
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 90
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 405
                field.Description = "Ultimo Estado"
                field.FieldName = "sLastState"
                field.FieldType = "Text"
                field.Length = 100
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 95
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 425
                field.Description = "Inicado por"
                field.FieldName = "JOrigin"
                field.FieldType = "Byte"
                field.Length = 50
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 100
                fields.Add(field)

                ' This row breaks the pattern: Y moves by 25 (425 to 450) and TabIndex jumps from
                ' 100 to 300, which places it after every other E-section field in tab order.
                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 450
                field.Description = "Firmas Un Solo Nivel"
                field.FieldName = "iOneLevelMatrixList"
                field.FieldType = "Byte"
                field.Length = 50
                field.Letter = String.Empty
                field.SectionType = "E"c
                field.TabIndex = 300
                ' CStr(1) gives the string "1", which is stored as this field's default value.
                field.DefaultValue = CStr(1)
                fields.Add(field)

                ' The D-section fields start here. Coordinates stay 0, and TabIndex 0, 4, 8, 12,
                ' 16 sets their order.
                field = New CLS_Template_Fields
                field.Coord_X = 0
                field.Coord_Y = 0
                field.Description = "Cedula JV"
                field.FieldName = "cedula_jv"
                field.FieldType = "Text"
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "D"c
                field.TabIndex = 0
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 0
                field.Coord_Y = 0
                field.Description = "Correo Electronico"
                field.FieldName = "email_jv"
                field.FieldType = "Text"
                field.isMandatory = True
                field.Length = 150
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "D"c
                field.TabIndex = 4
                ' Width is set only on this field (400) and on opinion_expert (200). The other
                ' fields keep the class's default width.
                field.Width = 400
                fields.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 0
                field.Coord_Y = 0
                field.Description = "Opinion Servicios Tecnicos"
                field.FieldName = "opinion_expert"
                field.FieldType = "Text"
                field.isMandatory = False
                field.Length = 150
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "D"c
                field.TabIndex = 8
                field.Width = 200
                fields.Add(field)


                ' The last two D fields use Letter values "B" and "L", which are also used by
                ' E-section fields EntryNumber and matrixList. This method does not check that
                ' letters are unique across sections.
                field = New CLS_Template_Fields
                field.Coord_X = 0
                field.Coord_Y = 0
                field.Description = "Fecha de Revision"
                field.FieldName = "fecha_revisor"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "B"
                field.Read_Only = False
                field.SectionType = "D"c
                field.TabIndex = 12
                fields.Add(field)
                field = New CLS_Template_Fields
                field.Coord_X = 0
                field.Coord_Y = 0
                field.Description = "Hora de Revision"
                field.FieldName = "hora_revision"
                field.FieldType = "Byte"
                field.isMandatory = True
                field.Length = 50
                field.Letter = "L"
                field.Read_Only = False
                field.SectionType = "D"c
                field.TabIndex = 16
                fields.Add(field)


            Catch ex As Exception
                ' The message goes to the console before the same exception object is thrown again
                ' to the caller.
                Console.WriteLine("Error Estructura de la Tabla: " & ex.Message)
                Throw ex
            End Try

            ' Reached only when every Add succeeded, so the caller always gets the complete list
            ' of fields.
            Return fields

        End Function
#End Region

    End Class

    ''' <summary>
    ''' Separate book class in the same file. It does not inherit CLS_InternalBook or implement
    ''' IInternalBook, and it has no members apart from its data-layer object and BookName.
    ''' </summary>
    Public Class CLS_TaskList
        ''' <summary>
        ''' Uses the DataLayer.InternalBooks.CLS_TaskList type. It is created once per instance,
        ''' like Dal in CLS_SubSet.
        ''' </summary>
        Private Dal As New DataLayer.InternalBooks.CLS_TaskList
        ''' <summary>
        ''' Returns the fixed name "Tareas". It is not marked as an IInternalBook implementation.
        ''' </summary>
        Public ReadOnly Property BookName() As String
            Get
                Return "Tareas"
            End Get
        End Property

    End Class
End Namespace
