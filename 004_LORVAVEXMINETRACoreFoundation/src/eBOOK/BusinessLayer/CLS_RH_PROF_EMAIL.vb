' Defines the field template for the internal book named "RH_Prof_Email_Sist". The constant is
' exposed both shared, through getBookName, and per instance, through BookName.
' GetTemplateFieldStruct builds three descriptors in one column at X=5 with Y=5, 25 and 45 and tab
' indexes 0, 4 and 8, adding each one as a new instance, in order, to a new collection.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

    Public Class CLS_RH_PROF_EMAIL
        Inherits CLS_InternalBook
        Public Const m_BookName As String = "RH_Prof_Email_Sist"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property


        ''' <summary>
        ''' Every field here is mandatory, editable and in section "E", so a caller that enforces
        ''' isMandatory will require all three.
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

                Dim field06 As New CLS_Template_Fields
                l_Field = field06
                l_Field.Coord_X = 5
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889438332)
                l_Field.FieldName = ResourceStrings2.Lookup(889438229)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 4
                MyStruct.Add(l_Field)

                Dim field08 As New CLS_Template_Fields
                l_Field = field08

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 45
                ' Description and FieldName come from the same key, so the label and the field
                ' name are the same text; this field's type key and its length of 250 differ from
                ' those of the first two fields.
                l_Field.Description = ResourceStrings2.Lookup(889361450)
                l_Field.FieldName = ResourceStrings2.Lookup(889361450)
                l_Field.FieldType = ResourceStrings2.Lookup(889376154)
                l_Field.isMandatory = True
                l_Field.Length = 250
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 8
                MyStruct.Add(l_Field)


                Return MyStruct
            Catch ex As Exception
                ' The message is written before the rethrow, so a failure still appears on the
                ' console even if the caller catches it.
                Console.WriteLine(ResourceStrings2.Lookup(889438248) + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
