Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer


Partial Public Class CLS_Template_Fields
    ''' <summary>
    ''' Enumerador para los tipos de campos en un formato
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum eFieldTypes
        ''' <summary>
        ''' The FieldType property of this class holds string codes such as "TXT" or "NMR", not
        ''' these values.
        ''' </summary>
        Texto = 0
        Fecha = 1
        Clave = 2
        Numero = 3
    End Enum
End Class


End Namespace
