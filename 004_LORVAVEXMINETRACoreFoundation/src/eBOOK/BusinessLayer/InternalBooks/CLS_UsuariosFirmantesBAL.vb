Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks

' Used by 005 CTRL_BookCapture's signing and xEBD440010: the signers of a signer group,
' kept in the internal book iUsuariosFirmantes (name inferred from iGruposFirmantes) with the columns of
' CLS_UsuariosFirmantesInfo.FieldName.
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_UsuariosFirmantesBAL
    Public Const m_BookName As String = "iUsuariosFirmantes"
    Private ReadOnly _Book As New CLS_BookTableAccess(m_BookName, CLS_UsuariosFirmantesInfo.FieldName.Id)

    ''' <summary>The signers of one signer group.</summary>
    Public Function GetEntityObjects(ByVal IdGrupo As Integer) As DataTable
        Return _Book.Rows(CLS_UsuariosFirmantesInfo.FieldName.IdGrupo, IdGrupo)
    End Function
End Class
End Namespace
