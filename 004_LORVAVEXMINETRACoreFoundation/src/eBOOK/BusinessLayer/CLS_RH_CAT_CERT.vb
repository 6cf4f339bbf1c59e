' Provides the field template of the "RH_CatCert_Sist" book: Certificado, the Area and Subarea
' flags, Vigencia and Nombre, five fields in all. GetTemplateFieldStruct is shared, needs no
' instance, and builds a new collection on each call. It adds the fields in rising TabIndex order
' (0 to 16 by 4) and Coord_Y order (5 to 85 by 20). The book name constant backs both the shared
' getBookName and the instance BookName override from CLS_InternalBook, so the two never disagree.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_CERT
    Inherits CLS_InternalBook
    '-------------------------------
    '           CONSTANTS
    '-------------------------------
    Public Const m_BookName As String = "RH_CatCert_Sist"           'Nombre comercial del libro
    ''' <summary>
    ''' Public Const values are compiled into callers, so a change to m_BookName needs every
    ''' referencing assembly rebuilt.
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
        ' A failure while building is logged to the console with the method name and rethrown;
        ' nothing is returned in that case.
        Try
            l_obj_Template_Fields = New CLS_Template_Field_Collection
            'Variable de campo
            Dim l_template_Field As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field
                .Coord_X = 5
                .Coord_Y = 5
                ' Description and FieldName differ here ("Certificate" and "Certificado"), so the
                ' label and the key are separate values, and changing one leaves the other as it
                ' is.
                .Description = "Certificate"
                .FieldName = "Certificado"
                .FieldType = APP_STRING
                .isMandatory = True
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
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Area"
                .FieldName = "Area"
                ' Area and Subarea have the same type, Length 250 and positions (Coord_Y 25 and
                ' 45, TabIndex 4 and 8) as in the RH_Campus_Sist and RH_Periodos_Sist books.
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
            Dim l_template_Field4 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Vigencia (Meses)"
                .FieldName = "Vigencia"
                .FieldType = APP_STRING
                ' Vigencia and Certificado are the two mandatory fields; Area, Subarea and Nombre
                ' are optional.
                .isMandatory = True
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
                ' This is the last field, at Coord_Y 85 with TabIndex 16: an optional text field
                ' of Length 50.
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Nombre"
                .FieldName = "Nombre"
                .FieldType = APP_STRING
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 16
                l_obj_Template_Fields.Add(l_template_Field5)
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
