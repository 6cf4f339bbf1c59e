' Builds the SqlCommand objects a data adapter uses to insert, update and delete rows of Books and
' of a details table, each derived from a base command the caller passes in. The insert builders
' wrap the base text in extra SQL and copy only the shape of its parameters (name, type, size,
' source column), so values are bound from each DataRow when the adapter runs. The update builders
' clone the base command whole, while the delete builders ignore the base text and write a fixed
' delete by Id. Each overload taking a CLS_SqlCommandWithTransaction sets the new command's
' Transaction from that wrapper's Transaction property. Any failure is written to the console and
' rethrown as a plain Exception whose message is "Error en : " followed by the original message.
Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.DataLayer.Datasets
Public Class CLS_BookDataAdapter

    Public Shared Function GetBookInsertCommand(ByVal BaseInsertCommand As SqlCommand) As SqlCommand

        Try
            Dim N_BaseComm As SqlCommand = BaseInsertCommand
            Dim S_SqlComm As New StringBuilder("INSERT INTO Books" & vbCrLf) 'Inserta en Tabla Books
            S_SqlComm.AppendLine()
            S_SqlComm.AppendLine(N_BaseComm.CommandText)
            ' The key returned is the identity value created by this insert in this scope; the next
            ' SELECT hands it back as the single column Q_ID.
            S_SqlComm.AppendLine("Select @id = SCOPE_IDENTITY()")
            S_SqlComm.AppendLine("Select @id as Q_ID")
            Dim O_CmdInsert As New SqlCommand()
            With O_CmdInsert
                .CommandText = S_SqlComm.ToString()
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                .Connection = BaseInsertCommand.Connection
                .UpdatedRowSource = UpdateRowSource.Both ' Esta linea permite obtener el ID de insercion capturado con el Identity oo server.

                ' Parameters are rebuilt rather than moved, because an SqlParameter can belong to
                ' only one command's collection. Only name, type, size and source column carry
                ' over, so any direction or value set on a base parameter is not kept.
                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each O_param As SqlParameter In BaseInsertCommand.Parameters
                        Dim NM_ParamCol As String = O_param.SourceColumn.Trim.ToUpper
                        Dim O_LakaParam As SqlParameter
                        ' The match ignores case and surrounding spaces, so source columns "Id",
                        ' "ID" or " id " all take this branch. That parameter becomes InputOutput
                        ' so the SCOPE_IDENTITY value assigned to @id can be read back into the
                        ' row. Because the SQL text assigns to @id, executing the command needs a
                        ' copied parameter of that name.
                        If NM_ParamCol = "ID" Then
                            O_LakaParam = New SqlParameter(O_param.ParameterName, O_param.SqlDbType, O_param.Size, O_param.SourceColumn)
                            O_LakaParam.Direction = ParameterDirection.InputOutput
                            .Parameters.Add(O_LakaParam)
                        Else
                            .Parameters.Add(New SqlParameter(O_param.ParameterName, O_param.SqlDbType, O_param.Size, O_param.SourceColumn))
                        End If
                    Next
                End If
            End With
            Return O_CmdInsert
        Catch ex As Exception
            ' Callers receive a plain Exception rather than the original exception type, with the
            ' original message kept inside the formatted text.
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function
    ''' <summary>
    ''' Builds the same SQL and copies parameters the same way as the overload above. Here the
    ''' command takes its Transaction from the wrapper, and no connection is copied from the base
    ''' command.
    ''' </summary>
    Public Shared Function GetBookInsertCommand(ByVal BaseInsertCommand As SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand

        Try
            Dim N_BaseComm As SqlCommand = BaseInsertCommand
            Dim S_SqlComm As New StringBuilder("INSERT INTO Books" & vbCrLf) 'Inserta en Tabla Books
            S_SqlComm.AppendLine()
            S_SqlComm.AppendLine(N_BaseComm.CommandText)
            S_SqlComm.AppendLine("Select @id = SCOPE_IDENTITY()")
            S_SqlComm.AppendLine("Select @id as Q_ID")
            Dim O_CmdInsert As New SqlCommand()
            With O_CmdInsert
                .CommandText = S_SqlComm.ToString()
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                .Transaction = Transaction.Transaction
                .UpdatedRowSource = UpdateRowSource.Both ' Esta linea permite obtener el ID de insercion capturado con el Identity oo server.

                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each O_param As SqlParameter In BaseInsertCommand.Parameters
                        Dim NM_ParamCol As String = O_param.SourceColumn.Trim.ToUpper
                        Dim O_LakaParam As SqlParameter
                        If NM_ParamCol = "ID" Then
                            O_LakaParam = New SqlParameter(O_param.ParameterName, O_param.SqlDbType, O_param.Size, O_param.SourceColumn)
                            O_LakaParam.Direction = ParameterDirection.InputOutput
                            .Parameters.Add(O_LakaParam)
                        Else
                            .Parameters.Add(New SqlParameter(O_param.ParameterName, O_param.SqlDbType, O_param.Size, O_param.SourceColumn))
                        End If
                    Next
                End If
            End With
            Return O_CmdInsert
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function

    Public Shared Function GetBookDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As SqlCommand) As SqlCommand

        Try
            Dim O_Delcomm As New SqlCommand
            O_Delcomm.CommandText = String.Format("DELETE FROM {0} Where Id = @Id", TableName)
            O_Delcomm.Connection = BaseDeleteCommand.Connection
            ' Size 0 is acceptable because BigInt is a fixed-size type. The source column "Id"
            ' makes the adapter bind each row's Id column to @Id.
            O_Delcomm.Parameters.Add(New SqlParameter("@Id", SqlDbType.BigInt, 0, "Id"))
            Return O_Delcomm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function
    Public Shared Function GetBookDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand

        Try
            Dim O_Delcomm As New SqlCommand
            O_Delcomm.CommandText = String.Format("DELETE FROM {0} Where Id = @Id", TableName)
            O_Delcomm.Transaction = Transaction.Transaction
            O_Delcomm.Parameters.Add(New SqlParameter("@Id", SqlDbType.BigInt, 0, "Id"))
            Return O_Delcomm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function

    ''' <summary>
    ''' Clone copies the base command's text, type, timeout, connection and parameters into a
    ''' separate command, so later changes to the result leave the base untouched.
    ''' </summary>
    Public Shared Function GetBookUpdateCommand(ByVal BaseUpdateCommand As SqlCommand) As SqlCommand
        Try
            Dim O_UpdComm As New SqlCommand
            O_UpdComm = BaseUpdateCommand.Clone
            Return O_UpdComm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function
    Public Shared Function GetBookUpdateCommand(ByVal BaseUpdateCommand As SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand
        Try
            Dim O_UpdComm As New SqlCommand
            O_UpdComm = BaseUpdateCommand.Clone
            ' Setting Transaction after Clone replaces whatever transaction the base command
            ' carried.
            O_UpdComm.Transaction = Transaction.Transaction
            Return O_UpdComm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function


    Public Shared Function GetBookDetInsertCommand(ByVal BaseInsertCommand As SqlCommand) As SqlCommand

        Try
            Dim N_BaseComm As SqlCommand = BaseInsertCommand
            Dim S_SqlComm As New StringBuilder()
            S_SqlComm.AppendLine(N_BaseComm.CommandText)
            S_SqlComm.AppendLine("Where Parent_Id = @Parent_id And Page_Code = @Page_code ")
            S_SqlComm.AppendLine("Select * From BooksDetails Where Id = @ID")
            Dim O_CmdInsert As New SqlCommand()
            With O_CmdInsert
                .CommandText = S_SqlComm.ToString()
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                .Connection = BaseInsertCommand.Connection
                .UpdatedRowSource = UpdateRowSource.Both ' Esta linea permite obtener el ID de insercion capturado con el Identity oo server.

                ' Every parameter is copied as a plain input, with no InputOutput case as in the
                ' Books insert. The final SELECT therefore finds its row by whatever @ID value the
                ' copied parameters bind, and no identity value flows back through a parameter.
                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each O_param As SqlParameter In BaseInsertCommand.Parameters
                        .Parameters.Add(New SqlParameter(O_param.ParameterName, O_param.SqlDbType, O_param.Size, O_param.SourceColumn))
                    Next
                End If
            End With
            Return O_CmdInsert
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function

    ''' <summary>
    ''' Clones the base command in the same way as GetBookUpdateCommand, with no transaction
    ''' applied.
    ''' </summary>
    Public Shared Function GetBookDetUpdateCommand(ByVal BaseUpdateCommand As SqlCommand) As SqlCommand
        Try
            Dim O_UpdComm As New SqlCommand
            O_UpdComm = BaseUpdateCommand.Clone
            Return O_UpdComm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function

    ''' <summary>
    ''' Writes the same fixed delete by Id as GetBookDeleteCommand against whatever TableName is
    ''' passed, keeping only the base command's connection.
    ''' </summary>
    Public Shared Function GetBookDetDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As SqlCommand) As SqlCommand

        Try
            Dim O_Delcomm As New SqlCommand
            O_Delcomm.CommandText = String.Format("DELETE FROM {0} Where Id = @Id", TableName)
            O_Delcomm.Connection = BaseDeleteCommand.Connection
            O_Delcomm.Parameters.Add(New SqlParameter("@Id", SqlDbType.BigInt, 0, "Id"))
            Return O_Delcomm
        Catch ex As Exception
            Dim S_ErrorDescripcion As String = (String.Format("Error en : {0} ", ex.Message))
            Console.WriteLine(S_ErrorDescripcion)
            Throw New Exception(S_ErrorDescripcion)
        End Try
    End Function
End Class
End Namespace
