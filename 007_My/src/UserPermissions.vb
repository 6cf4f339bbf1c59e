' Saves and loads per-user permission states in the SGI_PERMISO table. SavePermissions takes the
' user's initials and walks the TreeView from its first root node. The private recursive routine
' upserts one row for each child node, using the node's Tag as the unit id and its checked state
' as 1 or 0, and then descends into that node. QueryTable returns every unit of SGI_UNIDAD_ACCION
' with that user's state. Errors are shown in a message box and are not rethrown.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL

Public NotInheritable Class UserPermissions
    Public Shared Sub SavePermissions(Usuario As CLS_USUARIO, ByVal ocntUAC As TreeView)
        Try
            Dim Ini As String
            Ini = Usuario.Iniciales
            ' Only descendants of the first root node get a row; the root itself is never written.
            ' An empty tree makes Nodes(0) throw, which the handler below reports.
            CopiaPermisosUsuarioRecursivo(Ini, ocntUAC.Nodes(0))
        Catch ex As Exception
            MessageBox.Show("Error al apliocar el usuario base: " + ex.Message)
        End Try
    End Sub

    Private Shared Sub CopiaPermisosUsuarioRecursivo(ByVal IniUsuarioBase As String, ByVal ocntNode As TreeNode)
        Dim ConexionClonacion As SqlConnection = Nothing
        Dim sqlComandoClonacion As SqlCommand = Nothing

        Try
            'Iniciamos la conexión
            ConexionClonacion = New SqlConnection(CONFIG.WelraviaConnectionString)
            ' Each recursion level opens its own connection while its parent's stays open, so a
            ' tree three levels deep holds three connections at once.
            ConexionClonacion.Open()

            ' Iniciamos el comando
            sqlComandoClonacion = New SqlCommand()
            sqlComandoClonacion.Connection = ConexionClonacion
            sqlComandoClonacion.CommandType = CommandType.Text

            For Each nodo As TreeNode In ocntNode.Nodes
                Dim sSql As String
                ' MERGE keyed on initials plus unit id makes this an upsert: saving again updates
                ' PER_ESTADO instead of adding a duplicate row.
                sSql = "MERGE INTO SGI_PERMISO AS orig" +
                    " USING (values(@Ini,@Uac,@Estado)) as copy (PER_USU_INI,PER_UACID,PER_ESTADO)" +
                    " ON orig.PER_USU_INI = copy.PER_USU_INI AND orig.PER_UACID=copy.PER_UACID" +
                    " WHEN MATCHED THEN UPDATE SET orig.PER_ESTADO = copy.PER_ESTADO WHEN  NOT MATCHED THEN INSERT (PER_USU_INI,PER_UACID,PER_ESTADO)VALUES(@Ini,@Uac,@Estado);"

                sqlComandoClonacion.CommandText = sSql
                ' The command is reused for every child, so without Clear the next AddWithValue
                ' would add a second @Ini.
                sqlComandoClonacion.Parameters.Clear()
                sqlComandoClonacion.Parameters.AddWithValue("@Ini", IniUsuarioBase.Trim())
                ' A node with no Tag throws here, and the catch skips the remaining siblings at
                ' this level.
                sqlComandoClonacion.Parameters.AddWithValue("@Uac", nodo.Tag.ToString)
                sqlComandoClonacion.Parameters.AddWithValue("@Estado", IIf(nodo.Checked, 1, 0))
                sqlComandoClonacion.ExecuteNonQuery()

                ' A failure inside this call is caught and shown there, so this loop still
                ' continues with the next sibling.
                CopiaPermisosUsuarioRecursivo(IniUsuarioBase, nodo)
            Next
        Catch ex As Exception
            MessageBox.Show("Error al obtener los datos: " + ex.Message)
        Finally
            If sqlComandoClonacion IsNot Nothing Then sqlComandoClonacion.Dispose()
            If ConexionClonacion IsNot Nothing Then
                ConexionClonacion.Close()
                ConexionClonacion.Dispose()
            End If
        End Try
    End Sub

    Public Shared Function QueryTable(ByVal sInicUsuario As String) As DataTable
        Dim Consulta As String
        Dim sqlPermionComando As SqlCommand = Nothing
        Dim Conexion As SqlConnection = Nothing
        Dim dtbDatos As New DataTable
        Dim dtaUserData As SqlDataAdapter

        Try
            ' Filtering the user in the ON clause keeps every unit; units with no stored
            ' permission come back with PER_ESTADO 0.
            Consulta = "SELECT ISNULL(PER_ESTADO, 0) AS PER_ESTADO, UAC_ID, UAC_GRUPO " +
                "FROM SGI_UNIDAD_ACCION LEFT JOIN SGI_PERMISO " +
                "ON UAC_ID = PER_UACID AND PER_USU_INI = @Ini"

            Conexion = New SqlConnection(CONFIG.WelraviaConnectionString)
            Conexion.Open()
            sqlPermionComando = New SqlCommand()
            sqlPermionComando.Connection = Conexion
            sqlPermionComando.CommandType = CommandType.Text
            sqlPermionComando.CommandText = Consulta
            sqlPermionComando.Parameters.AddWithValue("@Ini", sInicUsuario.Trim())

            dtaUserData = New SqlDataAdapter(sqlPermionComando)
            dtaUserData.Fill(dtbDatos)

            Return dtbDatos

        Catch ex As Exception
            MessageBox.Show("Error al obtener datos de permiso: " + ex.Message)
        Finally
            If sqlPermionComando IsNot Nothing Then sqlPermionComando.Dispose()
            If Conexion IsNot Nothing Then
                Conexion.Close()
                Conexion.Dispose()
            End If
        End Try
        ' Reached only after an error, so callers must handle Nothing.
        Return Nothing
    End Function

End Class
