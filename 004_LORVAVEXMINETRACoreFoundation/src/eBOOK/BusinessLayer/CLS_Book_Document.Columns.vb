Namespace eBOOK.BusinessLayer
    Partial Public Class CLS_Book_Document
        ' Columns every book table has (ModConfig.ReservedNames) and the ones a document row may add.
        Private Const gc_NUM_DOC As String = "NUM_DOC"
        Private Const gc_DTS As String = "FHA_ALTA"
        Private Const gc_FECHA As String = "FHA_CAMBIO"
        Private Const gc_USUARIO As String = "USUARIO"
        Private Const gc_USUARIO_MODIFICO As String = "ULTIMOUSR"
        Private Const gc_STATUS As String = "ACTUALIZADO"
        Private Const gc_PADRE As String = "NUMDOCPADRE"
        Private Const gc_VERSION As String = "VERSION"
        Private Const gc_REVISION As String = "REVISION"
        Private Const gc_REVISION_A_DOC As String = "REVISION_A_DOC"
        ''' <summary>The header key; a detail row carries its header's key in the same column.</summary>
        Private Const PARENT_ROW As String = "CVE_ENC"
        ''' <summary>The header's running number that a detail row is tied to.</summary>
        Private Const ITEM_MAS As String = "CONT_ENC"
        ''' <summary>The key column of a help (lookup) table, and the field type of a date help field.</summary>
        Private Const gc_CLAVE As String = "CLAVE"
        Private Const gc_FECHA_HELP As String = "DTT"
        ''' <summary>Login written when the document has no user.</summary>
        Private Const WRONG_USER As String = ""

        ''' <summary>Columns of the table Binding returns.</summary>
        Private NotInheritable Class Template_Fields
            Public Const Field_Name As String = "Column1"
        End Class
    End Class

    Partial Public Class CLS_IDRELACIONAL
        ''' <summary>Whether a help (lookup) of another book uses that document.</summary>
        Public Shared Function DocumentisUsedinHelp(ByVal HeaderTablename As String, ByVal Enc_Det As Integer) As Boolean
            Return DataLayer.CLS_IDRELACIONAL.DocumentisUsedinHelp(HeaderTablename, Enc_Det)
        End Function
    End Class
End Namespace
