Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Column names of the program parameters book, as CLS_ProgramParametersBAL.GetTemplateFieldStruct lays
    ''' out its fields. Id and Description are the columns CLS_ProgramParametersInfo names; the others are
    ''' inferred from their names.
    ''' </summary>
    Public NotInheritable Class cte_ProgramParameter_DB
        Public Const Id As String = CLS_ProgramParametersInfo.DataBaseFieldNames.Id
        Public Const Description As String = CLS_ProgramParametersInfo.DataBaseFieldNames.Description
        Public Const CommentED As String = "CommentED"
        Public Const CommentEC As String = "CommentEC"
        Public Const CommentLR As String = "CommentLR"
        Public Const Value As String = "Value"
        Public Const ValueType As String = "ValueType"
        Public Const FullParameterValue As String = "FullParameterValue"
        Public Const CheckList As String = "CheckList"
        Public Const CheckValue As String = "CheckValue"
        Public Const ValueCheckList As String = "ValueCheckList"
        Public Const [Module] As String = "Module"
    End Class

    ''' <summary>
    ''' Template field types of the book's fields: the FieldType codes CLS_Template_Fields reads (a plain text
    ''' box is TXT; a box with a help look-up takes its key from a list, INT).
    ''' </summary>
    Public NotInheritable Class cte_Template_Field_Type
        Public Const TextBox As String = ConstTemplateFieldTypes.g_FieldType_Basic_Text
        Public Const HelpTextBox As String = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
    End Class

    ''' <summary>
    ''' Letters that mark the book's help fields. Values inferred from the names (N as AppFieldTypes.APP_NO).
    ''' </summary>
    Public NotInheritable Class cte_HighLightChars
        Public Const Warning As String = "W"
        Public Const Ayuda As String = "A"
        Public Const Lista As String = "L"
        Public Const Existe As String = "E"
        Public Const N_Existe As String = AppFieldTypes.APP_NO
    End Class

End Namespace
