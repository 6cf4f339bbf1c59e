' Builds the five-field input template for the IND_CONF_HIST02 book and exposes the book's name
' via key 889331881. The layout matches CLS_IND_CONF_HIST01: one column at X 5, rows 20 apart from
' Y 5 to 85, TabIndex 0 to 16 in steps of 4, and every field mandatory. Only the second field's
' description and name keys, the book-name key and the error-message key differ.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Factories
Namespace eBook.BusinessLayer
    Public Class CLS_IND_CONF_HIST02
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Literal code, not read by the name accessors, which use a resource lookup.
        ''' </summary>
        Public Const m_BookName As String = "IND_CONF_HIST02"

        Public Shared Function getBookName() As String
            Return ResourceStrings2.Lookup(889331881)
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return ResourceStrings2.Lookup(889331881)
            End Get
        End Property

        ''' <summary>
        ''' Shadows the base method for calls bound to this class; every call either returns a newly
        ''' built collection or throws.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tmpField As CLS_Template_Fields
            ' Left as Nothing only if the Try body fails, and that path rethrows, so Nothing is
            ' not returned.
            Dim tmpRes As CLS_Template_Field_Collection = Nothing
            Try
                Dim Resp As New CLS_Template_Field_Collection
                Dim TmpObj As New CLS_Template_Fields
                tmpField = TmpObj
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 5
                tmpField.Description = ResourceStrings2.Lookup(889332565)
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
                ' The second field is where this template departs from CLS_IND_CONF_HIST01: keys
                ' 889331779 and 889331799 replace that class's description and name keys.
                tmpField.Description = ResourceStrings2.Lookup(889331779)
                tmpField.FieldName = ResourceStrings2.Lookup(889331799)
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
                ' The only 250-character field, typed with key 889376154; the rest are 50
                ' characters with key 889378607.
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
                ' Fifth row: Y 5 + 20 × 4 = 85 and TabIndex 4 × 4 = 16.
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
                ' Set once all five fields are added, so callers get the complete list.
                tmpRes = Resp
            Catch ex As Exception
                ' Prints this class's message prefix and the exception text, then rethrows so
                ' callers still handle the error.
                Console.WriteLine(ResourceStrings2.Lookup(889331812) & ex.Message)
                Throw ex
            End Try
            Return tmpRes
        End Function
    End Class
End Namespace
