' Defines four internal book types, each a CLS_InternalBook subclass that pairs a constant book
' name with a shared builder for the book's field template. Each GetTemplateFieldStruct creates a
' new CLS_Template_Field_Collection and fills it with one CLS_Template_Fields per field, in tab
' order. It returns the collection only after every field is added; on any exception it logs and
' rethrows instead. Every field sets position, caption, name, type, mandatory flag, length,
' Letter, read-only flag, section and tab index. Positions follow a grid of columns at X = 5, 305
' and 505, with rows 20 apart. The builders keep no state between calls; the only outside values
' they read are Globales members, which are used as the Letter of list fields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.XML

Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Book named IND_EMBUDO with 18 fields laid out in three columns. Its shared members work
    ''' without an instance, and the overridden BookName exposes the same constant through the base
    ''' class.
    ''' </summary>
    Public Class CLS_IND_EMBUDO
        Inherits CLS_InternalBook
        ''' <summary>
        ''' A Const with no As clause takes its type from the string literal. Both getBookName and
        ''' BookName return this value, so renaming the book means changing only this line.
        ''' </summary>
        Public Const m_BookName = "IND_EMBUDO"

        ''' <summary>
        ''' Gives callers that hold only the type, not an instance, the same name that BookName
        ''' returns.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        ''' <summary>
        ''' Overrides the base property, so code holding a CLS_InternalBook reference gets this
        ''' book's name.
        ''' </summary>
        Public Overrides ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Retorna la estructura de campos del libro
        ''' </summary>
        ''' <returns>Objeto CLS_Template_Field_Collection</returns>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Builds the template from scratch on every call. The result is either the complete
            ' 18-field collection or an exception, never a partial list, because FieldCollection
            ' is assigned only after the last Add and the Catch rethrows.
            Dim field As CLS_Template_Fields
            Dim FieldCollection As CLS_Template_Field_Collection
            ' Starts as Nothing. The Return after End Try is reached only when the Try block
            ' finishes, and by then this holds the filled collection.
            FieldCollection = Nothing
            Try
                ' Fields are added in ascending TabIndex order, so the collection's order and the
                ' tab order agree. Insert new fields at the matching position to keep that true.
                Dim l_oFieldCollec As New CLS_Template_Field_Collection
                Dim l_oField As New CLS_Template_Fields
                field = l_oField

                'campo 1
                field.Coord_X = 5
                ' X picks the column and Y steps by 20 per row starting at 5. For example, the
                ' sixth field in this first column sits at Y = 5 + 5*20 = 105.
                field.Coord_Y = 5
                field.Description = "Cliente"
                field.FieldName = "CLIENTE"
                ' In this book, text fields use Length 50 and the first-column memo fields use
                ' 250. Only the first four fields are mandatory.
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                ' Text and memo fields get String.Empty for Letter. In this file, every
                ' ListTextField instead takes its Letter from Globales.
                field.Letter = String.Empty
                field.Read_Only = False
                ' Every field in this file uses the Char literal "E" as its section type.
                field.SectionType = "E"c
                ' Tab indexes rise by 4 per field in insertion order: field n gets 4*(n-1). This
                ' first field gets 0 and the 18th gets 4*17 = 68. Tabbing therefore runs down the
                ' first column, then the second, then the third.
                field.TabIndex = 0
                l_oFieldCollec.Add(field)

                ' A fresh instance per field keeps this entry's settings apart from the object
                ' added just before it.
                Dim l_oField2 As New CLS_Template_Fields
                field = l_oField2
                'campo 2
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "Embudo"
                field.FieldName = "EMBUDO"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 4
                l_oFieldCollec.Add(field)


                Dim l_oField3 As New CLS_Template_Fields
                field = l_oField3
                'campo 3
                field.Coord_X = 5
                field.Coord_Y = 45
                field.Description = "Responsable"
                field.FieldName = "RESPONSABLE"
                ' From this row down, the first column holds memo fields of length 250 instead of
                ' text fields.
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 8
                l_oFieldCollec.Add(field)


                Dim l_oField4 As New CLS_Template_Fields
                field = l_oField4
                'campo 4
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Observaciones"
                field.FieldName = "OBSERVACIONES"
                field.FieldType = DataLayer.TypeField.MemoField
                ' Last mandatory field of this book; with TabIndex 12, it is the fourth in tab
                ' order.
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 12
                l_oFieldCollec.Add(field)


                Dim l_oField5 As New CLS_Template_Fields
                field = l_oField5
                'campo 5
                field.Coord_X = 5
                field.Coord_Y = 85
                field.Description = "Seguimientos"
                field.FieldName = "SEGUIMIENTOS"
                field.FieldType = DataLayer.TypeField.MemoField
                ' SEGUIMIENTOS is the first optional field, and every field after it in this book
                ' is also optional.
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 16
                l_oFieldCollec.Add(field)


                Dim l_oField6 As New CLS_Template_Fields
                field = l_oField6
                'campo 6
                field.Coord_X = 5
                field.Coord_Y = 105
                field.Description = "Notas"
                field.FieldName = "NOTAS"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 20
                l_oFieldCollec.Add(field)


                Dim l_oField7 As New CLS_Template_Fields
                field = l_oField7
                'campo 7
                field.Coord_X = 305
                ' The second column starts again at Y = 5 but at X = 305. Its tab indexes continue
                ' from 24 rather than restarting at 0.
                field.Coord_Y = 5
                field.Description = "Direccion"
                field.FieldName = "DIRECCION"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 24
                l_oFieldCollec.Add(field)


                Dim l_oField8 As New CLS_Template_Fields
                field = l_oField8
                'campo 8
                field.Coord_X = 305
                field.Coord_Y = 25
                field.Description = "CIUDAD"
                field.FieldName = "CIUDAD"
                ' List fields carry their list source in Letter. CIUDAD and ZONA use single
                ' Globales values, while the list fields after them build theirs by concatenation.
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' The Globales value is read each time the template is built, so a change to it
                ' shows up on the next call.
                field.Letter = Globales.url_archivo_ciudad
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 28
                l_oFieldCollec.Add(field)


                Dim l_oField9 As New CLS_Template_Fields
                field = l_oField9
                'campo 9
                field.Coord_X = 305
                field.Coord_Y = 45
                field.Description = "ZONA"
                field.FieldName = "ZONA"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.url_archivo_zona
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 32
                l_oFieldCollec.Add(field)


                ' From field 10 on, the same variable is reassigned to a new instance directly
                ' instead of through a named local. Each field still gets its own object.
                field = New CLS_Template_Fields
                'campo 10
                field.Coord_X = 305
                field.Coord_Y = 65
                field.Description = "TIPO_BASE"
                field.FieldName = "TIPO_BASE"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' The Letter is gc_ExtArchListas, then the list-specific constant, then
                ' gc_ExtArchListas again. Every later list field in this book follows the same
                ' pattern with its own middle constant.
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchTipoBase & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 36
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 11
                field.Coord_X = 305
                field.Coord_Y = 85
                field.Description = "REGION"
                field.FieldName = "REGION"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchRegion & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 40
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 12
                field.Coord_X = 305
                field.Coord_Y = 105
                field.Description = "PROCEDENCIA"
                field.FieldName = "PROCEDENCIA"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchProcedencia & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 44
                l_oFieldCollec.Add(field)

                field = New CLS_Template_Fields
                'campo 13
                field.Coord_X = 305
                field.Coord_Y = 125
                field.Description = "Area Negocio"
                field.FieldName = "AREA_NEGOCIO"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' gc_ArcAreaNegocios is written without the Globales qualifier, so it resolves
                ' through ordinary name lookup from this namespace and its imports. The same holds
                ' for the next two fields' constants.
                field.Letter = Globales.gc_ExtArchListas & gc_ArcAreaNegocios & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 48
                l_oFieldCollec.Add(field)

                field = New CLS_Template_Fields
                'campo 14
                field.Coord_X = 305
                field.Coord_Y = 145
                field.Description = "UNIDAD_NEGOCIO"
                field.FieldName = "UNIDAD_NEGOCIO"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & gc_ArcUnidadNegocio & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 52
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 15
                field.Coord_X = 305
                field.Coord_Y = 165
                field.Description = "LINEA_NEGOCIO"
                field.FieldName = "LINEA_NEGOCIO"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & gc_ArcLineaNegocio & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 56
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 16
                field.Coord_X = 305
                ' Last field of the second column, at Y = 5 + 9*20 = 185; this column holds ten
                ' fields.
                field.Coord_Y = 185
                field.Description = "SOLUCION"
                field.FieldName = "SOLUCION"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchSoluciones & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 60
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 17
                field.Coord_X = 505
                ' The third column, at X = 505, holds only two fields, at Y = 5 and Y = 25.
                field.Coord_Y = 5
                field.Description = "Cargo"
                ' This FieldName is mixed case while the others in this book are upper case. Any
                ' code that matches it with a case-sensitive comparison must use this exact
                ' spelling.
                field.FieldName = "Cargo"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchCargo & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 64
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 18
                field.Coord_X = 505
                field.Coord_Y = 25
                field.Description = "AREA"
                field.FieldName = "AREA"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchArea & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 68
                l_oFieldCollec.Add(field)

                ' Published only after all 18 Add calls have succeeded.
                FieldCollection = l_oFieldCollec
            Catch ex As System.Exception
                ' Writes the message to the console and rethrows, so callers see the failure and
                ' this method never returns Nothing.
                Console.WriteLine("Function GetEBookStruct" & ex.Message)
                Throw ex
            End Try
            Return FieldCollection
        End Function

    End Class


    ''' <summary>
    ''' Book named IND_EXAMENES with a single column of four fields. Its name members follow the
    ''' same layout as the other book classes here.
    ''' </summary>
    Public Class CLS_IND_EXAMENES
        Inherits CLS_InternalBook
        ''' <summary>
        ''' String-typed by its literal; shared by getBookName and the BookName override.
        ''' </summary>
        Public Const m_BookName = "IND_EXAMENES"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public Overrides ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Retorna la estructura de campos del libro
        ''' </summary>
        ''' <returns>Objeto CLS_Template_Field_Collection</returns>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Builds four fields at X = 5 with Y = 5, 25, 45 and 65, tab indexes 0 to 12 in steps
            ' of 4, and the first three mandatory. It returns the full collection or throws, as in
            ' the other books.
            Dim field As CLS_Template_Fields
            Dim FieldCollection As CLS_Template_Field_Collection
            FieldCollection = Nothing
            Try
                Dim l_oFieldCollec As New CLS_Template_Field_Collection
                Dim l_oField As New CLS_Template_Fields
                field = l_oField

                'campo 1
                field.Coord_X = 5
                field.Coord_Y = 5
                field.Description = "Cliente"
                field.FieldName = "CLIENTE"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 0
                l_oFieldCollec.Add(field)

                Dim l_oField2 As New CLS_Template_Fields
                field = l_oField2
                'campo 2
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "Embudo"
                field.FieldName = "EMBUDO"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 4
                l_oFieldCollec.Add(field)


                Dim l_oField3 As New CLS_Template_Fields
                field = l_oField3
                'campo 3
                field.Coord_X = 5
                field.Coord_Y = 45
                ' In this book, OBSERVACIONES takes the third slot (Y = 45, TabIndex 8), which
                ' CLS_IND_EMBUDO gives to RESPONSABLE.
                field.Description = "Observaciones"
                field.FieldName = "OBSERVACIONES"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 8
                l_oFieldCollec.Add(field)

                Dim l_oField4 As New CLS_Template_Fields
                field = l_oField4
                'campo 4
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Asignacomin"
                field.FieldName = "ASIGNACOMIN"
                ' This is the only list field in this book. Its Letter reads
                ' Globales.url_archivo_ciudad, the same value CIUDAD uses in the other books, so
                ' changing that value changes this list as well.
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.url_archivo_ciudad
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 12
                l_oFieldCollec.Add(field)

                ' Assigned only after all four Add calls succeed.
                FieldCollection = l_oFieldCollec
            Catch ex As System.Exception
                ' Logs the message to the console and rethrows, so the caller never receives a
                ' partial collection.
                Console.WriteLine("Function GetEBookStruct" & ex.Message)
                Throw ex
            End Try
            Return FieldCollection
        End Function

    End Class

    ''' <summary>
    ''' Book named IND_HIST_EMBUDO with 11 fields. The first nine repeat CLS_IND_EMBUDO's names,
    ''' types, lengths, positions and tab indexes, so layout changes there may need mirroring here.
    ''' </summary>
    Public Class CLS_IND_HIST_EMBUDO
        Inherits CLS_InternalBook
        ''' <summary>
        ''' String-typed by its literal; returned by both name members of this class.
        ''' </summary>
        Public Const m_BookName = "IND_HIST_EMBUDO"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public Overrides ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Retorna la estructura de campos del libro
        ''' </summary>
        ''' <returns>Objeto CLS_Template_Field_Collection</returns>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Builds two columns: six fields at X = 5 (Y = 5 to 105) and five at X = 305 (Y = 5 to
            ' 85), with tab indexes 0 to 40 in steps of 4. The first four fields are mandatory.
            Dim field As CLS_Template_Fields
            Dim FieldCollection As CLS_Template_Field_Collection
            FieldCollection = Nothing
            Try
                Dim l_oFieldCollec As New CLS_Template_Field_Collection
                Dim l_oField As New CLS_Template_Fields
                field = l_oField

                'campo 1
                field.Coord_X = 5
                field.Coord_Y = 5
                field.Description = "Cliente"
                field.FieldName = "CLIENTE"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 0
                l_oFieldCollec.Add(field)

                Dim l_oField2 As New CLS_Template_Fields
                field = l_oField2
                'campo 2
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "Embudo"
                field.FieldName = "EMBUDO"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 4
                l_oFieldCollec.Add(field)

                Dim l_oField3 As New CLS_Template_Fields
                field = l_oField3
                'campo 3
                field.Coord_X = 5
                field.Coord_Y = 45
                field.Description = "Responsable"
                field.FieldName = "RESPONSABLE"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 8
                ' Last of the first-column rows that copy CLS_IND_EMBUDO exactly, apart from the
                ' tab sequence continuing below.
                l_oFieldCollec.Add(field)


                Dim l_oField4 As New CLS_Template_Fields
                field = l_oField4
                'campo 4
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Observaciones"
                field.FieldName = "OBSERVACIONES"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 12
                l_oFieldCollec.Add(field)


                Dim l_oField5 As New CLS_Template_Fields
                field = l_oField5
                'campo 5
                field.Coord_X = 5
                field.Coord_Y = 85
                field.Description = "Seguimientos"
                field.FieldName = "SEGUIMIENTOS"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 16
                l_oFieldCollec.Add(field)


                Dim l_oField6 As New CLS_Template_Fields
                field = l_oField6
                'campo 6
                field.Coord_X = 5
                field.Coord_Y = 105
                field.Description = "Notas"
                field.FieldName = "NOTAS"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 20
                l_oFieldCollec.Add(field)


                Dim l_oField7 As New CLS_Template_Fields
                field = l_oField7
                'campo 7
                field.Coord_X = 305
                field.Coord_Y = 5
                field.Description = "Direccion"
                field.FieldName = "DIRECCION"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 24
                l_oFieldCollec.Add(field)


                Dim l_oField8 As New CLS_Template_Fields
                field = l_oField8
                'campo 8
                field.Coord_X = 305
                field.Coord_Y = 25
                ' This caption is mixed case, while CLS_IND_EMBUDO uses upper case for the same
                ' field; FieldName and the Letter source are identical.
                field.Description = "Ciudad"
                field.FieldName = "CIUDAD"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                field.Letter = Globales.url_archivo_ciudad
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 28
                l_oFieldCollec.Add(field)


                Dim l_oField9 As New CLS_Template_Fields
                field = l_oField9
                'campo 9
                field.Coord_X = 305
                field.Coord_Y = 45
                field.Description = "ZONA"
                field.FieldName = "ZONA"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' Same Globales source as ZONA in CLS_IND_EMBUDO, read at build time.
                field.Letter = Globales.url_archivo_zona
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 32
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 10
                field.Coord_X = 305
                field.Coord_Y = 65
                ' Sits where TIPO_BASE sits in CLS_IND_EMBUDO (305, 65, TabIndex 36).
                field.Description = "SOLICITANTE"
                field.FieldName = "SOLICITANTE"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' Built from the same gc_ArchTipoBase constant that TIPO_BASE uses, so changing
                ' that constant changes both lists.
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchTipoBase & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 36
                l_oFieldCollec.Add(field)

                field = New CLS_Template_Fields
                'campo 11
                field.Coord_X = 305
                field.Coord_Y = 85
                field.Description = "UNIDAD"
                field.FieldName = "UNIDAD"
                field.FieldType = DataLayer.TypeField.ListTextField
                field.isMandatory = False
                field.Length = 50
                ' Built from gc_ArchRegion, the same constant REGION uses in CLS_IND_EMBUDO, and
                ' placed at the same position.
                field.Letter = Globales.gc_ExtArchListas & Globales.gc_ArchRegion & Globales.gc_ExtArchListas
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 40
                l_oFieldCollec.Add(field)


                ' Assigned only once all 11 fields are in the collection.
                FieldCollection = l_oFieldCollec
            Catch ex As System.Exception
                Console.WriteLine("Function GetEBookStruct" & ex.Message)
                ' Rethrows after logging, so a failure while building any field reaches the caller
                ' instead of a partial template.
                Throw ex
            End Try
            Return FieldCollection
        End Function

    End Class

    ''' <summary>
    ''' Book named IND_LLAMADAS with ten fields and no list fields, so none of its entries depend on
    ''' Globales.
    ''' </summary>
    Public Class CLS_IND_LLAMADAS
        Inherits CLS_InternalBook
        ''' <summary>
        ''' String-typed by its literal; the single source for both name members of this class.
        ''' </summary>
        Public Const m_BookName = "IND_LLAMADAS"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public Overrides ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Retorna la estructura de campos del libro
        ''' </summary>
        ''' <returns>Objeto CLS_Template_Field_Collection</returns>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Builds six fields at X = 5 (Y = 5 to 105) and four at X = 305 (Y = 5 to 65), with
            ' tab indexes 0 to 36 in steps of 4. Only the first four fields are mandatory.
            Dim field As CLS_Template_Fields
            Dim FieldCollection As CLS_Template_Field_Collection
            FieldCollection = Nothing
            Try
                Dim l_oFieldCollec As New CLS_Template_Field_Collection
                Dim l_oField As New CLS_Template_Fields
                field = l_oField

                'campo 1
                field.Coord_X = 5
                field.Coord_Y = 5
                field.Description = "Cliente"
                field.FieldName = "CLIENTE"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 0
                l_oFieldCollec.Add(field)

                Dim l_oField2 As New CLS_Template_Fields
                field = l_oField2
                'campo 2
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "Embudo"
                field.FieldName = "EMBUDO"
                field.FieldType = DataLayer.TypeField.TextField
                field.isMandatory = True
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 4
                l_oFieldCollec.Add(field)


                Dim l_oField3 As New CLS_Template_Fields
                field = l_oField3
                'campo 3
                field.Coord_X = 5
                field.Coord_Y = 45
                field.Description = "Responsable"
                field.FieldName = "RESPONSABLE"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 8
                l_oFieldCollec.Add(field)


                Dim l_oField4 As New CLS_Template_Fields
                field = l_oField4
                'campo 4
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Observaciones"
                field.FieldName = "OBSERVACIONES"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = True
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 12
                l_oFieldCollec.Add(field)


                Dim l_oField5 As New CLS_Template_Fields
                field = l_oField5
                'campo 5
                field.Coord_X = 5
                field.Coord_Y = 85
                field.Description = "Seguimientos"
                field.FieldName = "SEGUIMIENTOS"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 16
                l_oFieldCollec.Add(field)


                Dim l_oField6 As New CLS_Template_Fields
                field = l_oField6
                'campo 6
                field.Coord_X = 5
                field.Coord_Y = 105
                field.Description = "Notas"
                field.FieldName = "NOTAS"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 20
                l_oFieldCollec.Add(field)


                ' The first seven fields match CLS_IND_EMBUDO field for field. This book diverges
                ' from the next field on.
                Dim l_oField7 As New CLS_Template_Fields
                field = l_oField7
                'campo 7
                field.Coord_X = 305
                field.Coord_Y = 5
                field.Description = "Direccion"
                field.FieldName = "DIRECCION"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 250
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 24
                l_oFieldCollec.Add(field)


                Dim l_oField8 As New CLS_Template_Fields
                field = l_oField8
                'campo 8
                field.Coord_X = 305
                field.Coord_Y = 25
                field.Description = "Telefono"
                field.FieldName = "TELEFONO"
                ' A memo type with Length 50, unlike the 250 used by the first column's memo
                ' fields. TELEFONO, FAX and PERSONA all share this pairing.
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 28
                l_oFieldCollec.Add(field)


                Dim l_oField9 As New CLS_Template_Fields
                field = l_oField9
                'campo 9
                field.Coord_X = 305
                field.Coord_Y = 45
                field.Description = "Fax"
                ' Second row of the second column: Y = 5 + 2*20 = 45 and TabIndex 4*8 = 32.
                field.FieldName = "FAX"
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 32
                l_oFieldCollec.Add(field)


                field = New CLS_Template_Fields
                'campo 10
                field.Coord_X = 305
                field.Coord_Y = 65
                field.Description = "Persona"
                field.FieldName = "PERSONA"
                ' Final field of this book; with TabIndex 36, it is last in tab order.
                field.FieldType = DataLayer.TypeField.MemoField
                field.isMandatory = False
                field.Length = 50
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"c
                field.TabIndex = 36
                l_oFieldCollec.Add(field)

                ' Set only after all ten Add calls have returned.
                FieldCollection = l_oFieldCollec
            Catch ex As System.Exception
                Console.WriteLine("Function GetEBookStruct" & ex.Message)
                ' Rethrows after writing the message to the console, so the method either returns
                ' the full collection or throws.
                Throw ex
            End Try
            Return FieldCollection
        End Function

    End Class

End Namespace
