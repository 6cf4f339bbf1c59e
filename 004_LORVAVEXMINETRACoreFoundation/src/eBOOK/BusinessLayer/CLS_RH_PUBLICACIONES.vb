' Defines the field template for the internal book named "RH_Publica_Sist", exposed through the
' shared getBookName and the instance BookName property, both of which return one constant. On
' each call, GetTemplateFieldStruct creates a new collection and appends six descriptors, one new
' instance per field, so separate calls never share field objects. Labels, names and types come
' from ResourceStrings2.Lookup, and any failure there or in Add is logged and rethrown instead of
' being returned as Nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

    Public Class CLS_RH_PUBLICACIONES
        Inherits CLS_InternalBook
        Public Const m_BookName As String = "RH_Publica_Sist"

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function
        ''' <summary>
        ''' Fields sit at X=5, with Y = 5 + 20·N and TabIndex = 4·N for the Nth field counting from
        ''' zero; the sixth field (N=5) lands at Y=105 with TabIndex 20, so a seventh would need
        ''' Y=125 and TabIndex 24 to keep the column and the tab order aligned.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim l_Field As CLS_Template_Fields
            GetTemplateFieldStruct = Nothing
            Try
                Dim MyStruct As New eBOOK.BusinessLayer.CLS_Template_Field_Collection()
                Dim tmp_Field As New CLS_Template_Fields
                l_Field = tmp_Field

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 5
                l_Field.Description = ResourceStrings2.Lookup(889334277)
                l_Field.FieldName = ResourceStrings2.Lookup(889334296)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 0
                MyStruct.Add(l_Field)


                Dim field02 As New CLS_Template_Fields
                l_Field = field02

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 25
                ' Description and FieldName share one key here, as they also do for the fifth and
                ' sixth fields, so the displayed label and the field name are identical.
                l_Field.Description = ResourceStrings2.Lookup(889438705)
                l_Field.FieldName = ResourceStrings2.Lookup(889438705)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = True
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 4
                MyStruct.Add(l_Field)

                Dim field03 As New CLS_Template_Fields
                l_Field = field03

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 45
                l_Field.Description = ResourceStrings2.Lookup(889438716)
                l_Field.FieldName = ResourceStrings2.Lookup(889438608)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                ' The third, fifth and sixth fields are optional, while the first, second and
                ' fourth are mandatory.
                l_Field.isMandatory = False
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 8
                MyStruct.Add(l_Field)

                Dim field04 As New CLS_Template_Fields
                l_Field = field04

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 65
                l_Field.Description = ResourceStrings2.Lookup(889438629)
                l_Field.FieldName = ResourceStrings2.Lookup(889438528)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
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
                l_Field.Description = ResourceStrings2.Lookup(889438549)
                l_Field.FieldName = ResourceStrings2.Lookup(889438549)
                ' These last two fields use the type key that the second and third fields pair
                ' with length 250, yet keep length 50, so Length is set per field and is not
                ' implied by the type key.
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 16
                MyStruct.Add(l_Field)

                Dim field06 As New CLS_Template_Fields
                l_Field = field06

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 105
                l_Field.Description = ResourceStrings2.Lookup(889438562)
                l_Field.FieldName = ResourceStrings2.Lookup(889438562)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 20
                MyStruct.Add(l_Field)

                Return MyStruct
            Catch ex As Exception
                ' Each template class logs with its own prefix key and then rethrows the same
                ' exception.
                Console.WriteLine(ResourceStrings2.Lookup(889438575) + ex.Message)
                Throw ex
            End Try
        End Function

    End Class
End Namespace
