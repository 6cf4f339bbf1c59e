' Reads and writes rows of the eAviso book, whose physical table name is looked up on every call
' through CLS_MAESTRA.GetHeaderTableName using the instance's ConnectionString. The lookups by ID
' or Titulo fetch raw rows and pass the first one to the DataRow overload of GetEntityObject, the
' only place that maps columns to CLS_AlertasConfigInfo properties; VerifyNewAlerts reuses it for
' every active row. Insert and Update instead build a list of CLS_FieldValues and pass it to
' Functions.InsertinBook or Functions.UpdateinBook. The constructor fills ConnectionString from
' the global configuration, so without that configuration the caller must set it before any query.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_AlertasConfigDAL

#Region "Constantes"

        ''' <summary>
        ''' Holds the same name that every method here passes as the literal "eAviso", so changing
        ''' this constant alone does not change which table the queries use.
        ''' </summary>
        Public Const BookName As String = "eAviso"

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Used for the table name lookup and for every query here except the DELETE in Delete,
        ''' which reads the global system connection string directly.
        ''' </summary>
        Public Property ConnectionString As String

#End Region

#Region "Constructores"

        Public Sub New()
            ' ConnectionString stays Nothing when the global configuration is missing or its
            ' system connection string is empty, and callers must then assign it themselves.
            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

#End Region

#Region "Selects"

        ''' <summary>
        ''' Returns Nothing when no row has this ID, and if several rows matched only the first is
        ''' mapped. Any failure, including an empty table name, is rethrown as a new Exception that
        ''' carries only the original message behind an "Error obteniendo eAviso" prefix.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo
            Dim objBook As EntityObjects.InternalBooks.CLS_AlertasConfigInfo = Nothing
            Try
                Dim headerTable As String
                ' The table name is resolved on each call rather than cached, and an empty result
                ' is treated as a failure just below.
                headerTable = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format("Error: No fue posible generar el nombre de la tabla (Book: {0})", "eAviso"))
                End If

                ' The integer goes straight into the WHERE clause; for example, Id 7 gives "SELECT
                ' * FROM <table> WHERE ID = 7".
                Dim dtb As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE ID = {1}", headerTable, Id), Me.ConnectionString)
                If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                    objBook = Me.GetEntityObject(dtb.Rows(0))
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo eAviso / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return objBook
        End Function

        ''' <summary>
        ''' Follows the same flow as the ID overload but matches on the Titulo column, and a title
        ''' with no match returns Nothing.
        ''' </summary>
        Public Function GetEntityObject(ByVal Titulo As String) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo
            Dim objBook As EntityObjects.InternalBooks.CLS_AlertasConfigInfo = Nothing
            Try
                Dim headerTable As String
                headerTable = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format("Error: No fue posible generar el nombre de la tabla (Book: {0})", "eAviso"))
                End If

                ' Single quotes in the title are doubled so the value stays inside the SQL string
                ' literal; for example, a'b is sent as 'a''b'.
                Dim dtb As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'", headerTable, "Titulo", Replace(Titulo, "'", "''")), Me.ConnectionString)
                If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                    objBook = Me.GetEntityObject(dtb.Rows(0))
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo eAviso / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return objBook
        End Function

        ''' <summary>
        ''' Maps one row to a new CLS_AlertasConfigInfo and skips columns holding DBNull, so those
        ''' properties keep the entity's defaults. Every column named here must exist in the row, or
        ''' the indexer throws and the error is rewrapped. A Nothing row raises an exception instead
        ''' of returning Nothing.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo
            Dim objBook As EntityObjects.InternalBooks.CLS_AlertasConfigInfo = Nothing
            Try
                If Not Row Is Nothing Then
                    Dim obj As New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo
                    With obj
                        If Not IsDBNull(Row("ID")) Then .Id = CInt(Row("ID"))
                        ' Activo is read here with CInt, while Insert and Update write it back as
                        ' 1 or 0 based on the property.
                        If Not IsDBNull(Row("Activo")) Then .Activo = CInt(Row("Activo"))
                        If Not IsDBNull(Row("IdProceso")) Then .IdProceso = CInt(Row("IdProceso"))
                        If Not IsDBNull(Row("Instrucciones")) Then .Instrucciones = CStr(Row("Instrucciones"))
                        If Not IsDBNull(Row("Titulo")) Then .Titulo = CStr(Row("Titulo"))
                        If Not IsDBNull(Row("Valor")) Then .Valor = CStr(Row("Valor"))
                    End With
                    objBook = obj
                Else
                    Throw New Exception("Debe proveerse un DataRow válido para la creación del objeto a retornar")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo eAviso / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return objBook
        End Function

        ''' <summary>
        ''' Unlike the other lookups this method has no Try block, so database errors reach the
        ''' caller unwrapped. The scalar the query yields is converted to Integer on assignment.
        ''' </summary>
        Public Function GetId(ByVal titulo As String) As Integer
            Dim value As Integer

            Dim headerTable As String = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
            Dim strHeaderTable As String = headerTable
            If Not String.IsNullOrEmpty(strHeaderTable) Then
                value = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT ID FROM {0} WHERE {1} = '{2}'",
                                                                                    strHeaderTable, "Titulo", Replace(titulo, "'", "''")), Me.ConnectionString)
                Return value
            Else
                Throw New Exception(String.Format("Error: No fue posible generar el nombre de la tabla (Book: {0})", "eAviso"))
            End If
        End Function


#End Region

#Region "Inserts"

        ''' <summary>
        ''' Builds the column list for a new row without ID and returns whatever integer
        ''' Functions.InsertinBook reports. A Nothing argument throws, and the error, like every
        ''' other failure here, is rewrapped with an "Error insertando AvisoConfig" prefix.
        ''' </summary>
        Public Function Insert(ByVal AvisoConfig As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo) As Integer
            Dim value As Integer
            Try
                If Not AvisoConfig Is Nothing Then
                    With AvisoConfig
                        Dim lst As New List(Of CLS_FieldValues)
                        ' Each value travels as text paired with a FieldType tag; Activo becomes
                        ' "1" or "0" tagged Texto, while IdProceso is tagged Numero.
                        lst.Add(New CLS_FieldValues("Activo", CStr(IIf(.Activo, 1, 0)), FieldType.Texto))
                        lst.Add(New CLS_FieldValues("IdProceso", CStr(.IdProceso), FieldType.Numero))
                        lst.Add(New CLS_FieldValues("Instrucciones", .Instrucciones, FieldType.Texto))
                        lst.Add(New CLS_FieldValues("Titulo", .Titulo, FieldType.Texto))
                        lst.Add(New CLS_FieldValues("Valor", .Valor, FieldType.Texto))

                        value = Functions.InsertinBook("eAviso", lst, Nothing, Me.ConnectionString)
                    End With
                Else
                    ' The message is only the book name, so after wrapping the caller sees "Error
                    ' insertando AvisoConfig / Descripcion: (eAviso)".
                    Throw New Exception("eAviso")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error insertando AvisoConfig / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return value
        End Function

        ''' <summary>
        ''' Sends the same columns as Insert plus ID, and also passes .Id separately to
        ''' Functions.UpdateinBook. The entity must therefore carry the ID of an existing row, such
        ''' as one returned by GetEntityObject or GetId.
        ''' </summary>
        Public Function Update(ByVal AvisoConfig As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo) As Integer
            Dim value As Integer
            Try
                If Not AvisoConfig Is Nothing Then
                    With AvisoConfig
                        Dim lst As New List(Of CLS_FieldValues)
                        lst.Add(New CLS_FieldValues("Activo", CStr(IIf(.Activo, 1, 0)), FieldType.Texto))
                        lst.Add(New CLS_FieldValues("ID", CStr(.Id), FieldType.Numero))
                        lst.Add(New CLS_FieldValues("IdProceso", CStr(.IdProceso), FieldType.Numero))
                        lst.Add(New CLS_FieldValues("Instrucciones", .Instrucciones, FieldType.Texto))
                        lst.Add(New CLS_FieldValues("Titulo", .Titulo, FieldType.Texto))
                        lst.Add(New CLS_FieldValues("Valor", .Valor, FieldType.Texto))

                        value = Functions.UpdateinBook("eAviso", lst, Nothing, .Id, Me.ConnectionString)
                    End With
                Else
                    Throw New Exception("eAviso")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("Error actualizando eAviso / Descripcion: ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return value
        End Function

#End Region

#Region "Deletes"

        ''' <summary>
        ''' When the table name is empty, nothing runs and 0 is returned without an exception. The
        ''' DELETE runs through ExecuteScalar against the global system connection string rather
        ''' than ConnectionString, and its result is converted to the returned Integer.
        ''' </summary>
        Public Function Delete(ByVal AvisoId As Integer) As Integer
            Dim value As Integer
            Dim headerTable As String = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
            Dim strHeaderTable As String = headerTable
            If Not String.IsNullOrEmpty(strHeaderTable) Then
                value = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("DELETE FROM {0} WHERE {1} = {2}",
                        strHeaderTable, "ID", AvisoId), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If
            Return value
        End Function

