Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Teacher record book: 26 fields in three columns at X 5, 300 and 600. Each column starts at Y
    ''' 5, with rows 20 apart. Only the first field is mandatory, and all fields are editable and in
    ''' section "E".
    ''' </summary>
    Public Class CLS_RH_Profesor
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Public Const, so Visual Basic compiles this value into any assembly that references it.
        ''' If the book name changes, those callers must be rebuilt too, or they keep the old text.
        ''' </summary>
        Public Const m_BookName As String = "RH_Profesor_Sist"

        ''' <summary>
        ''' The shared function and the instance property below both return the one constant, so the
        ''' name is the same with or without an instance.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function
        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Adds fields in tab order: down the first column (10 fields, tab 0–36), then the second
        ''' (10 fields, tab 40–76), then the third (6 fields, tab 80–100). Each call returns a new
        ''' collection; any exception is logged to the console and rethrown.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' This is declared outside the Try but used only inside it. It is pointed at a new
            ' object before each field is filled, so no two entries in the collection share an
            ' instance.
            Dim l_Field As CLS_Template_Fields
            ' This sets the implicit return value first. The Catch block always rethrows, so a
            ' caller gets either the full 26-field collection from the Return below or an
            ' exception, never this Nothing.
            GetTemplateFieldStruct = Nothing
            Try
                ' A new collection is created on every call. Each caller gets its own collection
                ' and its own field objects, so changes made by one caller do not reach another.
                Dim MyStruct As New eBOOK.BusinessLayer.CLS_Template_Field_Collection()
                ' The object is created under its own name and then assigned to l_Field. The first
                ' nine fields use this two-step pattern before the code switches to assigning New
                ' directly.
                Dim tmp_Field As New CLS_Template_Fields
                l_Field = tmp_Field

                ' This is the top-left field of the layout: column X 5, first row Y 5.
                l_Field.Coord_X = 5
                l_Field.Coord_Y = 5
                ' Description and FieldName come from different keys here, so the label and the
                ' name can differ. 18 of the 26 fields do this; the other 8 reuse one key for
                ' both.
                l_Field.Description = ResourceStrings2.Lookup(889334277)
                l_Field.FieldName = ResourceStrings2.Lookup(889334296)
                ' Five fields in this book use this type key: this one and the fields at tab 52,
                ' 84, 88 and 96.
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                ' The only mandatory field in this book; every other field may be left empty.
                l_Field.isMandatory = True
                ' Length 50. Across the book, ten fields use 50 and sixteen use 250.
                l_Field.Length = 50
                ' Letter is left empty for every field in this book.
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab index = 4 × position in the list (first = 0), so the 26th field gets 100.
                ' The step of 4 leaves room for three inserts between neighbours without
                ' renumbering.
                l_Field.TabIndex = 0
                ' Fields are added in tab order, so list position, tab index and column layout all
                ' agree. Inserting a field out of sequence would break the 4 × position rule for
                ' tab indexes.
                MyStruct.Add(l_Field)


                Dim field02 As New CLS_Template_Fields
                l_Field = field02

                l_Field.Coord_X = 5
                ' Rows within a column follow Y = 5 + 20 × row, counting the first row as 0. Here
                ' row 1 gives 25.
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889438516)
                l_Field.FieldName = ResourceStrings2.Lookup(889439947)
                ' Most fields in this book use this type lookup; fields with other types are
                ' marked where they appear.
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                ' Lengths in this book are only 50 or 250, chosen per field rather than per type.
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab 4 = 4 × 1, for the second field in the list.
                l_Field.TabIndex = 4
                MyStruct.Add(l_Field)

                Dim field03 As New CLS_Template_Fields
                l_Field = field03

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 45
                l_Field.Description = ResourceStrings2.Lookup(889347168)
                ' Description and FieldName share one lookup key here and in several fields below,
                ' so the label text is also the field name.
                l_Field.FieldName = ResourceStrings2.Lookup(889347168)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 8
                MyStruct.Add(l_Field)

                Dim field04 As New CLS_Template_Fields
                l_Field = field04

                ' Fourth row of the column: Y 65 = 5 + 20 × 3, matching tab 12 = 4 × 3.
                l_Field.Coord_X = 5
                l_Field.Coord_Y = 65
                l_Field.Description = ResourceStrings2.Lookup(889439963)
                l_Field.FieldName = ResourceStrings2.Lookup(889439963)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 12
                MyStruct.Add(l_Field)

                Dim field05 As New CLS_Template_Fields
                l_Field = field05

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 85
                l_Field.Description = ResourceStrings2.Lookup(889439968)
                l_Field.FieldName = ResourceStrings2.Lookup(889439968)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                ' Every field from this one through the ninth has length 250.
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 16
                MyStruct.Add(l_Field)

                Dim field06 As New CLS_Template_Fields
                l_Field = field06

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 105
                l_Field.Description = ResourceStrings2.Lookup(889439986)
                ' Here the name key differs from the label key, unlike the three fields just
                ' above, which reuse one key for both.
                l_Field.FieldName = ResourceStrings2.Lookup(889439873)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 20
                MyStruct.Add(l_Field)

                Dim field07 As New CLS_Template_Fields
                l_Field = field07

                l_Field.Coord_X = 5
                ' Y 125 and tab 24 both derive from row 6: 5 + 20 × 6 and 4 × 6.
                l_Field.Coord_Y = 125
                l_Field.Description = ResourceStrings2.Lookup(889439889)
                l_Field.FieldName = ResourceStrings2.Lookup(889439904)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 24
                MyStruct.Add(l_Field)

                Dim field08 As New CLS_Template_Fields
                l_Field = field08

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 145
                l_Field.Description = ResourceStrings2.Lookup(889439920)
                ' The name key differs from the label key, as it does for each field from the
                ' sixth through the tenth.
                l_Field.FieldName = ResourceStrings2.Lookup(889439809)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 28
                MyStruct.Add(l_Field)

                Dim field09 As New CLS_Template_Fields
                l_Field = field09

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 165
                l_Field.Description = ResourceStrings2.Lookup(889439827)
                l_Field.FieldName = ResourceStrings2.Lookup(889439836)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 32
                MyStruct.Add(l_Field)

                ' From here on, new instances are assigned straight to l_Field instead of through
                ' a named variable. The effect is the same: one new object per field.
                l_Field = New CLS_Template_Fields

                l_Field.Coord_X = 5
                ' Last row of the first column: Y 185 = 5 + 20 × 9, the tenth field.
                l_Field.Coord_Y = 185
                l_Field.Description = ResourceStrings2.Lookup(889439854)
                l_Field.FieldName = ResourceStrings2.Lookup(889439751)
                ' The only field in these books with this type lookup.
                l_Field.FieldType = ResourceStrings2.Lookup(889375843)
                l_Field.isMandatory = False
                ' Length 50 with its own type key. The last row of the first column goes back to
                ' the shorter length used by fields 1, 3 and 4.
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab 36 = 4 × 9, for the tenth field in the list.
                l_Field.TabIndex = 36
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                ' The second column starts here: X moves to 300 and Y restarts at 5. Tab order
                ' carries on from 36 to 40, so tabbing runs down one column before moving right.
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 5
                l_Field.Description = ResourceStrings2.Lookup(889439760)
                ' Four fields in this column reuse the label key as the name: tab 40, 60, 72 and
                ' 76.
                l_Field.FieldName = ResourceStrings2.Lookup(889439760)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 40
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                ' Row 1 of the second column is at Y 25, the same as row 1 of the first column, so
                ' the two columns line up row for row.
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889439781)
                l_Field.FieldName = ResourceStrings2.Lookup(889439807)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab 44 = 4 × 11. The rule holds across columns because list positions keep
                ' counting instead of restarting in each column.
                l_Field.TabIndex = 44
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 45
                l_Field.Description = ResourceStrings2.Lookup(889440201)
                l_Field.FieldName = ResourceStrings2.Lookup(889440224)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 48
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 65
                l_Field.Description = ResourceStrings2.Lookup(889440240)
                l_Field.FieldName = ResourceStrings2.Lookup(889440133)
                ' This uses the same type key as the first field but has length 250, so length is
                ' not tied to this type across the book.
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                ' Not mandatory, unlike the first field of the same type.
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 52
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 85
                l_Field.Description = ResourceStrings2.Lookup(889440155)
                l_Field.FieldName = ResourceStrings2.Lookup(889440174)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 56
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 105
                l_Field.Description = ResourceStrings2.Lookup(889440066)
                l_Field.FieldName = ResourceStrings2.Lookup(889440066)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 60
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 125
                l_Field.Description = ResourceStrings2.Lookup(889440076)
                l_Field.FieldName = ResourceStrings2.Lookup(889440107)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                ' Length 50, one of three short fields in this column, at tab 40, 64 and 72.
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 64
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 145
                l_Field.Description = ResourceStrings2.Lookup(889440122)
                l_Field.FieldName = ResourceStrings2.Lookup(889440009)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 68
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                l_Field.Coord_Y = 165
                l_Field.Description = ResourceStrings2.Lookup(889440025)
                ' Label and name share a key here, as they do for the next field at tab 76 and the
                ' first field of the third column.
                l_Field.FieldName = ResourceStrings2.Lookup(889440025)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 72
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 300
                ' Last row of the second column, at Y 185 and tab 76, matching the last row of the
                ' first column.
                l_Field.Coord_Y = 185
                l_Field.Description = ResourceStrings2.Lookup(889440038)
                l_Field.FieldName = ResourceStrings2.Lookup(889440038)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab 76 = 4 × 19, for the twentieth field in the list.
                l_Field.TabIndex = 76
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                ' The third column starts at X 600, again from Y 5, with tab order continuing at
                ' 80. It holds six fields, down to Y 105.
                l_Field.Coord_X = 600
                l_Field.Coord_Y = 5
                l_Field.Description = ResourceStrings2.Lookup(889440049)
                ' This is the only field in the third column whose label and name share a key.
                l_Field.FieldName = ResourceStrings2.Lookup(889440049)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                ' Length 250, as for tab 92 and 100, the other fields in this column that use the
                ' common type key.
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                ' Tab 80 = 4 × 20, for the 21st field in the list.
                l_Field.TabIndex = 80
                MyStruct.Add(l_Field)


                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 600
                ' Row 1 of the third column is at Y 25, level with row 1 of the other two columns.
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889440060)
                l_Field.FieldName = ResourceStrings2.Lookup(889332492)
                ' This column mixes two type lookups; the fields of this type here (tab 84, 88,
                ' 96) keep length 50.
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 84
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 600
                l_Field.Coord_Y = 45
                l_Field.Description = ResourceStrings2.Lookup(889439444)
                ' The name and label keys differ, as they do for every field in this column after
                ' the first.
                l_Field.FieldName = ResourceStrings2.Lookup(889338615)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 88
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 600
                l_Field.Coord_Y = 65
                l_Field.Description = ResourceStrings2.Lookup(889439479)
                l_Field.FieldName = ResourceStrings2.Lookup(889439391)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 92
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 600
                l_Field.Coord_Y = 85
                l_Field.Description = ResourceStrings2.Lookup(889439407)
                l_Field.FieldName = ResourceStrings2.Lookup(889336288)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 96
                MyStruct.Add(l_Field)

                l_Field = New CLS_Template_Fields
                l_Field.Coord_X = 600
                ' Y 105 = 5 + 20 × 5, the sixth and last row of the third column. This column
                ' stops four rows short of the first two.
                l_Field.Coord_Y = 105
                l_Field.Description = ResourceStrings2.Lookup(889336305)
                l_Field.FieldName = ResourceStrings2.Lookup(889336206)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 100
                ' Tab 100 is the highest in the book; a field added after this one would take 104
                ' and Y 125 in this column.
                MyStruct.Add(l_Field)

                ' The Return is inside the Try, so it is reached only after all 26 Add calls
                ' succeed. A failure partway through hands no partial collection to the caller.
                Return MyStruct
            Catch ex As Exception
                ' Logged with this book's own prefix, then rethrown so the caller sees the
                ' failure.
                Console.WriteLine(ResourceStrings2.Lookup(889439297) + ex.Message)
                ' This rethrows the same exception object, so callers can still catch it by its
                ' original type.
                Throw ex
            End Try

        End Function

    End Class
End Namespace
