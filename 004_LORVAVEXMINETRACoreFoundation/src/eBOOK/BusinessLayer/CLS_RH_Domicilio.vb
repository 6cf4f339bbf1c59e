Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Data_Layer
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer
''' <summary>
''' Field layout of the home-address book. Its ten fields form a single column at X = 5, with rows
''' 20 units apart (Y = 5 … 185) and TabIndex stepping by 4 (0 … 36).
''' </summary>
Public Class CLS_RH_Domicilio

    Inherits CLS_InternalBook

    ''' <summary>
    ''' Must match the literals in getBookName and BookName, which do not read this constant.
    ''' </summary>
    Public Const m_BookName As String = "RH_Domicilio_Sist"


    ''' <summary>
    ''' Returns the same literal as m_BookName, so callers can get the book name without creating an
    ''' instance.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_Domicilio_Sist"
    End Function

    ''' <summary>
    ''' Instance counterpart of getBookName, returning the identical literal.
    ''' </summary>
    Public ReadOnly Property BookName As String
        Get
            Return "RH_Domicilio_Sist"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new collection on every call. A failure is written to the console and rethrown, so
    ''' Nothing is never returned.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' Working reference for the field being filled in. Each block below assigns a newly
        ' created CLS_Template_Fields to it before setting values, so no setting from the previous
        ' field can carry over into the next one.
        Dim template_work As CLS_Template_Fields
        ' Stays Nothing until every field has been added. It is assigned only after the tenth Add,
        ' so a partly built list is never handed back.
        Dim template As CLS_Template_Field_Collection = Nothing

        Try
            ' The list is built in a local variable and published to template only at the end of
            ' the Try block.
            Dim listTemplates = New CLS_Template_Field_Collection
            ' julio through julio9 only hold the new object for one block each. The final block
            ' creates its object inline, with the same effect.
            Dim julio As New CLS_Template_Fields
            template_work = julio

            ' Every entry uses X = 5 and moves Y down by 20 per field, with TabIndex rising by 4.
            ' Tab order therefore follows screen order. A field inserted here would need every
            ' later entry shifted by 20 in Y and 4 in TabIndex to keep that spacing, e.g. the
            ' tenth entry sits at Y = 5 + 9 × 20 = 185 and TabIndex = 9 × 4 = 36.
            template_work.Coord_X = 5
            template_work.Coord_Y = 5
            ' In every entry Description is set to the same text as FieldName.
            template_work.Description = "Tip_Domicilio"
            ' Has the same name, type, length and mandatory flag as Tip_Domicilio in
            ' RH_EmpDom_Sist. Change both together, or the two books stop describing the same
            ' value.
            template_work.FieldName = "Tip_Domicilio"
            ' Tip_Domicilio is the only field in this list typed "var". The other fields are
            ' "dat", apart from cod_Empresa.
            template_work.FieldType = "var"
            ' The only mandatory field in this book.
            template_work.isMandatory = True
            template_work.Length = 50
            ' Letter, Read_Only and SectionType take the same values (empty, False, "E") in all
            ' ten entries.
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 0
            ' Entries are added in the same order as their Y positions and TabIndex values.
            listTemplates.Add(template_work)

            Dim julio2 As New CLS_Template_Fields
            template_work = julio2
            template_work.Coord_X = 5
            template_work.Coord_Y = 25
            template_work.Description = "Direc_Domi_Big"
            template_work.FieldName = "Direc_Domi_Big"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Direc_Domi_Big allows 250 characters, against 50 for Direc_Domi below.
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 4
            listTemplates.Add(template_work)

            Dim julio3 As New CLS_Template_Fields
            template_work = julio3
            template_work.Coord_X = 5
            template_work.Coord_Y = 45
            template_work.Description = "Direc_Domi"
            template_work.FieldName = "Direc_Domi"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Direc_Domi keeps the 50-character limit, unlike the 250 used by Direc_Domi_Big.
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 8
            listTemplates.Add(template_work)

            Dim julio4 As New CLS_Template_Fields
            template_work = julio4
            template_work.Coord_X = 5
            template_work.Coord_Y = 65
            template_work.Description = "Tele_Domi"
            template_work.FieldName = "Tele_Domi"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Tele_Domi allows 50 characters, while the Fax, Celular and Email fields that follow
            ' allow 250.
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 12
            listTemplates.Add(template_work)

            Dim julio5 As New CLS_Template_Fields
            template_work = julio5
            template_work.Coord_X = 5
            template_work.Coord_Y = 85
            template_work.Description = "Fax_Domi"
            template_work.FieldName = "Fax_Domi"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Fax_Domi allows 250 characters against Tele_Domi's 50, although both sit in the same
            ' contact group.
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 16
            listTemplates.Add(template_work)


            Dim julio6 As New CLS_Template_Fields
            template_work = julio6
            template_work.Coord_X = 5
            template_work.Coord_Y = 105
            template_work.Description = "Celular_Domi"
            template_work.FieldName = "Celular_Domi"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 20
            listTemplates.Add(template_work)

            Dim julio7 As New CLS_Template_Fields
            template_work = julio7
            template_work.Coord_X = 5
            template_work.Coord_Y = 125
            template_work.Description = "Email_Domi"
            template_work.FieldName = "Email_Domi"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 24
            listTemplates.Add(template_work)

            Dim julio8 As New CLS_Template_Fields
            template_work = julio8
            template_work.Coord_X = 5
            template_work.Coord_Y = 145
            template_work.Description = "Ult_Fecha_Actua"
            template_work.FieldName = "Ult_Fecha_Actua"
            ' Ult_Fecha_Actua is typed "dat" with a 250-character length, the same settings as the
            ' contact fields above it.
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 28
            listTemplates.Add(template_work)

            Dim julio9 As New CLS_Template_Fields
            template_work = julio9
            template_work.Coord_X = 5
            template_work.Coord_Y = 165
            template_work.Description = "Est_Reg"
            template_work.FieldName = "Est_Reg"
            ' Est_Reg uses the same "dat" type and 250-character length as the two entries before
            ' it.
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 32
            listTemplates.Add(template_work)

            ' The last entry is created inline without a named holder variable; the effect is the
            ' same as in the blocks above.
            template_work = New CLS_Template_Fields
            template_work.Coord_X = 5
            template_work.Coord_Y = 185
            template_work.Description = "cod_Empresa"
            template_work.FieldName = "cod_Empresa"
            ' The only field in the three books typed "dec". Every other field here is var or dat,
            ' and none carries a Letter.
            template_work.FieldType = "dec"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 36
            listTemplates.Add(template_work)

            ' Reached only after all ten Add calls have succeeded.
            template = listTemplates
        Catch ex As Exception
            ' The exception message is written to the console before it is passed on to the
            ' caller.
            Console.WriteLine("Error inesperado, " + ex.Message)
            ' Rethrows the caught exception object. Because it is thrown with Throw ex, its stack
            ' trace restarts at this line rather than where it was first raised.
            Throw ex
        End Try

        ' Only reached on success, so the returned value is always the complete ten-entry list.
        Return template
    End Function

End Class
End Namespace
