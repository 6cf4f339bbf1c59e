' Defines the internal layout of the "RH_Apoyo_Sist" book as an ordered collection of six field
' descriptors, built on demand by the shared GetTemplateFieldStruct. The book name can be read two
' ways: through the shared getBookName when there is no instance, and through the BookName
' override of CLS_InternalBook on an instance. Both return the same constant, so they always
' agree. Fields are added in the same order in which their TabIndex and Coord_Y values rise, all
' in section "E" at Coord_X 5. No state is kept between calls; each call builds and returns a new
' collection.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_APOYO_CAMPUS
    Inherits CLS_InternalBook
    '-------------------------------
    '           CONSTANTS
    '-------------------------------
    Public Const m_BookName As String = "RH_Apoyo_Sist"           'Nombre comercial del libro
    ''' <summary>
    ''' Because m_BookName is a Public Const, Visual Basic compiles its value into every assembly
    ''' built against it, so changing the name means rebuilding those callers as well as this one.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function
    ''' <summary>
    ''' Instance view of the same constant, so code holding a CLS_InternalBook reference gets the
    ''' name without knowing the concrete class.
    ''' </summary>
    Public Overrides ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property
    '-------------------------------------------------------------------
    '   FUNCTION: GetTemplateFieldStruct
    '   
    '   DESCRIPTION: Regresa una colección de campos que define la estructura interna
    '           del libro
    '   RETURNS: Colección de campos del libro
    '-------------------------------------------------------------------
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' Declared before the Try and left Nothing until the first step inside it; since the Catch
        ' rethrows, a caller either gets the full six-field collection or an exception, never a
        ' partial one.
        Dim l_obj_Template_Fields As CLS_Template_Field_Collection = Nothing
        ' Any failure while building is written to the console, tagged with the method name, and
        ' then thrown again to the caller.
        Try
            l_obj_Template_Fields = New CLS_Template_Field_Collection
            'Variable de campo
            Dim l_template_Field As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field
                ' Rows are 20 units apart: Coord_Y is 5, 25, 45, 65, 85 and 105 for the six fields
                ' in turn, all at Coord_X 5, so field n sits at 5 + 20 × (n − 1).
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Campus / Subsidiaria"                '*
                .FieldName = "Campus"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                               '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                ' Tab order steps by 4, giving 0, 4, 8, 12, 16 and 20, which matches both the Add
                ' order and the Coord_Y order; 00 is just the literal 0.
                .TabIndex = 00
                ' The order of the Add calls fixes the order of the fields in the returned
                ' collection.
                l_obj_Template_Fields.Add(l_template_Field)
            End With
            '-------------------------------------------------
            Dim l_template_Field2 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Departamento:"                '*
                .FieldName = "Dto_2"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                              '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 04
                l_obj_Template_Fields.Add(l_template_Field2)
            End With
            '-------------------------------------------------
            Dim l_template_Field3 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Responsable:"                '*
                .FieldName = "Resp"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                              '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 08
                l_obj_Template_Fields.Add(l_template_Field3)
            End With
            '-------------------------------------------------
            Dim l_template_Field4 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field4
                .Coord_X = 5
                .Coord_Y = 65
                ' The two date fields, Inicio and Fin, are optional, unlike the three string
                ' fields above, and keep the same Length of 50.
                .Description = "Inicio:"
                .FieldName = "Inicio"
                .FieldType = APP_DATE
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 12
                l_obj_Template_Fields.Add(l_template_Field4)
            End With
            '-------------------------------------------------
            Dim l_template_Field5 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field5
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Fin:"
                .FieldName = "Fin"
                .FieldType = APP_DATE
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 16
                l_obj_Template_Fields.Add(l_template_Field5)
            End With
            '-------------------------------------------------
            Dim l_template_Field6 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field6
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "tipo Documento:"                '*
                .FieldName = "tipo_Doc"                              '*
                ' This is the only list-typed field in this book and the only one whose Letter is
                ' set to something other than String.Empty, here APP_NO.
                .FieldType = APP_LIST
                .isMandatory = False                               '*
                .Length = 50
                .Letter = APP_NO
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 20
                l_obj_Template_Fields.Add(l_template_Field6)
            End With
            '-------------------------------------------------
            Return l_obj_Template_Fields
            '------------------------------------------------------------------
        Catch l_Exception As Exception
            '----------------------
            Console.WriteLine("ERROR [GetTemplateFieldStruct]: " & l_Exception.Message())   '**
            '----------------------
            '------------------------------
            Throw l_Exception
            '------------------------------
        End Try
    End Function
End Class
End Namespace
