' Builds the four-field input template for the IND_CONF_HIST3 book and exposes the book's name via
' key 889331737. GetTemplateFieldStruct places every field at X 5 as a mandatory 250-character
' entry with type key 889376154 and an empty Letter. The fields start at Y 45 rather than Y 5.
' Each call returns a new collection, or rethrows on failure.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Factories
Namespace eBook.BusinessLayer
    Public Class CLS_IND_CONF_HIST3
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Literal code; the name accessors return a resource lookup instead.
        ''' </summary>
        Public Const m_BookName As String = "IND_CONF_HIST3"

        Public Shared Function getBookName() As String
            Return ResourceStrings2.Lookup(889331737)
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Instance property that uses the same key as getBookName.
                Return ResourceStrings2.Lookup(889331737)
            End Get
        End Property

        ''' <summary>
        ''' Hides CLS_InternalBook's GetTemplateFieldStruct for calls bound to this class.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tmpField As CLS_Template_Fields
            Dim tmpRes As CLS_Template_Field_Collection = Nothing
            Try
                Dim Resp As New CLS_Template_Field_Collection
                Dim TmpObj As New CLS_Template_Fields
                tmpField = TmpObj
                tmpField.Coord_X = 5
                ' The first field reuses the position, TabIndex and keys of the third field in
                ' CLS_IND_AN_PROF; the next field likewise matches that class's fourth.
                tmpField.Coord_Y = 45
                tmpField.Description = ResourceStrings2.Lookup(889331056)
                tmpField.FieldName = ResourceStrings2.Lookup(889331069)
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                tmpField.Length = 250
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 8
                Resp.Add(tmpField)
                Dim TmpObj_1 As New CLS_Template_Fields
                tmpField = TmpObj_1
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 65
                tmpField.Description = ResourceStrings2.Lookup(889330954)
                tmpField.FieldName = ResourceStrings2.Lookup(889330965)
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                tmpField.Length = 250
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 12
                Resp.Add(tmpField)
                Dim TmpObj_2 As New CLS_Template_Fields
                tmpField = TmpObj_2
                tmpField.Coord_X = 5
                ' Rows continue 20 apart: 45, 65, 85, 105.
                tmpField.Coord_Y = 85
                tmpField.Description = ResourceStrings2.Lookup(889331756)
                tmpField.FieldName = ResourceStrings2.Lookup(889332163)
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                tmpField.Length = 250
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 16
                Resp.Add(tmpField)
                Dim TmpObj_3 As New CLS_Template_Fields
                tmpField = TmpObj_3
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 105
                tmpField.Description = ResourceStrings2.Lookup(889332175)
                tmpField.FieldName = ResourceStrings2.Lookup(889332191)
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                tmpField.Length = 250
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                ' TabIndex steps 8, 12, 16 and then 18, so ascending tab order still matches the
                ' order in which fields are added.
                tmpField.TabIndex = 18
                Resp.Add(tmpField)
                ' Assigned only after the fourth Add, so the returned collection holds all four
                ' fields.
                tmpRes = Resp
            Catch ex As Exception
                ' Logs with this class's message key and rethrows the same exception object.
                Console.WriteLine(ResourceStrings2.Lookup(889332207) & ex.Message)
                Throw ex
            End Try
            Return tmpRes
        End Function
    End Class
End Namespace
