' Defines the internal book "IND_AN_POS": its name as a constant and the fixed layout of its eight
' capture fields. GetTemplateFieldStruct builds a new collection on each call. It fills a left
' column of mandatory text fields and a right column of optional closed-list fields, all in
' section "E". The class inherits CLS_InternalBook and adds only this name and layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_IND_AN_POS
    Inherits CLS_InternalBook

    ''' <summary>
    ''' The one source for the book name; both the shared getBookName and the instance BookName
    ''' property return it, so the name can be read with or without an instance.
    ''' </summary>
    Public Const m_BookName As String = "IND_AN_POS"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Layout rule: X=5 is the left column and X=305 the right one, rows sit 20 units apart at Y=5,
    ''' 25, 45 and 65, and TabIndex rises by 4 from 0 to 28, running down the left column before the
    ''' right.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim lstTemplateFields As New CLS_Template_Field_Collection
            Dim tplFld As New CLS_Template_Fields

            ' Left column, first row: a mandatory VARCHAR of length 50 with an empty Letter, like
            ' the field below it.
            With tplFld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "NUM_SEC"
                .FieldName = "IND_NUM_SEC"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0

                lstTemplateFields.Add(tplFld)
            End With

            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "STB PRO"
                .FieldName = "IND_STB_PRO"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4

                lstTemplateFields.Add(tplFld)
            End With

            ' Long-text fields get Length 250, against 50 for the VARCHAR and closed-list fields.
            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "AN POS"
                .FieldName = "IND_AN_POS"
                .FieldType = "TEXTO LARGO"
                .isMandatory = True
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

                lstTemplateFields.Add(tplFld)
            End With

            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "REF"
                .FieldName = "IND_REF"
                .FieldType = "TEXTO LARGO"
                .isMandatory = True
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12

                lstTemplateFields.Add(tplFld)
            End With

            ' Right column: closed lists that are not mandatory, each with its own Letter value
            ' (S, T, E, B from top to bottom).
            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "ESTADO ACTUAL"
                .FieldName = "IND_EST_ACT"
                .FieldType = "LISTA CERRADA"
                .isMandatory = False
                .Length = 50
                .Letter = "S"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

                lstTemplateFields.Add(tplFld)
            End With

            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 305
                .Coord_Y = 25
                .Description = "SITUACION ACTUAL"
                .FieldName = "IND_SIT_ACT"
                .FieldType = "LISTA CERRADA"
                .isMandatory = False
                .Length = 50
                .Letter = "T"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20

                lstTemplateFields.Add(tplFld)
            End With

            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 305
                .Coord_Y = 45
                .Description = "CUMPLIMIENTO"
                .FieldName = "IND_CUM_TEM"
                .FieldType = "LISTA CERRADA"
                .isMandatory = False
                .Length = 50
                .Letter = "E"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 24

                lstTemplateFields.Add(tplFld)
            End With

            ' Last field, TabIndex 28, closing the right column at Y=65.
            tplFld = New CLS_Template_Fields
            With tplFld
                .Coord_X = 305
                .Coord_Y = 65
                .Description = "CUMPLIMIENTO ECC"
                .FieldName = "IND_CUM_TEM_ECC"
                .FieldType = "LISTA CERRADA"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 28

                lstTemplateFields.Add(tplFld)
            End With
            Return lstTemplateFields
        Catch ex As Exception
            Console.WriteLine("CLS_IND_AN_POS " & ex.Message)
            Throw ex
        End Try
    End Function

End Class
End Namespace
