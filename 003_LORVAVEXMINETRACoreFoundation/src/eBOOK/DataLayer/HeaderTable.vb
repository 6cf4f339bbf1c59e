Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Columns of a book's header table by role, as the book DALs name them (CLS_HotelDAL): the
    ''' record key (CVE_ENC, the identity that CLS_MAESTRA creates and UpdateinBook finds a row by)
    ''' and the logical-delete mark of the books that keep one (Eliminado, 0 while in force).
    ''' </summary>
    Public NotInheritable Class HeaderTable
        Public NotInheritable Class ID
            Public Const Name As String = "CVE_ENC"
        End Class

        Public NotInheritable Class MARK_AS_DELETE
            Public Const Name As String = "Eliminado"
        End Class
    End Class
End Namespace
