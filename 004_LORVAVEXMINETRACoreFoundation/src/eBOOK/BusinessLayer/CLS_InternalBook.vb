' Declares six book classes that each derive from CLS_InternalBook. Each class exposes a fixed
' book name twice: through the shared getBookName and through the instance property BookName. Each
' class also builds, through its shared GetTemplateFieldStruct, the field template for that book.
' The template is a fresh CLS_Template_Field_Collection filled with CLS_Template_Fields in tab
' order, and each entry carries a screen position, label, column name, type, length and flags. The
' classes share no state, and none of the members needs to be called before another.
Imports MinetraCore.v5._2._3._3.BusinessLib
Imports RalriRa.v5._2._3._3

Namespace eBook.BusinessLayer
''' <summary>
''' Template for the book named RH_FORMACIONACAD_SIST. It holds twelve fields: ten stacked in a
''' first column and two more starting a second column.
''' </summary>
Public Class CLS_RH_FORMACION_ACADEMICA
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Shared, so callers can get the book name without creating an instance. It must return the
    ''' same literal as the BookName property below, or code that uses one form and code that uses
    ''' the other will address different books.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_FORMACIONACAD_SIST"
    End Function

    ''' <summary>
    ''' Instance form of the same name that getBookName returns. When changing the literal, change
    ''' both members together.
    ''' </summary>
    Public ReadOnly Property BookName() As String
        Get
            Return "RH_FORMACIONACAD_SIST"
        End Get
    End Property

    ''' <summary>
    ''' Creates a new collection on every call, so a caller that edits the result does not change
    ''' what later calls return. Overloads makes this hide only a base member with the same
    ''' signature, not every base member with this name. Fields are added top to bottom, and the
    ''' collection's order matches their TabIndex order.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try


            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim TField As New CLS_Template_Fields
            ' Second instance, used only for the second field. Every later field goes through
            ' TField, which is reassigned to a new object first.
            Dim TField_1 As New CLS_Template_Fields

            With TField
                ' Layout rule for the first column: Coord_Y starts at 5 and grows by 20 per row,
                ' and TabIndex starts at 0 and grows by 4. For example, the sixth field (index 5)
                ' gets Y = 5 + 20*5 = 105 and TabIndex = 4*5 = 20, which matches the observation
                ' field below.
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "Grado"
                .FieldName = "formedGrado"
                .FieldType = "VARCHAR"
                ' The first three fields of this template are mandatory; every field after them
                ' sets isMandatory to False.
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                ' Every field in every template in this file uses SectionType "E" and an empty
                ' Letter, except the SINGLE percentage fields in the language template.
                .SectionType = "E"
                .TabIndex = 0
            End With
            ' The add order fixes the position of each field in the returned collection.
            col.Add(TField)


            With TField_1
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Institucion"
                .FieldName = "formedEntidadNombre"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField_1)

            ' TField is pointed at a fresh object before each block. This way the With block below
            ' never writes into an object that has already been passed to col.Add.
            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "Titulo Conseguido"
                .FieldName = "formedTitulo"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)


            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 65
                .Description = "Fecha Inicio"
                .FieldName = "formedFechaDesde"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 85
                .Description = "Fecha Fin"
                .FieldName = "formedFechaHasta"
                .FieldType = "VARCHAR"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 105
                .Description = "formedObservacion"
                .FieldName = "formedObservacion"
                .FieldType = "VARCHAR"
                .isMandatory = False
                ' This is the only field in this template with Length 250; the others use 50.
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 125
                .Description = "Ciudad"
                .FieldName = "formedEntidadCiudad"
                .FieldType = "INT"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 145
                .Description = "Pais"
                .FieldName = "formedEntidadPais"
                .FieldType = "INT"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 165
                .Description = "En Curso"
                .FieldName = "getEnCurso"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 185
                .Description = "Doctorado"
                .FieldName = "getDoctorado"
                .FieldType = "VARCHAR"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                ' Starts a second column: X jumps from 5 to 305 and Y restarts at 5. TabIndex
                ' keeps climbing (40, then 44), so tab order runs down the whole first column
                ' before moving to this one.
                .Coord_X = 305 : .Coord_Y = 5
                .Description = "Maestria"
                .FieldName = "getMaestria"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 305 : .Coord_Y = 25
                .Description = "Especializacion"
                .FieldName = "getEspecializacion"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
            End With
            col.Add(TField)

            ' At this point the collection holds twelve entries, with TabIndex values 0 to 44 in
            ' steps of 4.
            Return col
        Catch ex As Exception
            ' Logs only the exception message, prefixed with a fixed label, then rethrows. The
            ' caller still sees the failure and never receives a partly filled collection.
            Console.WriteLine("RH_InternalBook.GetTemplateFields : " & ex.Message)
            Throw ex
        End Try
    End Function

End Class

''' <summary>
''' Template for the book named RH_GIRO_SIST. It holds three fields in one column.
''' </summary>
Public Class CLS_RH_Giro
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Giro_Sist"

    ''' <summary>
    ''' Returns the same literal as BookName below; keep the two in step.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_GIRO_SIST"
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return "RH_GIRO_SIST"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new three-field collection on each call, following the same layout rule: Y 5, 25,
    ''' 45 and TabIndex 0, 4, 8.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try

            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim TField As New CLS_Template_Fields
            ' Separate instance for the second field, so TField can be reassigned afterwards
            ' without touching it.
            Dim TField_1 As New CLS_Template_Fields

            With TField
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "No Giro"
                .FieldName = "getNumGiro"
                .FieldType = "VARCHAR"
                ' Only this first field is mandatory in this template.
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            col.Add(TField)

            With TField_1
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Giro Nethgocio"
                .FieldName = "giroNombre"
                .FieldType = "VARCHAR"
                .isMandatory = False
                ' The second and third fields allow 250 characters, while the first allows 50.
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField_1)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "giroDescripcion"
                .FieldName = "giroDescripcion"
                .FieldType = "VARCHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)

            ' Returns three entries in add order.
            Return col
        Catch ex As Exception
            ' Same log-and-rethrow handling as the other templates.
            Console.WriteLine("RH_InternalBook.GetTemplateFields : " & ex.Message)
            Throw ex
        End Try

    End Function
End Class
''' <summary>
''' Template for the book named RH_HISTORIALACADEM_SIST. It holds four fields, all mandatory.
''' </summary>
Public Class CLS_RH_HIST_ACADEMICO
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_HistAcad_Sist"

    ''' <summary>
    ''' Shared twin of BookName; both return RH_HISTORIALACADEM_SIST.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_HISTORIALACADEM_SIST"
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return "RH_HISTORIALACADEM_SIST"
        End Get
    End Property
    ''' <summary>
    ''' Builds a new four-field collection on each call. Three of its FieldName values (formedGrado,
    ''' formedEntidadCiudad, formedEntidadNombre) also appear in the academic-training template
    ''' above, with different positions and tab indexes here.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try


            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim TField As New CLS_Template_Fields
            Dim TField_1 As New CLS_Template_Fields

            With TField
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "Grado"
                .FieldName = "formedGrado"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            col.Add(TField)

            ' Second field, built on its own instance before TField is reused.
            With TField_1
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Materia"
                .FieldName = "institucionesMateria"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField_1)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "Ciudad"
                .FieldName = "formedEntidadCiudad"
                ' In this template the city field is an INT and mandatory, unlike the
                ' academic-training template, where the same FieldName is optional.
                .FieldType = "INT"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                ' The institution sits in the fourth row here (Y 65, TabIndex 12), whereas it is
                ' the second row in the academic-training template.
                .Coord_X = 5 : .Coord_Y = 65
                .Description = "Institucion"
                .FieldName = "formedEntidadNombre"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            col.Add(TField)

            ' Returns four entries, TabIndex 0 to 12.
            Return col
        Catch ex As Exception
            ' The log prefix names this book's identifier rather than the generic label used by
            ' some other classes.
            Console.WriteLine("RH_HISTORIALACADEM_SIST.GetTemplateFields : " & ex.Message)
            Throw ex
        End Try
    End Function
