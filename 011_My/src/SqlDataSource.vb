' Builds SQL Server connections from an XML settings file whose path is given at construction, and
' prepares data adapters with generated insert, update and delete commands. Load reads the file,
' opens and closes the connection once as a test, and keeps it. LoadWithSelect reads the same file
' and hands a new connection to an adapter for a given query. CreateAdapter does the same for a
' connection the caller supplies. None of them throws; each reports through the ready flag and the
' last error message, so callers should check GetIsReady after each call.
Imports LORVAVEX.EVRERA

Public NotInheritable Class SqlDataSource

#Region "Variables Privadas"

    ''' <summary>
    ''' Set only by Load, and assigned before the test open, so it holds a connection even when that
    ''' open fails; Nothing until Load runs.
    ''' </summary>
    Private connect As SqlClient.SqlConnection
    Private adapta As SqlClient.SqlDataAdapter
    Private cmmbldr As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Overwritten by every loading method; _mensaje is never cleared on success, so GetLastError
    ''' can return an older failure's message.
    ''' </summary>
    Private _conectada As Boolean
    Private _mensaje As String
    Private direccion As String
    ''' <summary>
    ''' Created at construction and returned by GetCommand; no method here configures it.
    ''' </summary>
    Private cmm As New SqlClient.SqlCommand

#End Region

#Region "Constructor"
    Sub New(ByVal Direccion_ As String)
        direccion = Direccion_
    End Sub
#End Region

#Region "Funciones de acceso"

    Public Function GetConnection() As SqlClient.SqlConnection
        Return connect
    End Function
    Public Function GetAdapter() As SqlClient.SqlDataAdapter
        Return adapta
    End Function
    Public Function GetIsReady() As Boolean
        Return _conectada
    End Function

    Public Function GetLastError() As String
        Return _mensaje
    End Function
    Public Function GetCommand() As SqlClient.SqlCommand
        Return cmm
    End Function

#End Region

#Region "Conecta la BD,Leyendola del archivo"
    Public Sub Load()
        Try
            ' Cleared first so that an exception anywhere below leaves the flag false.
            _conectada = False

            If New IO.FileInfo(direccion).Exists Then
                Dim conx As New DataSet("Conexionx")
                ' Only the first row of one table in the file is read; a missing table or an empty
                ' one throws here or below and ends up in the Catch.
                conx.ReadXml(direccion)

                ' The connection string joins four values from that row with separators from
                ' ResourceStrings, and one value first goes through Funciones.Decodifica_.
                connect = New SqlClient.SqlConnection("Data source=" _
                                                        & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864124)) _
                                                        & ResourceStrings.a(287864099) _
                                                        & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864151)) _
                                                        & ResourceStrings.a(287864133) _
                                                        & Funciones.Decodifica_(CStr(conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864137)))) _
                                                        & ";Connect Timeout=" _
                                                        & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864169)))
                ' Opening and closing at once only checks that the server is reachable and that
                ' the settings are accepted; the connection is kept closed.
                connect.Open()
                connect.Close()
                _conectada = True
            Else
                _conectada = False
                _mensaje = "ERROR: Archivo no Encontrado"
            End If

        Catch ex As Exception
            _conectada = False
            _mensaje = ex.Message
        End Try
    End Sub
    Public Sub CreateAdapter(ByVal orden As String, ByVal connect As SqlClient.SqlConnection)
        Try
            adapta = New SqlClient.SqlDataAdapter(orden, connect)
            ' The Get*Command calls read the select's schema, so a bad query or one with no key
            ' column fails here and is reported through the Catch.
            cmmbldr = New SqlClient.SqlCommandBuilder(adapta)
            adapta.UpdateCommand = cmmbldr.GetUpdateCommand
            adapta.InsertCommand = cmmbldr.GetInsertCommand
            adapta.DeleteCommand = cmmbldr.GetDeleteCommand
            ' Set true even if Load never ran, since only the given connection matters here.
            _conectada = True

        Catch ex As Exception
            _conectada = False
            _mensaje = ex.Message
        End Try
    End Sub
    Public Sub LoadWithSelect(ByVal orden As String)
        Try
            _conectada = False

            If New IO.FileInfo(direccion).Exists Then
                Dim conx As New DataSet("Conexionx")
                conx.ReadXml(direccion)

                ' Built from the same settings as in Load but not opened, and never stored in
                ' connect; after this, it can be reached only through the adapter.
                Dim conexion As SqlClient.SqlConnection = New SqlClient.SqlConnection("Data source=" _
                                                              & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864124)) _
                                                              & ResourceStrings.a(287864099) _
                                                              & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864151)) _
                                                              & ResourceStrings.a(287864133) _
                                                              & Funciones.Decodifica_(CStr(conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864137)))) _
                                                              & ";Connect Timeout=" _
                                                              & conx.Tables(ResourceStrings.a(287864079)).Rows(0).Item(ResourceStrings.a(287864169)))
                adapta = New SqlClient.SqlDataAdapter(orden, conexion)
                cmmbldr = New SqlClient.SqlCommandBuilder(adapta)
                adapta.UpdateCommand = cmmbldr.GetUpdateCommand
                adapta.InsertCommand = cmmbldr.GetInsertCommand
                adapta.DeleteCommand = cmmbldr.GetDeleteCommand
                _conectada = True
            Else
                _conectada = False
                _mensaje = "ERROR: Archivo no Encontrado"
            End If

        Catch ex As Exception
            _conectada = False
            _mensaje = ex.Message
        End Try
    End Sub
#End Region

End Class
