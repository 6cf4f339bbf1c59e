' Declares the "RH_Campus_Sist" book layout as three fields: a mandatory Dto_2 text field followed
' by the optional boolean Area and Subarea flags. GetTemplateFieldStruct is shared and returns a
' freshly built collection each time. It adds the fields in the order of TabIndex 0, 4, 8 and
' Coord_Y 5, 25, 45. The name constant is returned both by the shared getBookName and by the
' BookName override from CLS_InternalBook.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_CAMPUS
    Inherits CLS_InternalBook
    '-------------------------------
    '           CONSTANTS
    '-------------------------------
    Public Const m_BookName As String = "RH_Campus_Sist"           'Nombre comercial del libro
    ''' <summary>
    ''' Same value as BookName; as a Const it is compiled into callers, which need rebuilding if it
    ''' changes.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function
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
        Dim l_obj_Template_Fields As CLS_Template_Field_Collection = Nothing
        ' On any exception the message is logged to the console and the exception is rethrown, so
        ' no partial collection is returned.
        Try
            l_obj_Template_Fields = New CLS_Template_Field_Collection
            'Variable de campo
            Dim l_template_Field As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field
                ' Dto_2 has the same FieldName, description, type and Length as the second field
                ' of the RH_Apoyo_Sist book, but here it comes first, at TabIndex 0 and Coord_Y 5.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Departamento:"                '*
                .FieldName = "Dto_2"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                              '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 00
                l_obj_Template_Fields.Add(l_template_Field)
            End With
            '-------------------------------------------------
            Dim l_template_Field2 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field2
                ' Here Area is an optional boolean with Length 250, whereas in RH_CatArea_Sist the
                ' field named Area is a mandatory string of Length 50; the same FieldName takes a
                ' different type per book.
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Area"
                .FieldName = "Area"
                .FieldType = APP_BOOLEAN
                .isMandatory = False
                .Length = 250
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
                ' Subarea repeats Area's settings one row lower, at Coord_Y 45 and TabIndex 8.
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Subarea"
                .FieldName = "Subarea"
                .FieldType = APP_BOOLEAN
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 08
                l_obj_Template_Fields.Add(l_template_Field3)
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
