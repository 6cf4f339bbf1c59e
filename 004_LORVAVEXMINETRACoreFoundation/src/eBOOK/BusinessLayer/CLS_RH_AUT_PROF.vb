' Describes the "RH_Aut_Prof" book as a collection of two mandatory string fields, Clave and
' Empleado, returned by the shared GetTemplateFieldStruct. A single constant backs both the shared
' getBookName and the BookName override from CLS_InternalBook, so code holding only the type and
' code holding an instance see the same name. Each call builds a new collection, and nothing is
' kept between calls.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_AUT_PROF
    Inherits CLS_InternalBook
    '-------------------------------
    '           CONSTANTS
    '-------------------------------
    Public Const m_BookName As String = "RH_Aut_Prof"           'Nombre comercial del libro
    ''' <summary>
    ''' Reads the Public Const without an instance; Visual Basic compiles the constant's value into
    ''' referencing assemblies, so renaming the book means rebuilding them.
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
        ' Stays Nothing until the Try begins; the Catch logs to the console and rethrows, so
        ' callers get either both fields or an exception.
        Dim l_obj_Template_Fields As CLS_Template_Field_Collection = Nothing
        Try
            l_obj_Template_Fields = New CLS_Template_Field_Collection
            'Variable de campo
            Dim l_template_Field As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field
                ' The first field is at Coord_Y 5 with TabIndex 0; the second sits 20 units lower
                ' at 25 with TabIndex 4, the same spacing the other books here use.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Empleado"                '*
                .FieldName = "Clave"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                               '*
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
                .Description = "Empleado"                '*
                .FieldName = "Empleado"                              '*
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
