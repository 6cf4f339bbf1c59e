' Constantes: the template section codes that EC540011 passes to
' CLS_Template_Field_Collection.getTemplateFields (its TipoSec, the Tipo_Sec of the template
' fields): "E" for the header (encabezado) and "D" for the detail, as CoreFoundation's
' CLS_HEADERDETAILBOOKIMPORT lays out its own header and detail fields. No part holds this class.
Public NotInheritable Class Constantes
    Public Const CONST_ENCABEZADO As String = "E"
    Public Const CONST_DETALLE As String = "D"
End Class
