' Describes the PolicyFieldConfig internal book to the common book machinery through fixed
' identity values (name, description, version, fixed header table) and the layout of its capture
' form. GetTemplateFieldStruct builds a new field collection on each call, with one
' CLS_Template_Fields entry per column. All entries go in section "E" and sit in a single column
' at X 5. Each entry carries both its screen position and its tab order, so the form layout
' depends on the values set here and not only on the order of the Add calls.
Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_PolicyFieldConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook          '' Implementa la intrefaz comun de los libros


        #Region "CLS_InternalBook"

        'Declara que las tablas de captura del libro tiene un nombre fijo
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Returned as a fixed literal on every call; no instance state is involved.
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return "PolicyFieldConfig"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Configuración de Campos de las Políticas"
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                ' The version is a literal string, not read from the assembly, so it changes only
                ' when this line is edited.
                Return "5.2.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns True for every instance. The m_FixedTableName constant above is a
                ' separate value, so changing one does not change the other.
                Return True
            End Get
        End Property


        ''' <summary>
        ''' Returns ten fields in this order: INTERNALCODE, CODE, NAME, LABEL_TXT, DATE_INSERT,
        ''' DESCRIPTION, EXTERNALCODE, FIELDTYPES, INHERITFIELDS and USER_UPDATE. Each call builds a
        ''' new collection and new field objects, so a caller can change the result without
        ''' affecting later calls.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements InternalBooks.IInternalBook.GetTemplateFieldStruct

            Try
                'Crea el arrego de campos que formara el formulario base de captura

                Dim a_fields As New BusinessLayer.CLS_Template_Field_Collection
                ' The first field uses this initial instance. Every later field gets a New
                ' instance before its properties are set, because reusing one object would rewrite
                ' the object already passed to Add.
                Dim o_fields As New BusinessLayer.CLS_Template_Fields

                '' INTERNALCODE
                o_fields.Coord_X = 5
                ' Y starts at 5 and grows by 20 per field, so the tenth field, USER_UPDATE, sits
                ' at 5 + 9 × 20 = 185. A field inserted in the middle needs every later Y shifted
                ' to keep that 20-unit spacing.
                o_fields.Coord_Y = 5
                o_fields.Description = "INTERNALCODE"
                o_fields.FieldName = "INTERNALCODE"
                ' INTERNALCODE, NAME, LABEL_TXT and USER_UPDATE use Type_eBook_DocumentTitleType;
                ' the other six fields use Type_Ninguno.
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_eBook_DocumentTitleType
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                ' Every field in this book is read-only, is 50 long and belongs to section "E".
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                ' TabIndex rises by 4 per field (0, 4, 8 … 36), which leaves gaps where a new
                ' field could be placed in tab order without renumbering the others.
                o_fields.TabIndex = 0
                a_fields.Add(o_fields)

                '' CODE
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 25
                o_fields.Description = "CODE"
                o_fields.FieldName = "CODE"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                ' CODE, NAME and DATE_INSERT are the only fields here with a Letter ("C", "N" and
                ' "D"); the rest use an empty string.
                o_fields.Letter = "C"
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 4
                a_fields.Add(o_fields)

                '' NAME
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 45
                o_fields.Description = "NAME"
                o_fields.FieldName = "NAME"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_eBook_DocumentTitleType
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = "N"
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 8
                a_fields.Add(o_fields)


                '' LABEL_TXT
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 65
                o_fields.Description = "LABEL_TXT"
                o_fields.FieldName = "LABEL_TXT"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_eBook_DocumentTitleType
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 12
                a_fields.Add(o_fields)

                '' DATE_INSERT
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 85
                o_fields.Description = "DATE_INSERT"
                o_fields.FieldName = "DATE_INSERT"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = "D"
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 16
                a_fields.Add(o_fields)

                '' DESCRIPTION
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 105
                o_fields.Description = "DESCRIPTION"
                o_fields.FieldName = "DESCRIPTION"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 20
                a_fields.Add(o_fields)

                '' EXTERNALCODE
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 125
                o_fields.Description = "EXTERNALCODE"
                o_fields.FieldName = "EXTERNALCODE"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 24
                a_fields.Add(o_fields)

                ' FIELDTYPES
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 145
                o_fields.Description = "FIELDTYPES"
                o_fields.FieldName = "FIELDTYPES"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 28
                a_fields.Add(o_fields)

                ' INHERITFIELDS
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 165
                o_fields.Description = "INHERITFIELDS"
                o_fields.FieldName = "INHERITFIELDS"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 32
                a_fields.Add(o_fields)

                '' USER_UPDATE
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 185
                o_fields.Description = "USER_UPDATE"
                o_fields.FieldName = "USER_UPDATE"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_eBook_DocumentTitleType
                ' USER_UPDATE is the only field in this book that is not mandatory.
                o_fields.isMandatory = False
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 36
                a_fields.Add(o_fields)

                '' Resultado
                Return a_fields

            Catch ex As Exception

                ' The error is written to the console before it is rethrown, so callers still
                ' receive the exception. The message is joined to the Spanish prefix with no
                ' separator between them.
                Console.WriteLine("Ocurrio un error al crear la consulta de creación del libro" & ex.Message)
                Throw ex

            End Try

        End Function

        #End Region

    End Class


End Namespace
