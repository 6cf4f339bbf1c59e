' Builds SQL Server connections and data adapters from an XML settings file, whose path is either
' passed in or formed from the current directory. LoadConnection and InitializeAdapter each read
' the first row of one table in that file and build a connection string from it, while
' CreateAdapter uses a connection the caller supplies. All three report their outcome through the
' ready flag and error message instead of throwing, so callers should check IsReady after each
' call. The error message is never cleared on success, so it may still hold an earlier failure.
Imports System.Data.SqlClient
Imports System.IO
Imports LORVAVEX.EVRERA

Public NotInheritable Class DatabaseHelper
    Private m_ready As Boolean
    Private m_errorMessage As String
    Private m_configPath As String
    Private m_connection As SqlConnection
    Private m_adapter As SqlDataAdapter
    Private m_commandBuilder As SqlCommandBuilder

    Public Sub New(ByVal configPath As String)
        m_configPath = configPath
    End Sub

    Public Sub New()
        ' The default path depends on the process's current directory when the object is created,
        ' not when the file is later read.
        m_configPath = Environment.CurrentDirectory & StringResources.a(-439602645)
    End Sub

    Public Function GetConnection() As SqlConnection
        Return m_connection
    End Function

    Public Function GetDataAdapter() As SqlDataAdapter
        Return m_adapter
    End Function

    Public Function IsReady() As Boolean
        Return m_ready
    End Function

    Public Function GetErrorMessage() As String
        Return m_errorMessage
    End Function

    Public Function GetCommand() As SqlCommand
        Return m_command
    End Function

    Public Sub LoadConnection()
        Try
            m_ready = False
            ' A missing file marks the helper not ready without raising an exception.
            If Not New FileInfo(m_configPath).Exists Then
                m_ready = False
                m_errorMessage = StringResources.a(-439602510)
            Else
                Dim obj As DataSet = New DataSet(StringResources.a(-439602629))
                obj.ReadXml(m_configPath)
                ' Only row 0 is used, so a missing table or an empty table throws and ends in the
                ' catch block. One column value passes through Funciones.Decodifica_ before it is
                ' joined into the string.
                m_connection = New SqlConnection(StringResources.a(-439602638) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602665)) & StringResources.a(-439602584) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602564)) & StringResources.a(-439602610) & Funciones.Decodifica_(CStr(obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602622)))) & StringResources.a(-439602605) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602526)))
                ' Opening and then closing proves the settings work, and leaves the stored
                ' connection closed for callers to open.
                m_connection.Open()
                m_connection.Close()
                m_ready = True
            End If
        Catch ex As Exception
            m_ready = False
            m_errorMessage = ex.Message
        End Try
    End Sub

    Public Sub CreateAdapter(ByVal sql As String, ByVal connection As SqlConnection)
        Try
            m_adapter = New SqlDataAdapter(sql, connection)
            ' The builder derives the update, insert and delete commands from the select query. If
            ' the query returns no key column, the update and delete calls throw and ready becomes
            ' false.
            m_commandBuilder = New SqlCommandBuilder(m_adapter)
            m_adapter.UpdateCommand = m_commandBuilder.GetUpdateCommand()
            m_adapter.InsertCommand = m_commandBuilder.GetInsertCommand()
            m_adapter.DeleteCommand = m_commandBuilder.GetDeleteCommand()
            m_ready = True
        Catch ex As Exception
            m_ready = False
            m_errorMessage = ex.Message
        End Try
    End Sub

    Public Sub InitializeAdapter(ByVal sql As String)
        Try
            m_ready = False
            If Not New FileInfo(m_configPath).Exists Then
                m_ready = False
                m_errorMessage = StringResources.a(-439602510)
            Else
                Dim obj As DataSet = New DataSet(StringResources.a(-439602629))
                obj.ReadXml(m_configPath)
                ' This connection stays local and is not stored in m_connection, so GetConnection
                ' does not return it. It is reachable only through the adapter's commands.
                Dim connection As SqlConnection = New SqlConnection(StringResources.a(-439602638) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602665)) & StringResources.a(-439602584) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602564)) & StringResources.a(-439602610) & Funciones.Decodifica_(CStr(obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602622)))) & StringResources.a(-439602605) & obj.Tables(StringResources.a(-439602684)).Rows(0).Item(StringResources.a(-439602526)))
                m_adapter = New SqlDataAdapter(sql, connection)
                m_commandBuilder = New SqlCommandBuilder(m_adapter)
                m_adapter.UpdateCommand = m_commandBuilder.GetUpdateCommand()
                m_adapter.InsertCommand = m_commandBuilder.GetInsertCommand()
                m_adapter.DeleteCommand = m_commandBuilder.GetDeleteCommand()
                m_ready = True
            End If
        Catch ex As Exception
            m_ready = False
            m_errorMessage = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Created with each instance. This class never sets its text or connection before GetCommand
    ''' hands it out.
    ''' </summary>
    Dim m_command As SqlCommand = New SqlCommand()
End Class
