' Defines the field template for the internal book named "RH_ProfDom_Sist", reporting that name
' through a shared function and an instance property that return the same constant.
' GetTemplateFieldStruct returns a newly built collection of two mandatory, editable descriptors
' with the same type key and length 50, stacked at X=5 with Y=5 and Y=25 and tab indexes 0 and 4.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

    Public Class CLS_RH_PROF_DOMICILIO
        Inherits CLS_InternalBook
        Public Const m_BookName As String = "RH_ProfDom_Sist"

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property


        Public Shared Function getBookName() As String
            Return m_BookName
        End Function


        ''' <summary>
        ''' The first field's description and name keys are the same ones the e-mail and
        ''' publications templates use for their first field, so all three share that leading
        ''' field's text.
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

                Dim field03 As New CLS_Template_Fields
                l_Field = field03

                l_Field.Coord_X = 5
                l_Field.Coord_Y = 25
                l_Field.Description = ResourceStrings2.Lookup(889337717)
                l_Field.FieldName = ResourceStrings2.Lookup(889337615)
                l_Field.FieldType = ResourceStrings2.Lookup(889378607)
                l_Field.isMandatory = True
                l_Field.Length = 50
                l_Field.Letter = String.Empty
                l_Field.Read_Only = False
                l_Field.SectionType = "E"c
                l_Field.TabIndex = 4
                MyStruct.Add(l_Field)

                Return MyStruct
            Catch ex As Exception
                ' The log prefix is looked up, and then the exception is rethrown, so callers
                ' still see the failure instead of receiving Nothing.
                Console.WriteLine(ResourceStrings2.Lookup(889438386) + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
