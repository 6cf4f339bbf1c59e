' Finds a comprobante's related document by its UUID, and reads the document-relation rows of an
' operation. GetFolioxUUID and GetComprobanteByUUID first fetch table names from
' EX1.GetDocRelTable. They then build one SELECT per table, joined to CON1.c_Comprobante on Id,
' OperationBookId and OperationId, and combine these with UNION. Each sorts the result descending
' and keeps only the first row. GetDocumentosRelacionTable gets its table from CLS_MAESTRA
' instead. All queries use ConnectionString, which the constructor takes from CONFIG and callers
' may replace.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Utils
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Logger
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.DataLayer.Facturak
    Public Class CLS_ComprobanteDAL

        Public Sub New()
            ' When CONFIG is Nothing or has no SystemConnectionString, ConnectionString stays
            ' Nothing until a caller assigns it.
            If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                Me.ConnectionString = CONFIG.SystemConnectionString
            End If
        End Sub

        Public Property ConnectionString As String

        ''' <summary>
        ''' Obtiene el folio del comproante por UUID del XML del SAT
        ''' </summary>
        ''' <param name="UUID">Es el UUID del SAT</param>
        ''' <returns>Numero de Folio del comprobante</returns>
        ''' <remarks></remarks>
        Public Function GetFolioxUUID(ByVal UUID As String) As String
            ' Any exception raised here, including the one for an empty UUID, lands in the Catch
            ' below. It is rethrown as a new Exception that carries only the original message
            ' text.
            Try
                Dim sql As StringBuilder
                If Not String.IsNullOrEmpty(UUID) Then

                    ' Each row's NombreTablaRegistro names a table that the generated SELECT
                    ' expects to have Id, OperationBookId, OperationId and Folio columns. Rows
                    ' with an empty name are skipped.
                    Dim dtDocRelTable As DataTable = SqlHelper.ExecuteDatatable("EX1.GetDocRelTable", ConnectionString)
                    Dim dtDocumentos As DataTable
                    sql = New StringBuilder
                    If dtDocRelTable IsNot Nothing Then
                        If dtDocRelTable.Rows.Count > 0 Then


                            For Each row As DataRow In dtDocRelTable.Rows
                                If Not String.IsNullOrEmpty(row("NombreTablaRegistro").ToString) Then
                                    ' UNION goes only between SELECTs. For tables A and B the text
                                    ' becomes "SELECT A.Folio ... UNION SELECT B.Folio ...", with
                                    ' nothing before the first SELECT because sql is still empty
                                    ' then.
                                    If Not String.IsNullOrEmpty(sql.ToString.Trim) Then sql.AppendLine("UNION")

                                    ' The RIGHT JOIN keeps the comprobante row even when a table
                                    ' has no matching document, so that branch yields a NULL folio
                                    ' instead of no row. The table name is inserted as read, while
                                    ' the UUID has each single quote doubled inside its quoted
                                    ' literal.
                                    sql.AppendLine(String.Format("SELECT {1}.{2} AS {0} FROM {1} RIGHT JOIN CON1.c_Comprobante con1c ON {1}.Id = con1c.IdDocumentoRelacionado AND {1}.OperationBookId = con1c.IdLibro AND {1}.OperationId = con1c.IdOperacion WHERE con1c.UUID = '{3}'", "FolioDocumento", row("NombreTablaRegistro").ToString.Trim, "Folio", UUID.Replace("'", "''")))
                                End If
                            Next
                        End If
                    End If

                    ' sql is still empty when no usable table names came back; the query is then
                    ' skipped and the method returns Nothing.
                    If Not String.IsNullOrEmpty(sql.ToString.Trim) Then
                        sql.AppendLine("ORDER BY FolioDocumento DESC")
                        dtDocumentos = SqlHelper.ExecuteDatatable(sql.ToString, ConnectionString, 600)
                        If dtDocumentos IsNot Nothing AndAlso dtDocumentos.Rows.Count > 0 Then
                            ' Only the first row is read, and rows with a folio sort ahead of a
                            ' NULL folio. A NULL folio comes back as an empty string through
                            ' ToString.
                            Return dtDocumentos.Rows(0).Item("FolioDocumento").ToString.Trim
                        End If
                    End If
                Else
                    Throw New Exception("No se puede obtener el UUID del comprobante para el registro")
                End If

            Catch ex As Exception
                Console.WriteLine(String.Format("Ocurrió el error en CLS_DocumentoDAL en el proceso de GetFolioxUUID {0}", ex.Message))
                Throw New Exception(String.Format("Ocurrió el error en CLS_DocumentoDAL en el proceso de GetFolioxUUID {0}", ex.Message))
            End Try
            ' Reached when there are no table names or the UNION returns no rows, so callers get
            ' Nothing, not an empty string.
            Return Nothing
        End Function

        ''' <summary>
        ''' Obtiene el Comprobante por UUID del XML del SAT
        ''' </summary>
        ''' <param name="UUID">Es el UUID del SAT</param>
        ''' <returns>Datarow del Comprobante</returns>
        ''' <remarks></remarks>
        Public Function GetComprobanteByUUID(ByVal UUID As String) As DataRow
            ' Builds the same UNION as GetFolioxUUID but returns the whole first row, with the
            ' columns Origen (the literal 'cxc1c'), IdRegistro, Folio and UUID.
            Try
                Dim sql As StringBuilder
                If Not String.IsNullOrEmpty(UUID) Then

                    Dim dtDocRelTable As DataTable = SqlHelper.ExecuteDatatable("EX1.GetDocRelTable", ConnectionString)
                    Dim dtDocumentos As DataTable
                    sql = New StringBuilder
                    If dtDocRelTable IsNot Nothing AndAlso dtDocRelTable.Rows.Count > 0 Then

                        For Each row As DataRow In dtDocRelTable.Rows
                            If Not String.IsNullOrEmpty(row("NombreTablaRegistro").ToString) Then
                                If Not String.IsNullOrEmpty(sql.ToString.Trim) Then sql.AppendLine("UNION")

                                ' A UUID that exists in CON1.c_Comprobante but has no matching
                                ' document still gives a row, with IdRegistro and Folio as NULL.
                                sql.AppendLine(String.Format("SELECT 'cxc1c' AS Origen, {0}.Id AS IdRegistro, {0}.Folio AS Folio, con1c.UUID FROM {0} RIGHT JOIN CON1.c_Comprobante con1c ON {0}.Id = con1c.IdDocumentoRelacionado AND {0}.OperationBookId = con1c.IdLibro AND {0}.OperationId = con1c.IdOperacion WHERE con1c.UUID = '{1}'", row("NombreTablaRegistro").ToString.Trim, UUID.Replace("'", "''")))
                            End If
                        Next

                    End If

                    If Not String.IsNullOrEmpty(sql.ToString.Trim) Then
                        ' The highest document Id comes first, so a matched document is read ahead
                        ' of an unmatched NULL row.
                        sql.AppendLine("ORDER BY IdRegistro DESC")
                        dtDocumentos = SqlHelper.ExecuteDatatable(sql.ToString, ConnectionString, 600)
                        If dtDocumentos IsNot Nothing AndAlso dtDocumentos.Rows.Count > 0 Then
                            Return dtDocumentos.Rows(0)
                        End If
                    End If

                Else
                    Throw New Exception("No se puede obtener el UUID del comprobante para el registro")
                End If

            Catch ex As Exception
                Console.WriteLine(String.Format("Ocurrió el error en CLS_DocumentoDAL en el proceso de GetFolioxUUID {0}", ex.Message))
                ' The message names GetFolioxUUID here too, so the text alone does not show which
                ' of the two methods failed.
                Throw New Exception(String.Format("Ocurrió el error en CLS_DocumentoDAL en el proceso de GetFolioxUUID {0}", ex.Message))
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Obtiene la información de los movimientos de una Operación de cuentas por Cobrar 
        ''' </summary>
        ''' <param name="OperationBookId">Es el libro anexado a la operación de cobro</param>
        ''' <param name="OperationId">Es el Id del folio de la operación de cobro</param>
        ''' <returns>Datatable de los movimientos</returns>
        ''' <remarks></remarks>
        Public Function GetDocumentosRelacionTable(ByVal OperationBookId As Integer, ByVal OperationId As Integer) As DataTable
            Try

                Dim TableName As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("DocumentosRelacionados")
                ' Both ids are Integers formatted as text. The result holds every column of the
                ' relation rows for that book and operation.
                Return SqlHelper.ExecuteDatatable(String.Format("SELECT RelaciondeDocumentos.* FROM {0} RelaciondeDocumentos WHERE RelaciondeDocumentos.OperationBookId = {1} AND RelaciondeDocumentos.OperationId = {2} ", TableName, OperationBookId.ToString, OperationId.ToString), Me.ConnectionString)
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class

End Namespace
