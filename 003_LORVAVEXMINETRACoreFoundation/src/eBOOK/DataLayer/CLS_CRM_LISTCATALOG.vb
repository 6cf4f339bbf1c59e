Namespace eBOOK.DataLayer

    ''' <summary>
    ''' Names of the CRM list books. A CRM list is a book whose documents hang on a document of a
    ''' master book (for example a list of calls on the clients book). The internal book
    ''' CRMLISTMASTER holds one row per list (the list's book id and its master's book id); its
    ''' presence means the CRM module is installed. CRMLISTMASTERFIELDS holds, per list, the fields
    ''' that the list takes from a parent book.
    ''' </summary>
    Public Module ModCRMList
        Public Const CRMLISTMASTER As String = "CRMLISTMASTER"
        Public Const CRMLISTMASTER_FLD_LISTBOOKID As String = "LIST_BOOK_ID"
        Public Const CRMLISTMASTER_FLD_MASTERBOOKID As String = "MASTER_BOOK_ID"
        Public Const CRMLISTMASTERFIELDS As String = "CRMLISTMASTERFIELDS"
        Public Const CRMLISTMASTERIFIELDS_FLD_NAME As String = "FIELD_NAME"
        Public Const CRMLISTMASTERFIELDS_FLD_PARENTBKNAME As String = "PARENT_BOOK_NAME"
    End Module

    ''' <summary>
    ''' Reads the catalog of CRM lists (the CRMLISTMASTER book).
    ''' </summary>
    Public Class CLS_CRM_LISTCATALOG

        Private Shared Function ListRows(ByVal ListBookId As Integer) As DataTable
            Dim TableName As String = Functions.GetHeaderTableName(CRMLISTMASTER)
            If String.IsNullOrEmpty(TableName) Then Return Nothing
            Dim Parameters As New Hashtable From {{"@ListBookId", ListBookId}}
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0} FROM {1} WHERE {2} = @ListBookId", CRMLISTMASTER_FLD_MASTERBOOKID, TableName, CRMLISTMASTER_FLD_LISTBOOKID),
                                              Parameters, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 30)
        End Function

        ''' <summary>
        ''' True when the book is registered as a CRM list.
        ''' </summary>
        Public Shared Function isCRMList(ByVal BookId As Integer) As Boolean
            Dim dt As DataTable = ListRows(BookId)
            Return dt IsNot Nothing AndAlso dt.Rows.Count > 0
        End Function

        ''' <summary>
        ''' The book id of the list's master book, or 0 when the book is no CRM list.
        ''' </summary>
        Public Shared Function GetCRMMasterBookId(ByVal ListBookId As Integer) As Integer
            Dim dt As DataTable = ListRows(ListBookId)
            If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 0
            Return CInt(dt.Rows(0)(0))
        End Function

    End Class

    ''' <summary>
    ''' Reads the field map of a CRM list (the CRMLISTMASTERFIELDS book): each field of the list
    ''' and the name of the book it comes from.
    ''' </summary>
    Public Class CLS_CRM_LISTMASTERFIELDS

        Public Shared Function GetFieldsInfo(ByVal ListBookId As Integer) As DataTable
            Dim TableName As String = Functions.GetHeaderTableName(CRMLISTMASTERFIELDS)
            If String.IsNullOrEmpty(TableName) Then Return Nothing
            Dim Parameters As New Hashtable From {{"@ListBookId", ListBookId}}
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1} FROM {2} WHERE {3} = @ListBookId", CRMLISTMASTERIFIELDS_FLD_NAME, CRMLISTMASTERFIELDS_FLD_PARENTBKNAME, TableName, CRMLISTMASTER_FLD_LISTBOOKID),
                                              Parameters, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 30)
        End Function

    End Class

End Namespace