End Class

''' <summary>
''' Template for the book named RH_ASOCIACIONES_SIST. It holds seven fields in one column, with the
''' first two mandatory.
''' </summary>
Public Class CLS_RH_HIST_ASOCIACIONES
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Asociaciones_Sist"

    ''' <summary>
    ''' Returns the same literal as BookName below.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_ASOCIACIONES_SIST"
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return "RH_ASOCIACIONES_SIST"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new seven-field collection on each call. The seventh field sits at Y = 5 + 20*6 =
    ''' 125 with TabIndex 24, following the shared layout rule.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try


            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim TField As New CLS_Template_Fields
            ' Separate instance for the second field; TField is renewed before each later field.
            Dim TField_1 As New CLS_Template_Fields

            With TField
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "Grado"
                .FieldName = "formedGrado"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            col.Add(TField)

            With TField_1
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Asociaciones"
                .FieldName = "asocNombre"
                .FieldType = "VARCHAR"
                .isMandatory = True
                ' The association name and the following text fields allow 250 characters.
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField_1)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "asocNombreGerente"
                .FieldName = "asocNombreGerente"
                .FieldType = "VARCHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                ' City and country reuse the FieldNames of the academic-training template, at rows
                ' four and five here.
                .Coord_X = 5 : .Coord_Y = 65
                .Description = "Ciudad"
                .FieldName = "formedEntidadCiudad"
                .FieldType = "INT"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 85
                .Description = "Pais"
                .FieldName = "formedEntidadPais"
                .FieldType = "INT"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 105
                ' This field is declared with FieldType DATETIME and Length 50, as written.
                .Description = "Tipo de Membresía"
                .FieldName = "asocTipoMembre"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 125
                .Description = "Dirección"
                .FieldName = "asocDireccion"
                .FieldType = "VARCHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            col.Add(TField)


            ' Returns seven entries in add order.
            Return col
        Catch ex As Exception
            ' Log and rethrow, as in the other templates.
            Console.WriteLine("RH_InternalBook.GetTemplateFields : " & ex.Message)
            Throw ex
        End Try
    End Function
End Class

''' <summary>
''' Template for the book named RH_HORARIODISPONIBLE_SIST. It holds seven fields.
''' </summary>
Public Class CLS_RH_HORARIO_DISP
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_HorDisp_Sist"

    ''' <summary>
    ''' Shared twin of BookName; both return RH_HORARIODISPONIBLE_SIST.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_HORARIODISPONIBLE_SIST"
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return "RH_HORARIODISPONIBLE_SIST"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new seven-field collection on each call. The template mixes mandatory and optional
    ''' rows: the end-hour and country rows are optional, and every other row is mandatory.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try


            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' Only one working variable is declared here. Every field after the first is built on
            ' a new instance assigned to TField before its With block.
            Dim TField As New CLS_Template_Fields

            With TField
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "Grado"
                .FieldName = "formedGrado"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Nombre Horario"
                .FieldName = "hordispNombre"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "Hora Inicio"
                .FieldName = "hordispHoraInic"
                ' Start hour is a mandatory DATETIME field; the end hour two rows below is
                ' optional.
                .FieldType = "DATETIME"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 65
                .Description = "Hora Fin"
                .FieldName = "getHoraFin"
                .FieldType = "DATETIME"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 85
                .Description = "Pais"
                ' Country reuses the same FieldName as in the academic-training and associations
                ' templates.
                .FieldName = "formedEntidadPais"
                .FieldType = "INT"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 105
                .Description = "Dia Fin"
                .FieldName = "hordispDiaFin"
                .FieldType = "DATETIME"
                ' Rows six and seven (Y 105 and 125, TabIndex 20 and 24) are both mandatory
                ' DATETIME fields.
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 125
                .Description = "Dia Libre"
                .FieldName = "hordispDiaLibre"
                .FieldType = "DATETIME"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            col.Add(TField)


            ' Returns seven entries, TabIndex 0 to 24.
            Return col
        Catch ex As Exception
            ' Log and rethrow with this book's identifier as the prefix.
            Console.WriteLine("RH_HORARIODISPONIBLE_SIST.GetTemplateFields : " & ex.Message)
            Throw ex
        End Try
    End Function
End Class

''' <summary>
''' Template for the book named RH_IDIOMASPROFESIONALES_SIST. It holds six fields, with the first
''' two mandatory.
''' </summary>
Public Class CLS_RH_IDIOMAS_PROF
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_IdiomaProf_Sist"

    ''' <summary>
    ''' Returns the same literal as BookName below; keep both in step.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return "RH_IDIOMASPROFESIONALES_SIST"
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return "RH_IDIOMASPROFESIONALES_SIST"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new six-field collection on each call. The last four fields are SINGLE values that
    ''' all carry the same non-empty Letter.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Try


            Dim col As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' As in the schedule template, a single variable is reused, with a new instance before
            ' each field.
            Dim TField As New CLS_Template_Fields

            With TField
                .Coord_X = 5 : .Coord_Y = 5
                .Description = "Grado"
                .FieldName = "formedGrado"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 25
                .Description = "Tipo de idioma"
                .FieldName = "idiomaTipo"
                .FieldType = "VARCHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 45
                .Description = "Porcentaje"
                .FieldName = "idiomaPorcentaje"
                ' First SINGLE field in the file. Unlike every other type used here, it sets
                ' Letter to a non-empty string, and the next three fields repeat that setting.
                .FieldType = "SINGLE"
                .isMandatory = False
                .Length = 50
                .Letter = "Porcentaje"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 65
                .Description = "Lee"
                .FieldName = "idiomaLectura"
                .FieldType = "SINGLE"
                .isMandatory = False
                .Length = 50
                .Letter = "Porcentaje"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 85
                .Description = "Habla"
                ' The reading, speaking and writing rows continue the layout rule: Y 65, 85, 105
                ' with TabIndex 12, 16, 20.
                .FieldName = "getHabla"
                .FieldType = "SINGLE"
                .isMandatory = False
                .Length = 50
                .Letter = "Porcentaje"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            col.Add(TField)

            TField = New CLS_Template_Fields
            With TField
                .Coord_X = 5 : .Coord_Y = 105
                .Description = "Escribe"
                .FieldName = "idiomaEscrito"
                .FieldType = "SINGLE"
                .isMandatory = False
                .Length = 50
                .Letter = "Porcentaje"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            col.Add(TField)

            ' Returns six entries, with TabIndex values 0 to 20.
            Return col
        Catch ex As Exception
            ' This log prefix carries only the book identifier, without a method name.
            Console.WriteLine("RH_IDIOMASPROFESIONALES_SIST : " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
