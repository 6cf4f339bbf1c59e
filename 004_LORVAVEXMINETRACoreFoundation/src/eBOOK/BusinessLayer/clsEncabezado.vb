Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Field types of a book header field by its look (the FieldType codes that the capture form
    ''' draws): a one-line text, a text box, a yes/no check, a check box, a closed list, a look-up
    ''' in another window.
    ''' </summary>
    Public Class clsEncabezado
        Public Class FIELD_TYPE
            Public Const LINE As String = "TX"
            Public Const BOX As String = "TEXTO LARGO"
            Public Const YES_NO As String = "Boolean"
            Public Const CHECK_BOX As String = "CHECKBOX"
            Public Const RADIO_BTN As String = "LISTA CERRADA"
            Public Const OTHER_WINDOW As String = "LOO"
        End Class
    End Class
End Namespace
