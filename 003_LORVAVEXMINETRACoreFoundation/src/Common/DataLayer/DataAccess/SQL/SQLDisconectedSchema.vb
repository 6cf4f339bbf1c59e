Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess

Namespace Common.DataLayer.DataAccess.SQL

    ''' <summary>
    ''' Clase que administra las consultas SQL en modo desconectado
    ''' </summary>
    Public Class SQLDisconectedSchema

        ''' <summary>
        '''  Convierte una consulta SQL con el interior de una <see cref="DataTable"/>.
        ''' </summary>
        ''' <param name="SelectStatement">Consulta SQL</param>
        ''' <param name="ConnectionString">Cadena de conexión al DataSource</param>
        Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String) As DataTable

            Dim Dt As DataTable

            Try

                If Not SelectStatement Is Nothing AndAlso SelectStatement.Trim <> String.Empty AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> String.Empty Then

                    Using cn As New SqlConnection(ConnectionString)

                    cn.Open()

                    Dim cmd As New SqlCommand(SelectStatement, cn)
                    Dim Dr As SqlDataReader = cmd.ExecuteReader
                    Dim DtSchema As DataTable = dr.GetSchemaTable
                    If DtSchema Is Nothing Then Throw New Exception("Error obtaining the DTSchema records")


                    If DtSchema.Rows.Count > 0 Then

                        Dt = New DataTable
                        For Each DrSchema As DataRow In DtSchema.Rows

                            Dt.Columns.Add(UniqueColumnName(Dt, DrSchema("ColumnName").ToString), Type.GetType(DrSchema("DataType").ToString))  'Set the DataType

                        Next

                    Else
                        Throw New Exception("Error obtaining the DTSchema records")
                    End If

                    While Dr.Read

                        Dim drNew As DataRow = Dt.NewRow
                        Dim objValues(dt.Columns.Count - 1) As Object
                        Dr.GetValues(objValues)
                        drNew.ItemArray = objValues

                        Dt.Rows.Add(drNew)

                    End While

                    Dr.Close()

                    cn.Close()
                    cn.Dispose()

                    Return Dt
                    End Using

                Else

                    Throw New Exception("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")

                End If

            Catch ex As Exception

                Dim Message As String = "Error leyendo la Base de Datos " & ex.Message

                Console.WriteLine(Message)

                Throw New Exception(Message)


            End Try


        End Function

        ''' <summary>
        '''  Convierte una consulta SQL con el interior de una <see cref="DataTable"/>.
        ''' </summary>
        ''' <param name="SelectStatement">Sentencia SQL</param>
        ''' <param name="ConnectionString">Cadena de conexión se la base de datos.</param>
        Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable

            Dim Dt As DataTable

            Try

                If Not SelectStatement Is Nothing AndAlso SelectStatement.Trim <> String.Empty AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> String.Empty Then

                    Using cn As New SqlConnection(ConnectionString)

                    cn.Open()


                    Dim cmd As New SqlCommand("SELECT COUNT(*)" & Mid(SelectStatement.Trim, InStr(SelectStatement.Trim.ToUpper, "FROM")), cn)
                    ProgressMaximum = cmd.ExecuteScalar
                    ProgressValue = 0

                    cmd = New SqlCommand(SelectStatement, cn)
                    Dim Dr As SqlDataReader = cmd.ExecuteReader
                    Dim DtSchema As DataTable = dr.GetSchemaTable
                    If DtSchema Is Nothing Then Throw New Exception("Error obtaining the DTSchema records")

                    If DtSchema.Rows.Count > 0 Then

                        Dt = New DataTable
                        For Each DrSchema As DataRow In DtSchema.Rows

                            Dt.Columns.Add(UniqueColumnName(Dt, DrSchema("ColumnName").ToString), Type.GetType(DrSchema("DataType").ToString))  'Set the DataType

                        Next

                    Else
                        Throw New Exception("Error obtaining the DTSchema records")
                    End If

                    While Dr.Read

                        Dim drNew As DataRow = Dt.NewRow
                        Dim objValues(dt.Columns.Count - 1) As Object
                        Dr.GetValues(objValues)
                        drNew.ItemArray = objValues

                        Dt.Rows.Add(drNew)

                        If ProgressValue < ProgressMaximum Then ProgressValue += 1

                    End While

                    Dr.Close()

                    cn.Close()
                    cn.Dispose()

                    Return Dt
                    End Using

                Else

                    Throw New Exception("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")

                End If

            Catch ex As Exception

                Dim Message As String = "Error leyendo la Base de Datos " & ex.Message

                Console.WriteLine(Message)

                Throw New Exception(Message)


            End Try


        End Function

        ' A name the query returns twice gets a number the second time: ProgramCode, ProgramCode2.
        Private Shared Function UniqueColumnName(ByVal Dt As DataTable, ByVal Name As String) As String
            Dim ColumnName As String = Name
            Dim ColumnIndex As Integer = 1
            While Dt.Columns.Contains(ColumnName)
                ColumnIndex += 1
                ColumnName = Name & ColumnIndex.ToString
            End While
            Return ColumnName
        End Function

        ''' <summary>
        ''' Alias para "defaultTimeout=30"
        ''' </summary>
        Public Shared Function ExecuteScalar(Query As String, Connectionstring As String) As Object
            Return ExecuteScalar(Query, Connectionstring, 30)
        End Function

        ''' <summary>
        ''' Ejecuta una consulta de sql que retorna el valor de la primer fila y primer columna del conjunto de resultados de la consulta
        ''' </summary>
        ''' <param name="Query">Consulta sql</param>
        ''' <returns>Valor de la primer columna de la primer fila del conjunto de resultados de la consulta</returns>
        ''' <exception cref="System.ArgumentException">Si la consulta es nula o vacia</exception>
        ''' <exception cref="System.Exception">si se presente algun problema al ejecutar la consulta</exception>
        Public Shared Function ExecuteScalar(Query As String, Connectionstring As String, CommandTimeout As Integer) As Object
            Dim Connection As SqlConnection = Nothing

            Try
                If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                    Connection = New SqlConnection(Connectionstring)
                    Connection.Open()

                    Using cmd As New SqlCommand(Query)
                        cmd.Connection = Connection
                        cmd.CommandTimeout = CommandTimeout

                        ExecuteScalar = cmd.ExecuteScalar
                    End Using

                Else
                    Throw New ArgumentException("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Error al ejecutar el scalar '{0}' en la base de datos. {1}", Query, ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            Finally
                If Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open Then
                    Connection.Close()
                    Connection.Dispose()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Ejecuta una consulta de sql para la actualizacion de datos ,insert,delete y alguna operacion con esquemas(Create table,drop table,stored procedure,etc)
        ''' </summary>
        ''' <param name="Query">Consulta a ejecutar</param>
        ''' <param name="Connectionstring">cadena de conexion a la base de datos a ejecutar</param>
        ''' <returns>numeros de filas afectadas, en caso de ser update o delete,-1 sino</returns>
        ''' <exception cref="System.ArgumentException">Si la consulta es nula o vacia</exception>
        ''' <exception cref="System.Exception">si se presente algun problema al ejecutar la consulta</exception>
        Public Shared Function ExecuteNonQuery(Query As String, Connectionstring As String) As Integer
            Dim Connection As SqlConnection = Nothing

            Try
                If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then
                    Connection = New SqlConnection(Connectionstring)
                    Connection.Open()

                    Using cmd As New SqlCommand(Query)
                        cmd.Connection = Connection

                        ExecuteNonQuery = cmd.ExecuteNonQuery
                    End Using

                Else
                    Throw New ArgumentException("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Error al ejecutar la instrucción sql en la base de datos. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            Finally
                If Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open Then
                    Connection.Close()
                    Connection.Dispose()
                End If
            End Try
        End Function

        ''' <summary>
        '''  Ejecuta una consulta de sql para la actualizacion de datos ,insert,delete y alguna operacion con esquemas(Create table,drop table,stored procedure,etc)
        ''' </summary>
        ''' <param name="Query">Consulta a ejecutar</param>
        ''' <param name="Connectionstring">cadena de conexion a la base de datos a ejecutar</param>
        ''' <param name="Timeout">Espera que debe hacer el servidor antes de generar un error</param>
        ''' <returns> numeros de filas afectadas, en caso de ser update o delete,-1 sino</returns>
        ''' <exception cref="System.ArgumentException">Si la consulta es nula o vacia</exception>
        ''' <exception cref="System.Exception">si se presente algun problema al ejecutar la consulta</exception>
        Public Shared Function ExecuteNonQuery(Query As String, Connectionstring As String, Timeout As Integer) As Integer
            Dim Connection As SqlConnection = Nothing

            Try
                If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then
                    Connection = New SqlConnection(Connectionstring)
                    Connection.Open()

                    Using cmd As New SqlCommand(Query)
                        cmd.Connection = Connection
                        cmd.CommandTimeout = Timeout

                        ExecuteNonQuery = cmd.ExecuteNonQuery
                    End Using

                Else
                    Throw New ArgumentException("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Error al ejecutar la instrucción sql en la base de datos. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            Finally
                If Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open Then
                    Connection.Close()
                    Connection.Dispose()
                End If
            End Try
        End Function

        Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ConnectionString As String) As DataTable

            Return GetTableFromStoredProcedure(SPName, Nothing, ConnectionString)

        End Function

        Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As DataTable

            Dim DTOutPut As DataTable
            Dim cn As SqlConnection = Nothing
            Dim cmd As SqlCommand
            Dim Dr As SqlDataReader = Nothing

            Try

                If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                    cn = New SqlConnection(ConnectionString)
                    cn.Open()

                    cmd = New SqlCommand(SPName, cn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandTimeout = 120

                    If Not ParameterValues Is Nothing Then
                        If ParameterValues.Count > 0 Then
                            For Each ParamName In ParameterValues.Keys

                                cmd.Parameters.AddWithValue(ParamName.ToString, ParameterValues(ParamName))

                            Next
                        End If
                    End If

                    Dr = cmd.ExecuteReader

                    Dim DtSchema As DataTable = dr.GetSchemaTable()

                    If Not DtSchema Is Nothing Then

                        If DtSchema.Rows.Count > 0 Then

                            DTOutPut = New DataTable
                            For Each DrSchema As DataRow In DtSchema.Rows

                                DTOutPut.Columns.Add(DrSchema("ColumnName").ToString, Type.GetType(DrSchema("DataType").ToString))

                            Next


                            While Dr.Read

                                Dim drNew As DataRow = DTOutPut.NewRow
                                Dim objValues(DTOutPut.Columns.Count - 1) As Object
                                dr.GetValues(objValues)
                                drNew.ItemArray = objValues

                                DTOutPut.Rows.Add(drNew)

                            End While

                            dr.Close()

                            cn.Close()
                            cn.Dispose()

                            Return DTOutPut

                        Else

                            Throw New Exception("Error obtaining the DTSchema records")

                        End If

                    Else

                        Throw New Exception("Error obtaining the DTSchema records")

                    End If

                Else

                    Throw New Exception("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")

                End If

            Catch ex As Exception
                Dim Message As String = "Error leyendo la Base de Datos " & ex.Message
                Console.WriteLine(message)
                Throw New Exception(Message)
            Finally
                If Dr IsNot Nothing Then Dr.Close()
                If cn IsNot Nothing Then cn.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Ejecuta un procedimiento y trae el resultado en el primer registro y primer columna
        ''' </summary>
        ''' <param name="SPName">Nombre del procedimiento almacenado</param>
        ''' <param name="ParameterValues">Valores para los parametros de entrada</param>
        ''' <param name="ConnectionString">Cadena de conexión</param>
        Public Shared Function ExecuteStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As Object

            ExecuteStoredProcedure = Nothing

            Dim cn As SqlConnection = Nothing

            Try
                If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                    cn = New SqlConnection(ConnectionString)
                    cn.Open()

                    Using cmd As New SqlCommand(SPName, cn)
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandTimeout = 90

                        If Not ParameterValues Is Nothing AndAlso ParameterValues.Count > 0 Then
                            For Each ParamName In ParameterValues.Keys

                                cmd.Parameters.AddWithValue(ParamName.ToString, ParameterValues(ParamName))

                            Next
                        End If

                        ExecuteStoredProcedure = cmd.ExecuteScalar
                    End Using

                    cn.Close()
                    cn.Dispose()

                Else

                    Throw New Exception("There was not possible to execute the query. Please, check the specified sql select statement and its connectionstring")

                End If

            Catch ex As Exception
                Dim msj As String = String.Format("Error al ejecutar el alamacendo procedure .{0}", ex.Message)
                Console.WriteLine(msj)
                Throw New Exception(msj)
            Finally
                If cn IsNot Nothing Then cn.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Funcion para verificar si existe un tabla en DB.
        ''' </summary>
        ''' <param name="Tablename">Nombre de la tabla a verificar</param>
        ''' <param name="ConnectionString">Cadena de conexión</param>
        Public Shared Function TableExists(ByVal Tablename As String, ByVal ConnectionString As String) As Boolean

            Try

                Dim SB As New StringBuilder

                SB.AppendFormat("SELECT COUNT(*) FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[{0}]') AND type in (N'U')", Replace(Tablename, "'", "''"))

                If CInt(SQLDisconectedSchema.ExecuteScalar(SB.ToString, ConnectionString)) > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Dim Message As String = "Error al verificar si existe la tabla en DB. " & ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

    End Class

End Namespace
