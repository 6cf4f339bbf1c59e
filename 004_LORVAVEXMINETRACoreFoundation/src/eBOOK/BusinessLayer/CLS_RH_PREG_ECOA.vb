' Defines the fixed field template for the internal book named "RH_PregECOA_Sist". The shared
' getBookName and the instance BookName property both return the same constant, so they always
' agree and the name can be read without an instance. GetTemplateFieldStruct builds a new
' collection of five field descriptors on each call, laid out in one column, with their labels,
' names, types and letters resolved through ResourceStrings2.Lookup.
Namespace eBook.BusinessLayer

    Public Class CLS_RH_PREG_ECOA
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Being a Const, this is shared and fixed at compile time, and changing it changes the
        ''' name reported by both getBookName and BookName.
        ''' </summary>
        Public Const m_BookName As String = "RH_PregECOA_Sist"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Every field sits at X=5. Counting from zero, the Nth field has Y = 5 + 20·N (5, 25, 45,
        ''' 65, 85) and TabIndex = 4·N (0 to 16), so a new field must continue both sequences to
        ''' keep its position and tab order in step. Any exception from a lookup or an Add is
        ''' written to the console and rethrown, so the caller never receives a partly built
        ''' collection.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim l_Field As CLS_Template_Fields
            GetTemplateFieldStruct = Nothing
            Try
                Dim MyStruct As New eBOOK.BusinessLayer.CLS_Template_Field_Collection()
                Dim tmp_Field As New CLS_Template_Fields
                l_Field = tmp_Field

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 5
                l_Field.Description = ResourceStrings2.Lookup(889335729)
                l_Field.FieldName = ResourceStrings2.Lookup(889335621)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 0
                MyStruct.Add(l_Field)

                ' Each field gets its own New instance before its properties are set; for a
                ' reference type, reusing the previous instance would overwrite the entry already
                ' added.
                Dim field04 As New CLS_Template_Fields
                l_Field = field04

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889439050)
                l_Field.FieldName = ResourceStrings2.Lookup(889439069)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 4
                MyStruct.Add(l_Field)

                Dim field05 As New CLS_Template_Fields
                l_Field = field05

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 45
                l_Field.Description = ResourceStrings2.Lookup(889439089)
                l_Field.FieldName = ResourceStrings2.Lookup(889438980)
                ' This field's type key differs from the first two, and its length is 250 rather
                ' than 50.
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = True
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 8
                MyStruct.Add(l_Field)

                Dim field23 As New CLS_Template_Fields
                l_Field = field23

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 65
                l_Field.Description = ResourceStrings2.Lookup(889439000)
                l_Field.FieldName = ResourceStrings2.Lookup(889439026)
                ' The last two fields are the only optional ones here and the only ones given a
                ' Letter, each looked up by its own key; they share a type key not used by the
                ' first three.
                l_Field.FieldType = ResourceStrings2.Lookup(889378241)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = ResourceStrings2.Lookup(889378252)
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 12
                MyStruct.Add(l_Field)

                Dim field65 As New CLS_Template_Fields
                l_Field = field65

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 85
                l_Field.Description = ResourceStrings2.Lookup(889438400)
                l_Field.FieldName = ResourceStrings2.Lookup(889438426)
                l_Field.FieldType = ResourceStrings2.Lookup(889378241)
                l_Field.isMandatory = False
                l_Field.Length = 50
                l_Field.Letter = ResourceStrings2.Lookup(889379669)
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 16
                MyStruct.Add(l_Field)

                Return MyStruct
            Catch ex As Exception
                Console.WriteLine(ResourceStrings2.Lookup(889438440) + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
