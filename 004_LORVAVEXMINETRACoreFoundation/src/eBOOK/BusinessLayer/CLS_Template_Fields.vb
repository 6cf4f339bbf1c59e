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
    ' FieldType codes named by the signer-groups book (CLS_GruposFirmantesBAL): text, date and a combo filled
    ' from a help list (Letter "COMBO:…"). Values inferred from the codes this class checks (TXT, DTT, INT with Help).
    Public Const Tipo_Texto As String = "TXT"
    Public Const Tipo_Fecha As String = "DTT"
    Public Const Tipo_Combo As String = "INT"

    ' FieldType codes by name, as the company book (Cls_CompaniaBAL) names them: Text, the plain text code.
    Public NotInheritable Class enumFieldType
        Public Const Text As String = Type_Ninguno
    End Class
End Class


End Namespace
