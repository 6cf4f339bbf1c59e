' Describes one internal book: it names the book and builds the layout of its entry fields. The
' name is exposed three ways (a constant, a shared function and an instance property), and each
' repeats the same literal. GetTemplateFieldStruct builds a new CLS_Template_Field_Collection on
' every call and fills it with 40 field descriptors set out in four columns, with X at 5, 305, 500
' and 600. Each call creates new objects and keeps no shared state, so callers need no setup and
' no call order. A failure while building is written to the console and then rethrown, so callers
' get either the full collection or an exception.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Data_Layer
Imports System.Runtime.InteropServices
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer
''' <summary>
''' Declares no fields of its own. Its members only supply the book's name and the descriptors for
''' its fields, on top of whatever CLS_InternalBook provides.
''' </summary>
Public Class CLS_RH_DESEMPENO_ACADEMICO
    Inherits CLS_InternalBook

    ''' <summary>
    ''' This name is written out again in getBookName and BookName instead of being read from this
    ''' constant, so all three literals must be changed together or callers will see different book
    ''' names.
    ''' </summary>
    Public Const m_BookName As String = "RH_DesAcad_Sist"

    ''' <summary>
    ''' Shared, so the book name can be read from the type alone without creating an instance.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_DesAcad_Sist"
    End Function

    ''' <summary>
    ''' Instance form of the same name, returning the same literal as m_BookName and getBookName.
    ''' </summary>
    Public ReadOnly Property BookName As String
        Get
            Return "RH_DesAcad_Sist"
        End Get
    End Property

    ''' <summary>
    ''' Each field gets its own descriptor, which sets screen position, label, column name, kind,
    ''' required flag, maximum length, letter, read-only flag, section and tab order, and is then
    ''' added to the collection. FieldType takes three values here: "var" on the four required
    ''' fields and Tesis, "dat" on five text fields, and "ctl" on the rest. Length is 50 except
    ''' Titulo_Tesis (250) and Detalle (500). Read_Only is always False and SectionType is always
    ''' "E". Because the collection is new on each call, a caller can change it without affecting
    ''' other callers.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' Holds whichever descriptor is being filled. Each block points it at a new instance
        ' before setting anything, so each Add receives its own object.
        Dim template_work As CLS_Template_Fields
        ' Stays Nothing until every Add has succeeded. Because the Catch rethrows, the Nothing
        ' value is never returned.
        Dim template As CLS_Template_Field_Collection = Nothing

        Try
            ' Local until the end of the Try block, so a partly built collection never leaves this
            ' method.
            Dim listTemplates = New CLS_Template_Field_Collection
            ' julio through julio9 are only handed on to template_work. From the Unidad_Estudio
            ' block onward, New is assigned directly to template_work, with the same effect.
            Dim julio As New CLS_Template_Fields
            template_work = julio

            ' First column, X = 5. Rows are 20 units apart starting at Y = 5, so the nth field in
            ' a column (counting from 0) sits at Y = 5 + 20n. For example, the tenth field,
            ' Unidad_Estudio, is at 5 + 20×9 = 185.
            template_work.Coord_X = 5
            template_work.Coord_Y = 5
            template_work.Description = "Nivel Académico"
            template_work.FieldName = "Nivel_Academico"
            template_work.FieldType = "var"
            ' Only the first four fields (Nivel_Academico, Institucion, Ciudad, Carrera) set
            ' isMandatory to True. Every other field is optional.
            template_work.isMandatory = True
            template_work.Length = 50
            ' The "var" fields in this method have an empty Letter. Most "ctl" fields carry a
            ' single character here.
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            ' TabIndex rises by 4 per field in the order they are added: field k (counting from 0)
            ' gets 4k, so the 40th and last field, Unidad_Prof, gets 156.
            template_work.TabIndex = 0
            listTemplates.Add(template_work)

            Dim julio2 As New CLS_Template_Fields
            template_work = julio2
            template_work.Coord_X = 5
            template_work.Coord_Y = 25
            template_work.Description = "Institucion"
            template_work.FieldName = "Institucion"
            template_work.FieldType = "var"
            template_work.isMandatory = True
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            ' Second row of the first column: Y = 5 + 20 = 25 and TabIndex = 4.
            template_work.TabIndex = 4
            listTemplates.Add(template_work)

            Dim julio3 As New CLS_Template_Fields
            template_work = julio3
            template_work.Coord_X = 5
            template_work.Coord_Y = 45
            template_work.Description = "Ciudad"
            template_work.FieldName = "Ciudad"
            template_work.FieldType = "var"
            template_work.isMandatory = True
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
            template_work.Description = "Carrera"
            template_work.FieldName = "Carrera"
            template_work.FieldType = "var"
            template_work.isMandatory = True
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
            template_work.Description = "Pais"
            template_work.FieldName = "Pais"
            ' First "ctl" field. From here to the end of the first column, each field is optional
            ' and has a non-empty Letter.
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' "P" is given to Pais here and again to Cod_Mun in the fourth column, so Letter is
            ' not unique within this collection.
            template_work.Letter = "P"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 16
            listTemplates.Add(template_work)


            Dim julio6 As New CLS_Template_Fields
            template_work = julio6
            template_work.Coord_X = 5
            template_work.Coord_Y = 105
            template_work.Description = "Estado"
            template_work.FieldName = "Estado"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "E"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 20
            listTemplates.Add(template_work)

            Dim julio7 As New CLS_Template_Fields
            template_work = julio7
            template_work.Coord_X = 5
            template_work.Coord_Y = 125
            template_work.Description = "Municipio"
            template_work.FieldName = "Municipio"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "m"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 24
            listTemplates.Add(template_work)

            Dim julio8 As New CLS_Template_Fields
            template_work = julio8
            template_work.Coord_X = 5
            template_work.Coord_Y = 145
            template_work.Description = "Parroquia"
            template_work.FieldName = "Parroquia"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "w"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 28
            listTemplates.Add(template_work)

            Dim julio9 As New CLS_Template_Fields
            template_work = julio9
            template_work.Coord_X = 5
            template_work.Coord_Y = 165
            template_work.Description = "Centro_Estudios"
            template_work.FieldName = "Centro_Estudios"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "@"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 32
            listTemplates.Add(template_work)

            ' Same pattern as the blocks above, but without the intermediate julio variable. This
            ' is the tenth and last field of the first column, at Y = 185 and TabIndex 36.
            template_work = New CLS_Template_Fields
            template_work.Coord_X = 5
            template_work.Coord_Y = 185
            template_work.Description = "Unidad_Estudio"
            template_work.FieldName = "Unidad_Estudio"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "u"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 36
            listTemplates.Add(template_work)
            'PANEL 2
            template_work = New CLS_Template_Fields
            ' Second column, X = 305. Y starts again at 5, but TabIndex carries on from 40, so tab
            ' order goes through the whole first column before reaching the second.
            template_work.Coord_X = 305
            template_work.Coord_Y = 5
            template_work.Description = "Codigo"
            template_work.FieldName = "Codigo"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "t"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 40
            listTemplates.Add(template_work)
            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 25
            template_work.Description = "Sistema"
            template_work.FieldName = "Sistema"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "I"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 44
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 45
            template_work.Description = "Tipo_Estudio"
            template_work.FieldName = "Tipo_Estudio"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' "y" appears again on Mencion below.
            template_work.Letter = "y"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 48
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 65
            template_work.Description = "Titulo"
            template_work.FieldName = "Titulo"
            ' First "dat" field, Titulo. Like the other "dat" fields except Mencion, it has an
            ' empty Letter.
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 52
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 85
            template_work.Description = "Area_Estudio"
            template_work.FieldName = "Area_Estudio"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 56
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 105
            template_work.Description = "Mencion"
            template_work.FieldName = "Mencion"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Mencion is a "dat" field but, unlike the other four "dat" fields, it carries a
            ' Letter, and it is the same "y" as Tipo_Estudio.
            template_work.Letter = "y"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 60
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 125
            template_work.Description = "Tesis"
            template_work.FieldName = "Tesis"
            ' Tesis is a "var" field like the four required ones in the first column, but it is
            ' optional.
            template_work.FieldType = "var"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 64
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 145
            template_work.Description = "Titulo_Tesis"
            template_work.FieldName = "Titulo_Tesis"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Titulo_Tesis allows 250 instead of the usual 50.
            template_work.Length = 250
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 68
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 165
            template_work.Description = "Detalle"
            template_work.FieldName = "Detalle"
            template_work.FieldType = "dat"
            template_work.isMandatory = False
            ' Detalle has the largest Length in this template, 500.
            template_work.Length = 500
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 72
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 305
            template_work.Coord_Y = 185
            template_work.Description = "Condicion"
            template_work.FieldName = "Condicion"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "k"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            ' Condicion ends the second column at Y = 185, the tenth row, with TabIndex 76.
            template_work.TabIndex = 76
            listTemplates.Add(template_work)
            'PANEL 3
            template_work = New CLS_Template_Fields
            ' Third column, X = 500, with nine fields from Y = 5 to 165. TabIndex continues at 80.
            template_work.Coord_X = 500
            template_work.Coord_Y = 5
            template_work.Description = "No_Volant"
            template_work.FieldName = "No_Volant"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "_"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 80
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 25
            template_work.Description = "Tip_Hab"
            template_work.FieldName = "Tip_Hab"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' "Q" also goes to Municipio_Prof in the fourth column.
            template_work.Letter = "Q"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 84
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 45
            template_work.Description = "Subtip_Hab"
            template_work.FieldName = "Subtip_Hab"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Several letters from here on are non-ASCII characters. The file's encoding must keep
            ' them exactly as written, or the stored Letter values change.
            template_work.Letter = "ã"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 88
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 65
            template_work.Description = "Descrip_Hab"
            template_work.FieldName = "Descrip_Hab"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "ñ"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 92
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 85
            template_work.Description = "Cod_Espe_Hab"
            template_work.FieldName = "Cod_Espe_Hab"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "┤"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 96
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 105
            template_work.Description = "Espe_Hab"
            template_work.FieldName = "Espe_Hab"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "Â"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 100
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 125
            template_work.Description = "Cod_Profe"
            template_work.FieldName = "Cod_Profe"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "Ã"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 104
            listTemplates.Add(template_work)


            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 145
            template_work.Description = "Cod_Prof"
            template_work.FieldName = "Cod_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Cod_Prof, Career_Prof and the first three fields of the fourth column use digit
            ' letters "5" to "9" in sequence.
            template_work.Letter = "5"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 108
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 500
            template_work.Coord_Y = 165
            template_work.Description = "Career_Prof"
            template_work.FieldName = "Career_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "6"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 112
            listTemplates.Add(template_work)

            'PANEL 4
            template_work = New CLS_Template_Fields
            ' Fourth column, X = 600. It is the only column with eleven fields, so it extends one
            ' row further than the others, to Y = 205. TabIndex continues at 116.
            template_work.Coord_X = 600
            template_work.Coord_Y = 5
            template_work.Description = "Cod_Nac"
            template_work.FieldName = "Cod_Nac"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "7"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 116
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 25
            template_work.Description = "Nacionalidad"
            template_work.FieldName = "Nacionalidad"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "8"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 120
            listTemplates.Add(template_work)
            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 45
            template_work.Description = "Cod_Estado"
            template_work.FieldName = "Cod_Estado"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "9"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 124
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 65
            template_work.Description = "Estado_Prof"
            template_work.FieldName = "Estado_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "O"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 128
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 85
            template_work.Description = "Cod_Mun"
            template_work.FieldName = "Cod_Mun"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Repeats "P", already given to Pais in the first column.
            template_work.Letter = "P"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 132
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 105
            template_work.Description = "Municipio_Prof"
            template_work.FieldName = "Municipio_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Repeats "Q", already given to Tip_Hab in the third column.
            template_work.Letter = "Q"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 136
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 125
            template_work.Description = "Cod_Parr"
            template_work.FieldName = "Cod_Parr"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "R"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 140
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 145
            template_work.Description = "Parroquia_Prof"
            template_work.FieldName = "Parroquia_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "n"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 144
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 165
            template_work.Description = "Centro_Studio"
            template_work.FieldName = "Centro_Studio"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "ì"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 148
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 185
            template_work.Description = "Codigo_Estud"
            template_work.FieldName = "Codigo_Estud"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            template_work.Letter = "$"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 152
            listTemplates.Add(template_work)

            template_work = New CLS_Template_Fields
            template_work.Coord_X = 600
            template_work.Coord_Y = 205
            template_work.Description = "Unidad_Prof"
            template_work.FieldName = "Unidad_Prof"
            template_work.FieldType = "ctl"
            template_work.isMandatory = False
            template_work.Length = 50
            ' Last field. It repeats "8" from Nacionalidad and closes the tab order at 156.
            template_work.Letter = "8"
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 156
            listTemplates.Add(template_work)


            ' Reached only when all 40 Adds have completed, so the method never hands back a
            ' half-filled collection.
            template = listTemplates
        Catch ex As Exception
            ' Writes only the message to the console. The exception still propagates to the caller
            ' through the next line.
            Console.WriteLine("Error inesperado, " + ex.Message)
            Throw ex
        End Try

        ' Returns the newly built collection. The caller receives a distinct collection on every
        ' call.
        Return template
    End Function

End Class
End Namespace
