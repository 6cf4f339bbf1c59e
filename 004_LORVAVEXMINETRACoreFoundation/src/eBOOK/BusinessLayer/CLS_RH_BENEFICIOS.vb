Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
''' <summary>
''' Form layout for the benefits book: ten fields in one column at X 5. It reports
''' "RH_Beneficios_Sist" as its name.
''' </summary>
Public Class CLS_RH_BENEFICIOS
    Inherits CLS_InternalBook
    '-------------------------------
    '           CONSTANTS
    '-------------------------------
    Public Const m_BookName As String = "RH_Beneficios_Sist"           'Nombre comercial del libro
    ''' <summary>
    ''' Same constant as BookName, readable without an instance.
    ''' </summary>
    Public Shared Function getBookName() As String
        ' Shared so code can get the name before any book object exists; it reads the same
        ' constant the BookName property returns, so the two can never differ.
        Return m_BookName
    End Function
    ''' <summary>
    ''' Overrides the base class name with the constant, so every instance of this book reports
    ''' exactly the string that the shared getBookName gives.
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
        ' Set to Nothing before the Try so the variable is assigned on every path; if an exception
        ' is raised, the Catch rethrows and this value is never returned.
        Dim l_obj_Template_Fields As CLS_Template_Field_Collection = Nothing
        ' Errors are written to the console and thrown again, so callers never get a partial list.
        Try
            ' A new collection is built on every call.
            l_obj_Template_Fields = New CLS_Template_Field_Collection
            'Variable de campo
            Dim l_template_Field As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field
                ' The layout grows by a fixed step: field n (counting from 1) sits at X 5, Y 5 +
                ' 20*(n-1), with TabIndex 4*(n-1). Here n = 1 gives Y 5 and tab 0.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Campus / Subsidiaria"                '*
                .FieldName = "Campus"                              '*
                .FieldType = APP_STRING
                ' Campus and Dto are the only required fields in this book. Every field from User
                ' onward is optional.
                .isMandatory = True                               '*
                .Length = 50
                ' Letter stays empty on every non-list field; only the two APP_LIST fields, User
                ' and Plural_Letter, give it a constant.
                .Letter = String.Empty
                .Read_Only = False
                ' "E"c is a Char literal, not a String; all ten fields in this book carry the same
                ' section type.
                .SectionType = "E"c          '***************************
                ' The leading zeros in 00, 04 and 08 do not make octal in Visual Basic (that needs
                ' &O), so these are simply 0, 4 and 8.
                .TabIndex = 00
                ' Add runs inside the With block once the properties are set, and fields go in
                ' with Y and TabIndex both rising, so the collection order matches the screen
                ' order.
                l_obj_Template_Fields.Add(l_template_Field)
            End With
            '-------------------------------------------------
            Dim l_template_Field2 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field2
                .Coord_X = 5
                ' Second field: Y 5 + 20*1 = 25, tab 4*1 = 4.
                .Coord_Y = 25
                .Description = "Dto"                '*
                .FieldName = "Dto"                              '*
                .FieldType = APP_STRING
                .isMandatory = True                              '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                ' Tab stops go up by 4 rather than 1, which leaves unused numbers between
                ' neighbouring fields.
                .TabIndex = 04
                l_obj_Template_Fields.Add(l_template_Field2)
            End With
            '-------------------------------------------------
            Dim l_template_Field3 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "User:"                '*
                .FieldName = "User"                              '*
                ' User is an optional list field with Letter APP_NO, the same setting as the list
                ' field in the campus support book.
                .FieldType = APP_LIST
                .isMandatory = False                              '*
                .Length = 50
                ' APP_NO is a named constant whose value is not shown here; the code only tells us
                ' that it differs from the APP_A_ES that Plural_Letter uses.
                .Letter = APP_NO
                .Read_Only = False
                .SectionType = "E"c          '***************************
                ' 08 is the decimal value 8, which fits the step: third field, tab 4*2.
                .TabIndex = 08
                l_obj_Template_Fields.Add(l_template_Field3)
            End With
            '-------------------------------------------------            
            Dim l_template_Field4 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field4
                .Coord_X = 5
                ' Fourth field: Y 5 + 20*3 = 65, tab 12.
                .Coord_Y = 65
                .Description = "Exception levels:"                '*
                .FieldName = "Exception_Levels"                              '*
                ' Exception_Levels, Approval_Levels, Campos_carta and Busquedas_por_listbox are
                ' all APP_BOOLEAN and optional.
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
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
                ' Fifth field: Y 85, tab 16, also a boolean with Length 50 even though a boolean
                ' uses no text length.
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Approval levels:"                '*
                .FieldName = "Approval_Levels"                              '*
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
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
                ' show_all_places is also APP_BOOLEAN and optional; with it there are six boolean
                ' fields in all: Exception_Levels, Approval_Levels, show_all_places,
                ' show_all_classes, Campos_carta and Busquedas_por_listbox.
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "show all places:"                '*
                .FieldName = "show_all_places"                              '*
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 20
                l_obj_Template_Fields.Add(l_template_Field6)
            End With
            '-------------------------------------------------
            Dim l_template_Field7 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field7
                .Coord_X = 5
                ' The Y step of 20 continues: the seventh field is at 5 + 20*6 = 125, with tab 4*6
                ' = 24.
                .Coord_Y = 125
                ' Unlike its neighbours, this label is in Spanish while its FieldName is in
                ' English; the two are set on their own, and nothing here requires them to match.
                .Description = "Mostrar todas las clases:"                '*
                .FieldName = "show_all_classes"                              '*
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 24
                l_obj_Template_Fields.Add(l_template_Field7)
            End With
            '-------------------------------------------------
            Dim l_template_Field8 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field8
                .Coord_X = 5
                ' Eighth field: Y 5 + 20*7 = 145, tab 4*7 = 28.
                .Coord_Y = 145
                .Description = "Plural Letter"                '*
                .FieldName = "Plural_Letter"                              '*
                ' Plural_Letter is the second and last APP_LIST field in this book, and it is
                ' optional like User.
                .FieldType = APP_LIST
                .isMandatory = False                               '*
                .Length = 50
                ' This is the only field in these books with Letter set to APP_A_ES. The other
                ' list fields use APP_NO.
                .Letter = APP_A_ES
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 28
                l_obj_Template_Fields.Add(l_template_Field8)
            End With
            '-------------------------------------------------
            Dim l_template_Field9 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field9
                .Coord_X = 5
                ' Ninth field: Y 5 + 20*8 = 165, tab 4*8 = 32.
                .Coord_Y = 165
                .Description = "Campos carta"                '*
                .FieldName = "Campos_carta"                              '*
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
                .Length = 50
                .Letter = String.Empty
                ' Read_Only is False on all ten fields, so this book builds no locked field.
                .Read_Only = False
                .SectionType = "E"c          '***************************
                .TabIndex = 32
                l_obj_Template_Fields.Add(l_template_Field9)
            End With
            '-------------------------------------------------
            Dim l_template_Field10 As New CLS_Template_Fields
            '-------------------------------------------------
            With l_template_Field10
                .Coord_X = 5
                ' Tenth and last field: Y 5 + 20*9 = 185, which keeps the same 20-unit spacing
                ' below Campos_carta at 165.
                .Coord_Y = 185
                .Description = "Busquedas_por_listbox"                '*
                .FieldName = "Busquedas_por_listbox"                              '*
                .FieldType = APP_BOOLEAN
                .isMandatory = False                               '*
                ' This is the only field in this book with Length 250. The other nine use 50.
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c          '***************************
                ' 36 is the last tab stop here. A field appended after it keeps the pattern at Y
                ' 205 and tab 40.
                .TabIndex = 36
                l_obj_Template_Fields.Add(l_template_Field10)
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
