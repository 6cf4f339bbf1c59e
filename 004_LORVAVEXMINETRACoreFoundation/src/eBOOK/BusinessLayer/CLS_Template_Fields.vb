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

    ' FieldType codes of the fixed fields that internal books lay out (CLS_Position, CLS_ProceduresDbBAL):
    ' no special type, the book's internal code and a document title, each a plain text field. Values inferred from those uses.
    Public Const Type_Ninguno As String = "TXT"
    Public Const Type_eBook_InternalCode As String = "TXT"
    Public Const Type_eBook_DocumentTitleType As String = "TXT"
End Class


End Namespace
