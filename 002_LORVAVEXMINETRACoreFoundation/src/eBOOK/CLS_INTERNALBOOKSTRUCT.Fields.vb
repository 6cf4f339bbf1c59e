Namespace eBook
    Partial Public Class CLS_INTERNALBOOKSTRUCT

        ''' <summary>
        ''' Registers a new book's fields in INFO_DBC: the header fields under the book id, the detail
        ''' fields under its structure id, in the form createInternalBookStruct(bookName) adds the
        ''' fields an existing book lacks.
        ''' </summary>
        Private Sub createBookCampos(bookName As String, bookId As Integer, titId As Integer)
            Dim header As String = getCampQuery(bookName, "CABECERA")
            If header <> String.Empty Then
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & bookId & "','" & header & "');", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            End If
            Dim detail As String = getCampQuery(bookName, "DETALLE")
            If detail <> String.Empty Then
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & titId & "','" & detail & "');", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            End If
        End Sub

        ''' <summary>SQL that reads the id of the internal book of that name (A902BLQ, the books).</summary>
        Public Shared Function getInternalBookPrimaryKeySQL(bookName As String) As String
            Return "SELECT CVE_BLOQ FROM A902BLQ WHERE DES_BLOQ = '" & Replace(bookName, "'", "''") & "'"
        End Function

        ''' <summary>SQL that reads the book's header table (column 0) and detail table (column 1).</summary>
        Public Shared Function getInternalBookEncTable(bookName As String) As String
            Return "SELECT TAB_ENC, TAB_DET FROM A902BLQ WHERE DES_BLOQ = '" & Replace(bookName, "'", "''") & "'"
        End Function

        Public Shared Function getInternalBookDetTable(bookName As String) As String
            Return getInternalBookEncTable(bookName)
        End Function
    End Class
End Namespace
