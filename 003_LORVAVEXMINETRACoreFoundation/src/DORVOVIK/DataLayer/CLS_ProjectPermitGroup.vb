' Reads group-level project permissions from the corporate database into Hashtables keyed by
' IdPermisoProyecto, each mapped to its Valor. One query reads a single group's rows. The other
' joins each project's groups through ProyectoGrupoPermisoProyecto and GrupoPermisoProyecto on
' CodigoPermiso. The constructor fills ConnectionString only when CONFIG_CORP exists and has a
' server name; otherwise it stays Nothing until a caller sets it.
Imports System.Collections
Imports System.Data
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace DORVOVIK.DataLayer
''' <summary>
''' Reads group-level project permissions through the DbMinetra connection string of CONFIG_CORP.
''' </summary>
Public Class CLS_ProjectPermitGroup

#Region "  Constructors  "
    Sub New()
        If [GLOBAL].CONFIG_CORP IsNot Nothing Then
            ' The test looks at DbMinetraServer, but the value assigned is
            ' DbMinetraConnectionString.
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG_CORP.DbMinetraServer) Then
                Me.ConnectionString = [GLOBAL].CONFIG_CORP.DbMinetraConnectionString
            End If
        End If

    End Sub
#End Region

#Region "  Properties  "
    'Cadena de conexión
    Private _ConnectionString As String
    Public Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property
#End Region


#Region "  Public Methods  "
    'Public Methods'

    Public Function GetProjectPermissions(GroupCode As String) As Hashtable
        Dim projectPermitions As New Hashtable
        ' A Nothing GroupCode is matched as an empty string, and quotes are doubled for the SQL
        ' literal.
        Dim dataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM GrupoPermisoProyecto AS p WHERE IdGrupoPermiso = '{0}'", If(GroupCode, String.Empty).Replace("'", "''")), Me.ConnectionString)
        If dataTable IsNot Nothing Then
            If dataTable.Rows.Count > 0 Then
                For Each row As DataRow In dataTable.Rows
                    ' A null Valor is stored as False. A repeated IdPermisoProyecto makes
                    ' Hashtable.Add throw, and this method has no Try, so the error propagates as
                    ' is.
                    projectPermitions.Add(row("IdPermisoProyecto"), If(Not IsDBNull(row("Valor")), row("Valor"), False))
                Next
            End If
        End If
        Return projectPermitions
    End Function

    ''' <summary>
    ''' Declared as returning Object, but the value is always the Hashtable built below.
    ''' </summary>
    Public Function GetPermissionsByProject(ProjectKey As String) As Object
        Dim projectPermitions As New Hashtable
        Try
            Dim Sql As String = Nothing
            ' Gathers the permission rows of every group linked to the project through
            ' CodigoPermiso.
            Sql = String.Format("SELECT GPP.IdGrupoPermiso, GPP.IdPermisoProyecto, GPP.Valor FROM ProyectoGrupoPermisoProyecto AS PGPP
INNER JOIN GrupoPermisoProyecto AS GPP ON PGPP.CodigoPermiso = GPP.CodigoPermiso
WHERE PGPP.CodigoProyecto = '{0}'", If(ProjectKey, String.Empty).Replace("'", "''"))

            Dim Dt = SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)

            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    For Each R As DataRow In Dt.Rows
                        ' When two linked groups carry the same IdPermisoProyecto, Add throws, and
                        ' the Catch rewraps it with the method's label. Permissions are therefore
                        ' not merged across groups.
                        projectPermitions.Add(R("IdPermisoProyecto"), If(Not IsDBNull(R("Valor")), R("Valor"), False))
                    Next
                End If
            End If
            Return projectPermitions
        Catch ex As Exception
            Throw New Exception(String.Format("ProyectoGrupoPermisoProyecto.GetPermissionsByProject() -> Error: {0}", ex.Message))
        End Try
    End Function

#End Region
End Class
End Namespace
