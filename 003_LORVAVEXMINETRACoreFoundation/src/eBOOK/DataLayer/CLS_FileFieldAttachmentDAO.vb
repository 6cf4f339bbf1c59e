' Stores, replaces, deletes and reads file attachments in the CORE_FILE_ATTACHMENTS table, where
' each attachment is keyed by a book id, a one-character section type, a row id and a field name.
' Insert and Update build parameterized commands through a CLS_DATA object that opens and closes
' its own connection. The Delete overloads and the two getters build SQL text with the values
' formatted in and run it through SqlHelper. Every public method uses the same ConnectionString.
' Every failure is logged to the console and rethrown as a plain Exception that carries only the
' message text.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient

Namespace eBook.DataLayer
    Public Class CLS_FileFieldAttachmentDAO

        ''' <summary>
        ''' The global configuration supplies the connection string only when the config object
        ''' exists and its SystemConnectionString is not empty. Otherwise ConnectionString stays
        ''' Nothing, and callers must set it before calling any other method.
        ''' </summary>
        Sub New()
            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing Then
                If String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) = False Then
                    Me._ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub


        ''' <summary>
        ''' This is read by every data method when it opens a connection or calls SqlHelper.
        ''' Changing it affects later calls only.
        ''' </summary>
        Private _ConnectionString As String
        Public Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(value As String)
                _ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Adds one attachment row and returns the identity value the database generated for it. It
        ''' does not check whether a row with the same four-part key already exists, so a repeated
        ''' insert adds another row with that key.
        ''' </summary>
        Public Function Insert(ByVal FileFieldInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileFieldAttachInfo) As Integer
            ' The null check throws inside this Try, so a Nothing argument reaches the caller
            ' wrapped, as "No se pudo Guardar el Registro. Error: El archivo que está intentando
            ' guardar...".
            Try
                If Not FileFieldInfo Is Nothing Then
                    ' SCOPE_IDENTITY in the same batch returns the identity created by this
                    ' INSERT, not one created elsewhere in the session. ExecuteScalar can
                    ' therefore read the new id as the batch's single result.
                    Dim insertQuery As String =
                            "INSERT INTO CORE_FILE_ATTACHMENTS" &
                             " (" &
                             " FileName" &
                             ",FileSize" &
                             ",FileData" &
                             ",ContentType" &
                             ",BookId" &
                             ",SectionType" &
                             ",RowId" &
                             ",FieldName" &
                             ",UserInitials" &
                             ") VALUES (" &
                             " @FileName" &
                             ",@FileSize" &
                             ",@FileData" &
                             ",@ContentType" &
                             ",@BookId" &
                             ",@SectionType" &
                             ",@RowId" &
                             ",@FieldName" &
                             ",@UserInitials" &
                             "); SELECT SCOPE_IDENTITY();"

                    ' CLS_DATA supplies the Connection and Command objects. SetConnection_ must
                    ' run before Command.Connection is assigned, because that assignment reads the
                    ' Connection it prepares.
                    Dim Data As New CLS_DATA(ConnectionString)
                    With Data
                        .SetConnection_()
                        .Command.Connection = .Connection
                        ' The connection is opened before the inner Try, so a failed Open skips
                        ' the Finally and goes straight to the outer Catch.
                        .Command.Connection.Open()
                        ' The Finally closes the connection whether ExecuteScalar returns or
                        ' throws, so no open connection outlives the call.
                        Try

                        .Command.CommandText = insertQuery

                        ' The sizes match the column widths. For the variable-length string
                        ' parameters, SqlClient sends at most the declared size, so a file name
                        ' longer than 255 characters is cut to 255. The fourth argument is a
                        ' source column name, which matters only to data adapters. Here each value
                        ' is set directly below.
                        .Command.Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                        ' SqlDbType.Real is a 4-byte float, so FileSize is stored with single
                        ' precision. Very large byte counts may lose their lowest digits.
                        .Command.Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                        .Command.Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                        .Command.Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                        .Command.Parameters.Add(New SqlParameter("@BookId", SqlDbType.Int, 4, "BookId"))
                        .Command.Parameters.Add(New SqlParameter("@SectionType", SqlDbType.[Char], 1, "SectionType"))
                        .Command.Parameters.Add(New SqlParameter("@RowId", SqlDbType.Int, 4, "RowId"))
                        .Command.Parameters.Add(New SqlParameter("@FieldName", SqlDbType.NVarChar, 50, "FieldName"))
                        .Command.Parameters.Add(New SqlParameter("@UserInitials", SqlDbType.NVarChar, 6, "UserInitials"))

                        .Command.Parameters("@FileName").Value = FileFieldInfo.FileName
                        .Command.Parameters("@FileSize").Value = FileFieldInfo.FileSize
                        .Command.Parameters("@FileData").Value = FileFieldInfo.FileData
                        .Command.Parameters("@ContentType").Value = FileFieldInfo.ContentType
                        .Command.Parameters("@BookId").Value = FileFieldInfo.BookId
                        .Command.Parameters("@SectionType").Value = FileFieldInfo.SectionType
                        .Command.Parameters("@RowId").Value = FileFieldInfo.RowId
                        .Command.Parameters("@FieldName").Value = FileFieldInfo.FieldName
                        .Command.Parameters("@UserInitials").Value = FileFieldInfo.UserInitials

                        ' SCOPE_IDENTITY returns a numeric value, which CType converts to Integer.
                        ' For example, a new id of 57 comes back as the Integer 57.
                        Return CType(.Command.ExecuteScalar(), Integer)
                        Finally
                            .Command.Connection.Close()
                        End Try
                    End With
                Else
                    ' This message is not returned as it stands. The Catch below puts the
                    ' save-failure prefix in front of it.
                    Throw New Exception("El archivo que está intentando guardar no tiene datos especificados. No se puede guardar.")
                End If
            Catch exc As Exception
                ' The new exception keeps only the original message, not the original exception
                ' type or stack trace.
                Dim msg As String = String.Format("No se pudo Guardar el Registro. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Rewrites every column of the rows that match the attachment's four-part key and returns
        ''' how many rows changed. The key columns are set to the same values they are matched on,
        ''' so this cannot move a row to another key.
        ''' </summary>
        Public Function Update(ByVal FileFieldInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileFieldAttachInfo) As Integer
            Try
                If Not FileFieldInfo Is Nothing Then
                    ' @@ROWCOUNT reports the rows touched by the UPDATE. It returns 0 when no
                    ' attachment exists for the key, which gives callers a way to detect a missing
                    ' row, and 2 if two rows share the key.
                    Dim updateQuery As String =
                            "UPDATE CORE_FILE_ATTACHMENTS SET " &
                             " FileName = @FileName" &
                             ",FileSize = @FileSize" &
                             ",FileData = @FileData" &
                             ",ContentType = @ContentType" &
                             ",BookId = @BookId" &
                             ",SectionType = @SectionType" &
                             ",RowId = @RowId" &
                             ",FieldName = @FieldName" &
                             ",UserInitials = @UserInitials" &
                             " WHERE (BookId=@BookId) AND (SectionType=@SectionType) AND (RowId=@RowId) AND (FieldName=@FieldName)" &
                            "; SELECT @@ROWCOUNT; "

                    Dim Data As New CLS_DATA(ConnectionString)
                    With Data
                        .SetConnection_()
                        .Command.Connection = .Connection
                        .Command.Connection.Open()
                        Try

                        .Command.CommandText = String.Format(updateQuery, FileFieldInfo.BookId, FileFieldInfo.SectionType, FileFieldInfo.RowId, FileFieldInfo.FieldName)

                        .Command.Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                        .Command.Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                        .Command.Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                        .Command.Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                        .Command.Parameters.Add(New SqlParameter("@BookId", SqlDbType.Int, 4, "BookId"))
                        .Command.Parameters.Add(New SqlParameter("@SectionType", SqlDbType.[Char], 1, "SectionType"))
                        .Command.Parameters.Add(New SqlParameter("@RowId", SqlDbType.Int, 4, "RowId"))
                        .Command.Parameters.Add(New SqlParameter("@FieldName", SqlDbType.NVarChar, 50, "FieldName"))
                        .Command.Parameters.Add(New SqlParameter("@UserInitials", SqlDbType.NVarChar, 6, "UserInitials"))

                        .Command.Parameters("@FileName").Value = FileFieldInfo.FileName
                        .Command.Parameters("@FileSize").Value = FileFieldInfo.FileSize
                        .Command.Parameters("@FileData").Value = FileFieldInfo.FileData
                        .Command.Parameters("@ContentType").Value = FileFieldInfo.ContentType
                        .Command.Parameters("@BookId").Value = FileFieldInfo.BookId
                        .Command.Parameters("@SectionType").Value = FileFieldInfo.SectionType
                        .Command.Parameters("@RowId").Value = FileFieldInfo.RowId
                        .Command.Parameters("@FieldName").Value = FileFieldInfo.FieldName
                        .Command.Parameters("@UserInitials").Value = FileFieldInfo.UserInitials

                        ' The single result of the batch is the row count from the trailing
                        ' SELECT. CType turns it into the Integer that is returned.
                        Return CType(.Command.ExecuteScalar(), Integer)
                        Finally
                            .Command.Connection.Close()
                        End Try
                    End With
                Else
                    Throw New Exception("El Registro que está intentando modificar no tiene datos especificados. No se puede actualizar.")
                End If
            Catch exc As Exception
                Dim msg As String = String.Format("No se pudo Actualizar el Registro. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Removes an attachment by its Id column. Because Id is an Integer, formatting it gives
        ''' plain digits, for example Id 42 gives "DELETE FROM CORE_FILE_ATTACHMENTS WHERE Id=42".
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Try
                Dim updateQuery As String = "DELETE FROM CORE_FILE_ATTACHMENTS WHERE Id={0}"
                Return CType(SqlHelper.ExecuteScalar(String.Format(updateQuery, Id), Me.ConnectionString), Integer)
            Catch exc As Exception
                Dim msg As String = String.Format("No se pudo Eliminar el Registro. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Removes every row that matches the four-part key, rather than a single row by Id.
        ''' </summary>
        Public Function Delete(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As Integer
            Try
                Dim updateQuery As String = "DELETE FROM CORE_FILE_ATTACHMENTS WHERE BookId={0} AND SectionType='{1}' AND RowId={2} AND FieldName='{3}'"
                ' Each single quote in the string values is doubled before it goes into the quoted
                ' literals. For example, a field name of Owner's becomes 'Owner''s' in the SQL
                ' text, so the quote does not end the literal.
                Return CType(SqlHelper.ExecuteScalar(String.Format(updateQuery, BookId, Replace(SectionType, "'", "''"), RowId, Replace(FieldName, "'", "''")), Me.ConnectionString), Integer)
            Catch exc As Exception
                Dim msg As String = String.Format("No se pudo Eliminar el Registro. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns the stored name of the attachment for the given key, trimmed of surrounding
        ''' spaces. It returns an empty string when no row matches.
        ''' </summary>
        Public Function GetFileName(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As String
            Dim ReturnValue As String = String.Empty
            Try
                Dim ResultTable As DataTable = SqlHelper.ExecuteDatatable(
                        String.Format("SELECT FileName FROM CORE_FILE_ATTACHMENTS WHERE (BookId= {0}) AND (SectionType= '{1}') AND (RowId= {2}) AND (FieldName= '{3}')", BookId, Replace(SectionType, "'", "''"), RowId, Replace(FieldName, "'", "''")), Me.ConnectionString)

                If Not ResultTable Is Nothing Then
                    ' When several rows share the key, only the first row returned is used, in no
                    ' guaranteed order.
                    If ResultTable.Rows.Count > 0 Then
                        ' ToString on a database NULL gives an empty string, so a NULL FileName
                        ' comes back as "" and does not raise an error.
                        Dim FileName As String = ResultTable.Rows(0)("FileName").ToString().Trim
                        ReturnValue = FileName
                    End If
                Else
                    ReturnValue = String.Empty
                End If
            Catch exc As Exception
                Dim msg As String = String.Format("No se pudo obtener el Documento. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Returns the stored bytes of the attachment for the given key, or Nothing when no row
        ''' matches. The key values are escaped the same way as in GetFileName.
        ''' </summary>
        Public Function GetFileData(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As Byte()
            Dim ReturnValue As Byte() = Nothing
            Try
                Dim ResultTable As DataTable = SqlHelper.ExecuteDatatable(
                        String.Format("SELECT FileData FROM CORE_FILE_ATTACHMENTS WHERE (BookId= {0}) AND (SectionType= '{1}') AND (RowId= {2}) AND (FieldName= '{3}')", BookId, Replace(SectionType, "'", "''"), RowId, Replace(FieldName, "'", "''")), Me.ConnectionString)

                If Not ResultTable Is Nothing Then
                    If ResultTable.Rows.Count > 0 Then
                        ' The column value is converted straight to a byte array. A NULL FileData
                        ' arrives as DBNull, so the conversion throws, and the Catch rethrows it
                        ' as "No se pudo obtener el Documento".
                        Dim FileData As Byte() = ResultTable.Rows(0)("FileData")
                        ReturnValue = FileData
                    End If
                Else
                    ReturnValue = Nothing
                End If
            Catch exc As Exception
                Dim msg As String = String.Format("No se pudo obtener el Documento. Error: {0}", exc.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return ReturnValue
        End Function

    End Class
End Namespace
