' Builds the input-field template for the IND_AN_PROF book and exposes the book's display name.
' GetTemplateFieldStruct creates a fresh collection of eight field descriptors, laid out in two
' columns of four. getBookName and BookName both resolve the name through ResourceStrings2. Every
' text attribute of a field comes from ResourceStrings2.Lookup by numeric key, so changing a label
' or type means editing resource entries or keys rather than literals here.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Factories
Namespace eBook.BusinessLayer
    Public Class CLS_IND_AN_PROF
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Literal book code; the name accessors below return a resource lookup instead of this
        ''' constant, so editing one does not change the other.
        ''' </summary>
        Public Const m_BookName As String = "IND_AN_PROF"

        ''' <summary>
        ''' Shared form of BookName; both use key 889332287, so a change to one key must be made in
        ''' both to keep them consistent.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return ResourceStrings2.Lookup(889332287)
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return ResourceStrings2.Lookup(889332287)
            End Get
        End Property

        ''' <summary>
        ''' Shadows hides the CLS_InternalBook member of the same name, so a call through this class
        ''' reaches this version and a call bound to the base type reaches the base one. Each call
        ''' allocates new objects, so callers can alter the result without affecting later calls.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tmpField As CLS_Template_Fields
            ' Returned only after the Try body assigns it; any failure leaves through the rethrow,
            ' so callers never receive Nothing.
            Dim tmpRes As CLS_Template_Field_Collection = Nothing
            Try
                ' Fields are added in ascending TabIndex order, so collection order and tab order
                ' agree.
                Dim Resp As New CLS_Template_Field_Collection
                Dim TmpObj As New CLS_Template_Fields
                tmpField = TmpObj
                ' Left column sits at X 5; row n (from 0) is at Y = 5 + 20n with TabIndex 4n, so
                ' this field is row 0 at Y 5, tab 0.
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
                ' The third and fourth left fields allow 250 characters and share type key
                ' 889376154; the two 50-character left fields use 889378607.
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
                ' The right column at X 305 reuses the left column's Y values, so each right field
                ' shares a row with a left one. Its TabIndex is 16 + 4n, so row 3 gives Y 65 and
                ' tab 28, and tabbing finishes the left column first.
                tmpField.Coord_X = 305
                tmpField.Coord_Y = 5
                tmpField.Description = ResourceStrings2.Lookup(889330976)
                tmpField.FieldName = ResourceStrings2.Lookup(889332418)
                tmpField.FieldType = ResourceStrings2.Lookup(889378241)
                ' Right-column fields are optional, use type key 889378241 and carry a Letter
                ' lookup, whereas left fields are mandatory with an empty Letter.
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
                ' Set only once all eight Add calls have completed, so a partial collection is
                ' never returned.
                tmpRes = Resp
            Catch ex As Exception
                ' Writes the class-specific prefix and the exception message to the console, then
                ' rethrows so the caller still sees the failure.
                Console.WriteLine(ResourceStrings2.Lookup(889332685) & ex.Message)
                Throw ex
            End Try
            Return tmpRes
        End Function
    End Class
End Namespace
