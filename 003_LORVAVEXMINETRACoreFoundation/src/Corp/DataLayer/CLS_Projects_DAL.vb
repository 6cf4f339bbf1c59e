Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Corp.DataLayer
Public Class CLS_Projects_DAL

#Region "Methods"

    ''' <summary>
    ''' Search Projects information stored in DbMinetra database and return that information as DataTable object
    ''' </summary>
    ''' <param name="connectionString">ConnectionString to DbMinetra database</param>
    Public Shared Function GetProjects(Optional connectionString As String = Nothing) As DataTable
        Try
            Dim SQL As String = "SELECT Id, Prefijo, Descripcion, isnull(Aplica2Mensajes, 0) AS Aplica2Mensajes FROM CORP_Proyecto"
            Dim dt As New DataTable

            If Not String.IsNullOrEmpty(connectionString) Then
                dt = SqlHelper.ExecuteDatatable(SQL, connectionString)
            ElseIf [GLOBAL].ConnectionExistsDbMinetra Then
                dt = SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            End If

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener la lista de proyectos. {0}",
                                              ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Search Project information stored in corp_proyecto Table in DbMinetra for the passed parameter ProjectId
    ''' </summary>
    ''' <param name="ProjectId">Project identifier to be searched</param>
    Public Shared Function GetProject(ProjectId As Integer) As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT Id, Prefijo, Descripcion, isnull(Aplica2Mensajes, 0) AS Aplica2Mensajes FROM CORP_Proyecto WHERE Id=({0})", _
                                                                           ProjectId),
                                                             [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Return dt
                End If
            End If
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener el proyecto. {0}",
                                       ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Search a Project information in corp_proyecto Table
    ''' </summary>
    ''' <param name="ProjectId">Project identifier to be searched</param>
    ''' <param name="ConnectionString">Only database who has corp_proyecto table to get the information</param>
    Public Shared Function GetProject(ProjectId As Integer, ConnectionString As String) As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT Id, Prefijo, Descripcion, isnull(Aplica2Mensajes, 0) AS Aplica2Mensajes FROM CORP_Proyecto WHERE Id=({0})",
                                                                           ProjectId),
                                                             ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Return dt
                End If
            End If
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener el proyecto. {0}",
                                       ex.Message))
        End Try
    End Function

#End Region

End Class
End Namespace