#End Region

#Region "GetHelpAyudas"

        ''' <summary>
        ''' Returns ID, Titulo and Valor for every row, active or not, in no set order, and the
        ''' table name is not checked for emptiness first.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim headerTable As String = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
            Dim strHeaderTable As String = headerTable
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1}, {2} FROM {3}",
                    "ID", "Titulo", "Valor", strHeaderTable), Me.ConnectionString)
        End Function
        ''' <summary>
        ''' Returns the same three columns for rows with Activo = 1 only, sorted by Valor because
        ''' {2} is reused in ORDER BY.
        ''' </summary>
        Public Function GetActiveAlerts() As DataTable
            Dim headerTable As String = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
            Dim strHeaderTable As String = headerTable
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1}, {2} FROM {3} WHERE (((Activo)=1)) ORDER BY {2}",
                    "ID", "Titulo", "Valor", strHeaderTable), Me.ConnectionString)
        End Function

#End Region


        ''' <summary>
        ''' Loads every row with Activo = 1 and maps each one through GetEntityObject(DataRow), so
        ''' one bad row makes the whole call throw. The list is returned only when at least one row
        ''' is found; with no active rows the function reaches its end and returns Nothing. Errors
        ''' are rethrown with only their message.
        ''' </summary>
        Public Function VerifyNewAlerts() As List(Of CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo)

            Try
                Dim lstAvisos As New List(Of CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo)
                Dim testaviso As New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo
                Dim headerTable As String = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("eAviso")
                If Not String.IsNullOrEmpty(headerTable) Then
                    Dim dtbAvisos As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE Activo=1", headerTable), Me.ConnectionString)
                    Dim avisoobject As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_AlertasConfigInfo

                    If Not dtbAvisos Is Nothing AndAlso dtbAvisos.Rows.Count > 0 Then
                        For Each dr As DataRow In dtbAvisos.Rows
                            avisoobject = Me.GetEntityObject(dr)
                            lstAvisos.Add(avisoobject)
                        Next
                        Return lstAvisos
                    End If
                Else
                    Throw New Exception(String.Format("Error: No fue posible generar el nombre de la tabla (Book: {0})", "eAviso"))
                End If

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try

        End Function

    End Class
End Namespace
