' The flag and type values that the template designer's items (CLS_ListViewItem, CLS_Controles, xEBC270011)
' compare with. The yes/no flags are kept as "SI"/"NO", as
' CLS_TextBoxColumn writes Oculto and xEBC270011 reads it against SI_NO.SI. An item copied from a control
' is marked "CTL", the value xEBC270011 reads; a grid column gets another mark. The field-type codes are
' hidden strings in this code (xEBC100013 sets TipoCampo only through look-ups), so FIELD_TYPE stays
' String.Empty and every item shows the first icon.
Namespace eBook
    Public NotInheritable Class SI_NO
        Public Const SI As String = "SI"
        Public Const NO As String = "NO"
    End Class

    Public NotInheritable Class TRUE_FALSE
        Public Const VERDADERO As String = SI_NO.SI
        Public Const FALSO As String = SI_NO.NO
    End Class

    Public NotInheritable Class TIPO_DOCUMENTACION
        Public Const DOCUMENTACION As String = "CTL"
        Public Const DETALLE As String = "DET"
    End Class

    Public NotInheritable Class FIELD_TYPE
        Public Shared ReadOnly TEXTBOX As String = String.Empty
        Public Shared ReadOnly DROPDOWNLIST As String = String.Empty
        Public Shared ReadOnly DATE_TIME As String = String.Empty
        Public Shared ReadOnly CHECKBOX As String = String.Empty
    End Class
End Namespace
