' Builds the five-field input template for the IND_CONF_HIST01 book and exposes the book's name.
' GetTemplateFieldStruct stacks all the fields in one column at X 5, each mandatory with an empty
' Letter. Labels, names and types are resolved through ResourceStrings2.Lookup, and the name
' accessors use that same lookup with key 889332547.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Factories
Namespace eBook.BusinessLayer
    Public Class CLS_IND_CONF_HIST01
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Literal code; getBookName and BookName do not read it.
        ''' </summary>
        Public Const m_BookName As String = "IND_CONF_HIST01"

        Public Shared Function getBookName() As String
            Return ResourceStrings2.Lookup(889332547)
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return ResourceStrings2.Lookup(889332547)
            End Get
        End Property

        ''' <summary>
        ''' Hides the CLS_InternalBook method of the same name for calls made through this class.
        ''' Each call builds a new collection, and on failure it rethrows rather than returning
        ''' Nothing.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tmpField As CLS_Template_Fields
            Dim tmpRes As CLS_Template_Field_Collection = Nothing
            Try
                ' Add order equals TabIndex order: 0, 4, 8, 12, 16.
                Dim Resp As New CLS_Template_Field_Collection
                Dim TmpObj As New CLS_Template_Fields
                tmpField = TmpObj
                tmpField.Coord_X = 5
                ' Rows are 20 apart starting at Y 5, so the fifth field lands at 5 + 20 × 4 = 85.
                tmpField.Coord_Y = 5
                tmpField.Description = ResourceStrings2.Lookup(889332565)
                ' The first field's keys 889332565 and 889332585 are shared with the first field
                ' of CLS_IND_CONF_HIST02.
                tmpField.FieldName = ResourceStrings2.Lookup(889332585)
                tmpField.FieldType = ResourceStrings2.Lookup(889378607)
                tmpField.isMandatory = True
                tmpField.Length = 50
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 0
                Resp.Add(tmpField)
                Dim TmpObj_1 As New CLS_Template_Fields
                tmpField = TmpObj_1
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 25
                tmpField.Description = ResourceStrings2.Lookup(889332606)
                tmpField.FieldName = ResourceStrings2.Lookup(889332492)
                tmpField.FieldType = ResourceStrings2.Lookup(889378607)
                tmpField.isMandatory = True
                tmpField.Length = 50
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 4
                Resp.Add(tmpField)
                Dim TmpObj_2 As New CLS_Template_Fields
                tmpField = TmpObj_2
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 45
                tmpField.Description = ResourceStrings2.Lookup(889332515)
                tmpField.FieldName = ResourceStrings2.Lookup(889332528)
                ' Only this third field is 250 characters with type key 889376154; the other four
                ' are 50 characters with 889378607.
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                tmpField.Length = 250
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 8
                Resp.Add(tmpField)
                Dim TmpObj_3 As New CLS_Template_Fields
                tmpField = TmpObj_3
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 65
                tmpField.Description = ResourceStrings2.Lookup(889331910)
                ' The description and name keys of this fourth field, and of the fifth below,
                ' recur in CLS_IND_CONF_HIST02.
                tmpField.FieldName = ResourceStrings2.Lookup(889342639)
                tmpField.FieldType = ResourceStrings2.Lookup(889378607)
                tmpField.isMandatory = True
                tmpField.Length = 50
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 12
                Resp.Add(tmpField)
                Dim TmpObj_4 As New CLS_Template_Fields
                tmpField = TmpObj_4
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 85
                tmpField.Description = ResourceStrings2.Lookup(889331925)
                tmpField.FieldName = ResourceStrings2.Lookup(889331940)
                tmpField.FieldType = ResourceStrings2.Lookup(889378607)
                tmpField.isMandatory = True
                tmpField.Length = 50
                tmpField.Letter = ""
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 16
                Resp.Add(tmpField)
                ' Reached only when all five Add calls succeed.
                tmpRes = Resp
            Catch ex As Exception
                ' The console log uses this class's message key, then the same exception object is
                ' rethrown to the caller.
                Console.WriteLine(ResourceStrings2.Lookup(889331956) & ex.Message)
                Throw ex
            End Try
            Return tmpRes
        End Function
    End Class
End Namespace
