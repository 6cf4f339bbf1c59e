Namespace eBook.BusinessLayer
    Partial Public Class CLS_Template
        ' Error texts of the template's operations; {0} takes the original message.
        Private Const CLS_0_ERR_MSG As String = "Error al cargar la plantilla: {0}"
        Private Const CLS_1_ERR_MSG As String = "Error al guardar la plantilla: {0}"
        Private Const CLS_2_ERR_MSG As String = "Error al verificar la estructura de la plantilla: {0}"
        Private Const CLS_3_ERR_MSG As String = "Error al buscar las plantillas en "
        Private Const CLS_4_ERR_MSG As String = "Error al buscar las plantillas: {0}"
        Private Const CLS_6_ERR_MSG As String = "Error al leer los controles complementarios de la plantilla: "
        Private Const CLS_7_ERR_MSG As String = "Error al verificar la estructura de los libros relacionados: {0}"
        Private Const CLS_9_ERR_MSG As String = "Error al borrar la plantilla: {0}"
    End Class

    ''' <summary>FieldType codes of template fields (CLS_Template_Fields.FieldType: TXT text, INT key chosen from a list).</summary>
    Public NotInheritable Class ConstTemplateFieldTypes
        Public Const g_FieldType_Basic_Text As String = "TXT"
        Public Const g_FieldType_Basic_Combo As String = "INT"
    End Class

    ''' <summary>Columns every book table has (ModConfig.ReservedNames).</summary>
    Public NotInheritable Class Tables
        Public NotInheritable Class TemplateStandardFields
            ''' <summary>The document number, the first standard field.</summary>
            Public Const f0000 As String = "NUM_DOC"
            Public Const NumDoc As String = "NUM_DOC"
            ' Columns of a table's structure as GetFieldCollection reads it (a schema table).
            Public Const DescriptionField As String = "ColumnName"
            Public Const TypeField As String = "DataType"
            Public Const LengthField As String = "ColumnSize"
        End Class
    End Class
End Namespace
