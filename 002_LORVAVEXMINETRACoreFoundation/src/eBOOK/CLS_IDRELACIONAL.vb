' Saves and updates a block-to-document link in the book database through stored procedures, with
' the connection string read from shared configuration. GUARDAR_ sends the block key and document
' number to 17_block_save. ACTUALIZAR_ sends those values plus CVE_ENC to 17_block_actualizar.
Imports System.Data.SqlClient

Namespace eBook
''' <summary>
''' Both methods open a new connection per call and run one stored procedure. Errors are shown and
''' then passed on to the caller.
''' </summary>
Public Class CLS_IDRELACIONAL

    ''' <summary>
    ''' Nothing is returned, so the caller knows the call worked only because no exception was
    ''' raised.
    ''' </summary>
    Public Shared Sub GUARDAR_(CVE_BLOQ As Integer, NUM_DOC As Integer)

        Dim sqlDAOConn As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand = Nothing
        Try
            sqlDAOConn = New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

            With sqlDAOConn
                .Open()

                sqlCmd = New SqlCommand()
                sqlCmd.Connection = sqlDAOConn
                Dim t As Integer = sqlCmd.Connection.ConnectionTimeout
                ' The procedure gets up to 99 seconds before SqlClient raises a timeout, which
                ' then reaches the Catch block.
                sqlCmd.CommandTimeout = 99
                sqlCmd.CommandText = ("17_block_save")
                sqlCmd.CommandType = System.Data.CommandType.StoredProcedure
                ' Parameter names must match the procedure's declared names; here the block key is
                ' @CVE_BLOQ, unlike @CVE_BLOQUE in ACTUALIZAR_.
                sqlCmd.Parameters.AddWithValue("@CVE_BLOQ", CVE_BLOQ)
                sqlCmd.Parameters.AddWithValue("@NUM_DOC", NUM_DOC)
                sqlCmd.ExecuteNonQuery()

            End With


        Catch ex As Exception
            ' The exception is rethrown so the caller can tell that the link was not
            ' saved.
            MessageBox.Show("Error al obtener clave de encuesta: " + ex.Message)
            Throw
        Finally
            ' The cleanup runs on success and on error. Each object is checked for Nothing because
            ' the constructor or Open can fail before sqlCmd exists.
            If sqlDAOConn IsNot Nothing Then sqlDAOConn.Close()
            If sqlCmd IsNot Nothing Then sqlCmd.Dispose()
            If sqlDAOConn IsNot Nothing Then sqlDAOConn.Dispose()
        End Try


    End Sub


    Public Shared Sub ACTUALIZAR_(CVE_BLOQ As Integer, NUM_DOC As Integer, CVE_ENC As Integer)

        Dim sqlDAOConn As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand = Nothing
        Try
            sqlDAOConn = New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

            With sqlDAOConn
                .Open()

                sqlCmd = New SqlCommand()
                sqlCmd.Connection = sqlDAOConn
                Dim t As Integer = sqlCmd.Connection.ConnectionTimeout
                sqlCmd.CommandTimeout = 99
                sqlCmd.CommandText = ("17_block_actualizar")
                sqlCmd.CommandType = System.Data.CommandType.StoredProcedure
                ' This procedure expects @CVE_BLOQUE, not the @CVE_BLOQ used by 17_block_save.
                sqlCmd.Parameters.AddWithValue("@CVE_BLOQUE", CVE_BLOQ)
                sqlCmd.Parameters.AddWithValue("@NUM_DOC", NUM_DOC)
                sqlCmd.Parameters.AddWithValue("@CVE_ENCUESTA", CVE_ENC)
                sqlCmd.ExecuteNonQuery()

            End With


        Catch ex As Exception
            ' As in GUARDAR_, the caller is told of the failure.
            MessageBox.Show("Error al obtener clave de encuesta: " + ex.Message)
            Throw
        Finally
            ' The same cleanup as in GUARDAR_ releases the connection even when Open or the
            ' procedure fails.
            If sqlDAOConn IsNot Nothing Then sqlDAOConn.Close()
            If sqlCmd IsNot Nothing Then sqlCmd.Dispose()
            If sqlDAOConn IsNot Nothing Then sqlDAOConn.Dispose()
        End Try


    End Sub


End Class
End Namespace
