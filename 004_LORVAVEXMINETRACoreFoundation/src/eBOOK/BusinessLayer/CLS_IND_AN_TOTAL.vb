' Builds the input-field template for the IND_AN_TOTAL book and exposes the book's display name.
' GetTemplateFieldStruct returns a new collection of eight descriptors whose positions, lengths,
' types and resource keys match those built by CLS_IND_AN_PROF. Only the book-name key and the
' error-message key differ. getBookName and BookName both resolve the name from ResourceStrings2,
' and all field text comes from ResourceStrings2.Lookup by numeric key.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Factories
Namespace eBook.BusinessLayer
    Public Class CLS_IND_AN_TOTAL
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Literal code kept alongside the resource-based name; nothing in this class links the
        ''' two.
        ''' </summary>
        Public Const m_BookName As String = "IND_AN_TOTAL"

        ''' <summary>
        ''' Callable without an instance; shares key 889332734 with BookName below.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return ResourceStrings2.Lookup(889332734)
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return ResourceStrings2.Lookup(889332734)
            End Get
        End Property

        ''' <summary>
        ''' Shadows the base GetTemplateFieldStruct by name, so which version runs depends on the
        ''' type the call is bound to. A new collection and new field objects are made on each call.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tmpField As CLS_Template_Fields
            ' Stays Nothing only on the failure path, which rethrows, so the Return below always
            ' hands back the filled collection.
            Dim tmpRes As CLS_Template_Field_Collection = Nothing
            Try
                Dim Resp As New CLS_Template_Field_Collection
                Dim TmpObj As New CLS_Template_Fields
                tmpField = TmpObj
                ' Four mandatory fields at X 5 come first: Y 5, 25, 45 and 65 (20 apart), with
                ' TabIndex 0, 4, 8 and 12 (4 apart).
                tmpField.Coord_X = 5
                tmpField.Coord_Y = 5
                tmpField.Description = ResourceStrings2.Lookup(889331118)
                tmpField.FieldName = ResourceStrings2.Lookup(889331011)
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
                tmpField.Description = ResourceStrings2.Lookup(889331025)
                tmpField.FieldName = ResourceStrings2.Lookup(889331040)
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
                tmpField.Description = ResourceStrings2.Lookup(889331056)
                tmpField.FieldName = ResourceStrings2.Lookup(889331069)
                tmpField.FieldType = ResourceStrings2.Lookup(889376154)
                tmpField.isMandatory = True
                ' Length 250 with type key 889376154 marks the two longer left fields; the
                ' 50-character ones use 889378607.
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
                Dim TmpObj_4 As New CLS_Template_Fields
                tmpField = TmpObj_4
                ' The right column, 300 units to the right, starts at TabIndex 16, so tab order
                ' runs down the left column before this one. Row n here has Y 5 + 20n and TabIndex
                ' 16 + 4n.
                tmpField.Coord_X = 305
                tmpField.Coord_Y = 5
                tmpField.Description = ResourceStrings2.Lookup(889330976)
                tmpField.FieldName = ResourceStrings2.Lookup(889332418)
                tmpField.FieldType = ResourceStrings2.Lookup(889378241)
                ' Optional field with a non-empty Letter lookup; all four right fields follow this
                ' pattern with type key 889378241.
                tmpField.isMandatory = False
                tmpField.Length = 50
                tmpField.Letter = ResourceStrings2.Lookup(889378252)
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 16
                Resp.Add(tmpField)
                Dim TmpObj_5 As New CLS_Template_Fields
                tmpField = TmpObj_5
                tmpField.Coord_X = 305
                tmpField.Coord_Y = 25
                tmpField.Description = ResourceStrings2.Lookup(889332429)
                tmpField.FieldName = ResourceStrings2.Lookup(889332457)
                tmpField.FieldType = ResourceStrings2.Lookup(889378241)
                tmpField.isMandatory = False
                tmpField.Length = 50
                tmpField.Letter = ResourceStrings2.Lookup(889379669)
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 20
                Resp.Add(tmpField)
                Dim TmpObj_6 As New CLS_Template_Fields
                tmpField = TmpObj_6
                tmpField.Coord_X = 305
                tmpField.Coord_Y = 45
                tmpField.Description = ResourceStrings2.Lookup(889332468)
                tmpField.FieldName = ResourceStrings2.Lookup(889332374)
                tmpField.FieldType = ResourceStrings2.Lookup(889378241)
                tmpField.isMandatory = False
                tmpField.Length = 50
                tmpField.Letter = ResourceStrings2.Lookup(889367579)
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 24
                Resp.Add(tmpField)
                Dim TmpObj_7 As New CLS_Template_Fields
                tmpField = TmpObj_7
                ' Last add: row 3 of the right column gives Y 65 and TabIndex 28, the highest tab
                ' value in this template.
                tmpField.Coord_X = 305
                tmpField.Coord_Y = 65
                tmpField.Description = ResourceStrings2.Lookup(889332385)
                tmpField.FieldName = ResourceStrings2.Lookup(889332413)
                tmpField.FieldType = ResourceStrings2.Lookup(889378241)
                tmpField.isMandatory = False
                tmpField.Length = 50
                tmpField.Letter = ResourceStrings2.Lookup(889367941)
                tmpField.Read_Only = False
                tmpField.SectionType = "E"c
                tmpField.TabIndex = 28
                Resp.Add(tmpField)
                ' Assigned after every Add has run, so no partly filled collection is returned.
                tmpRes = Resp
            Catch ex As Exception
                ' Logs with this class's own message key, then rethrows the same exception object
                ' to the caller.
                Console.WriteLine(ResourceStrings2.Lookup(889332627) & ex.Message)
                Throw ex
            End Try
            Return tmpRes
        End Function
    End Class
End Namespace
