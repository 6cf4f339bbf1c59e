Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes

    <Serializable>
    Public Class CLS_PERMISOS

        ''' <summary>
        ''' The upper bound of 100 gives 101 flags, indices 0 to 100, one per permission id. The
        ''' save methods and SaveMenuOptionPermission write only 0 to 99, so a flag at 100 lives
        ''' only in memory, while Copy carries all 101.
        ''' </summary>
        Private _PERMIT(100) As Boolean
        Private _SISTEMA As String
        Private _IDSIST As Integer

        ''' <summary>
        ''' Default property, so p(i) works the same as p.P(i). Indices outside 0 to 100 throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Property P(ByVal Index As Integer) As Boolean
            Get
                Return Me._PERMIT(Index)
            End Get
            Set(value As Boolean)
                Me._PERMIT(Index) = value
            End Set
        End Property

        Property Sistema() As String
            Get
                Return Me._SISTEMA
            End Get
            Set(value As String)
                Me._SISTEMA = value
            End Set
        End Property

        ''' <summary>
        ''' The system set here stays on the object after the call.
        ''' </summary>
        Overloads Function Save(ByVal UserID As Integer, ByVal cSistema As String) As Integer
            Me._SISTEMA = cSistema
            Return Save(UserID)
        End Function

        ''' <summary>
        ''' Replaces the user's rows for this system: all existing rows for the pair are deleted,
        ''' then one row is inserted for each flag that is True. Sistema is written into the SQL
        ''' unquoted, so it must hold the numeric system id as text. On any error a message box is
        ''' shown and 0 is returned, so 0 does not tell a failure apart from a save that deleted
        ''' nothing and set nothing.
        ''' </summary>
        Overloads Function Save(ByVal UserID As Integer) As Integer

            Try

                ' Borramos los permisos Anteriores
                Dim n = SqlHelper.ExecuteNonQuery("DELETE FROM SEG_PERMISOS_USUARIO " &
                                                    "WHERE ID_SIST = " & Sistema &
                                                     " AND ID_USUA = " & UserID.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
                For i As Integer = 0 To 99
                    If Me.P(i) Then

                        Dim k = SqlHelper.ExecuteNonQuery("INSERT INTO SEG_PERMISOS_USUARIO " &
                                 "(ID_USUA,ID_SIST,ID_PERM) " &
                                 "VALUES(" & UserID.ToString() & "," & Sistema & "," & i.ToString() & ")", [GLOBAL].CONFIG.CONN_STRING_PASS)
                        ' Each insert overwrites n with its own row count. The result is therefore
                        ' 1 when any flag is set, and the number of deleted rows when none is.
                        ' Example: with 5 old rows and no flags set it returns 5; with 5 old rows
                        ' and flags 3 and 8 set it returns 1.
                        n = k
                    End If
                Next

                Return n

            Catch ex As Exception
                MessageBox.Show("Error al guardar los permisos." & vbNewLine & ex.Message)
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Deletes the user's rows for every system, not just Sistema. On error a message box is
        ''' shown and the function ends without Return, so it yields the default 0.
        ''' </summary>
        Public Function DeleteByUser(ByVal UserId As Integer) As Integer

            Try

                Dim n = SqlHelper.ExecuteNonQuery("DELETE FROM SEG_PERMISOS_USUARIO " &
                                                    "WHERE ID_USUA = " & UserId.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
                Return n

            Catch ex As Exception
                MessageBox.Show("Error al borrar los permisos del usuario." & vbNewLine & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Same replace-then-insert rule and return value as Save, for the position rows of
        ''' Sistema.
        ''' </summary>
        Public Function SetPermisosPuesto_(ByVal PuestoID As Integer) As Integer
            Try
                Dim n = SqlHelper.ExecuteNonQuery(("DELETE FROM SEG_PERMISOS_PUES " & "WHERE ID_SIST = " & Me.Sistema) + " AND ID_PUES = " & PuestoID.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
                Dim i As Integer
                For i = 0 To 99
                    If Me.P(i) Then
                        Dim k As Integer = SqlHelper.ExecuteNonQuery(((("INSERT INTO SEG_PERMISOS_PUES " & "(ID_PUES,ID_SIST,ID_PERM) " & "VALUES(") + PuestoID.ToString() & ",") + Me.Sistema & ",") + i.ToString() & ")", [GLOBAL].CONFIG.CONN_STRING_PASS)
                        n = k
                    End If
                Next i
                Return n
            Catch ex As Exception
                MessageBox.Show("Error al guardar los permisos." & vbNewLine + ex.Message)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Same replace-then-insert rule and return value as Save, for the group rows of Sistema.
        ''' </summary>
        Public Function SetPermGroup_(ByVal GroupID As Integer) As Integer
            Try
                Dim n = SqlHelper.ExecuteNonQuery(("DELETE FROM SEG_PERMISOS_GRUPO " & "WHERE ID_SIST = " & Me.Sistema) + " AND ID_GROU = " & GroupID.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
                Dim i As Integer
                For i = 0 To 99
                    If Me.P(i) Then
                        Dim k As Integer = SqlHelper.ExecuteNonQuery(((("INSERT INTO SEG_PERMISOS_GRUPO " & "(ID_GROU,ID_SIST,ID_PERM) " & "VALUES(") + GroupID.ToString() & ",") + Me.Sistema & ",") + i.ToString() & ")", [GLOBAL].CONFIG.CONN_STRING_PASS)
                        n = k
                    End If
                Next i
                Return n
            Catch ex As Exception
                MessageBox.Show("Error al guardar los permisos." & vbNewLine + ex.Message)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Returns a new object with the same Sistema and all 101 flags. _IDSIST is not carried
        ''' over and stays 0. Returns Nothing only if an error occurs.
        ''' </summary>
        Public Function Copy() As CLS_PERMISOS
            Dim result As CLS_PERMISOS = Nothing
            Try
                Dim Pr_ As New CLS_PERMISOS
                Pr_.Sistema = Me.Sistema
                Dim i As Integer
                For i = 0 To 100
                    Pr_.P(i) = Me.P(i)
                Next i
                result = Pr_
            Catch ex As Exception
                MessageBox.Show("Error al copiar los permisos." + vbNewLine + ex.Message)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Same as Save, but against the given connection string; Sistema is taken from the object
        ''' as it stands.
        ''' </summary>
        Overloads Function SavePermisos(ByVal UserID As Integer, ByVal ConexionStringsP As String) As Integer
            Try
                Dim n = SqlHelper.ExecuteNonQuery(("DELETE FROM SEG_PERMISOS_USUARIO " & "WHERE ID_SIST = " & Me.Sistema) + " AND ID_USUA = " & UserID.ToString(), ConexionStringsP)
                Dim i As Integer
                For i = 0 To 99
                    If Me.P(i) Then
                        Dim k As Integer = SqlHelper.ExecuteNonQuery(((("INSERT INTO SEG_PERMISOS_USUARIO " & "(ID_USUA,ID_SIST,ID_PERM) " & "VALUES(") + UserID.ToString() & ",") + Me.Sistema & ",") + i.ToString() & ")", ConexionStringsP)
                        n = k
                    End If
                Next i
                Return n
            Catch ex As Exception
                MessageBox.Show("Error al guardar los permisos." & vbNewLine + ex.Message)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' An id outside 0 to 100 returns False instead of throwing.
        ''' </summary>
        Public Function HasPermission(ByVal Permission As Integer) As Boolean
            Try
                Return Me.P(Permission)
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Inserta los permisos personalizados basados en la opcion del menu y el grupo del usuario
        ''' </summary>
        ''' <param name="OptionKey">Llave de la opcion de menu</param>
        ''' <param name="GroupCode">Código del grupo</param>
        ''' <returns>Numero de filas afectadas</returns>
        Public Function SaveMenuOptionPermission(ByVal OptionKey As String, ByVal GroupCode As String) As Integer
            ' All deletes and inserts go as one batch in a single call, and the return is the row
            ' count reported for that batch. Errors come back as a new Exception carrying only the
            ' original message.
            Try
                ' CInt requires Sistema to hold the numeric system id; non-numeric text throws and
                ' is rethrown as above. A blank key saves nothing and returns 0.
                Dim claveSistema As String = CLS_SISTEMA.GetClaveSistema(CInt(Sistema))
                'Sin clave de sistema no se graba nada
                If String.IsNullOrWhiteSpace(claveSistema) Then
                    Return 0
                End If
                Dim sql As New StringBuilder()
                ' Clears the option link and the permission rows of this group before the new ones
                ' are inserted.
                sql.AppendFormat("delete from USUARIO_MENU_OPCION where OPCION_KEY = '{0}' and GRUPO = '{1}'{2}", SqlStr(OptionKey), SqlStr(GroupCode), Environment.NewLine)
                sql.AppendFormat("delete from USUARIO_MENU_OPCION_PERMISO where GRUPO='{0}' and PERMISO_GRUPO='{1}'{2}", SqlStr(GroupCode), SqlStr(claveSistema), Environment.NewLine)
                ' Links the option to the group; GetMenuOptionGroups reads these links.
                sql.AppendFormat("insert into USUARIO_MENU_OPCION (OPCION_KEY, GRUPO) values ('{0}', '{1}'){2}", SqlStr(OptionKey), SqlStr(GroupCode), Environment.NewLine)
                Dim sqlOpcionPermiso As New StringBuilder()
                For i As Integer = 0 To 99
                    If Me.P(i) Then
                        ' UNION goes only between SELECTs, never before the first. Example: flags
                        ' 2 and 7 give "SELECT ... '2' PERMISO UNION SELECT ... '7' PERMISO".
                        If Not String.IsNullOrWhiteSpace(sqlOpcionPermiso.ToString()) Then
                            sqlOpcionPermiso.AppendFormat("UNION{0}", Environment.NewLine)
                        End If
                        sqlOpcionPermiso.AppendFormat("SELECT '{0}' GRUPO, '{1}' PERMISO_GRUPO, '{2}' PERMISO ", SqlStr(GroupCode), SqlStr(claveSistema), i.ToString())
                    End If
                Next i
                ' With no flag set, the INSERT header is left out, because INSERT ... SELECT with
                ' no SELECT would not parse. The two deletes and the option link still run, so
                ' saving an empty set clears the overrides.
                If Not String.IsNullOrWhiteSpace(sqlOpcionPermiso.ToString()) Then
                    sql.AppendLine("insert into USUARIO_MENU_OPCION_PERMISO (GRUPO, PERMISO_GRUPO, PERMISO)")
                    sql.Append(sqlOpcionPermiso.ToString())
                End If
                Return SqlHelper.ExecuteNonQuery(sql.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron grabar los permisos del usuario. {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' On error a message box is shown and Nothing is returned.
        ''' </summary>
        Public Shared Function GetPermitById_(ByVal PermitId As Integer, ByVal nIDSIST As Integer) As DataTable
            Dim Dt As DataTable = Nothing
            Try
                Dt = SqlHelper.ExecuteDatatable("SELECT USUA.LOGI_USUA,NOMB_USUA,APEP_USUA,APEM_USUA FROM SEG_USUARIO USUA INNER JOIN " & "SEG_PERMISOS_USUARIO PERM ON PERM.ID_USUA = USUA.ID_USUA WHERE PERM.ID_SIST = " + nIDSIST.ToString() + " AND PERM.ID_PERM = " & PermitId, [GLOBAL].CONFIG.CONN_STRING_PASS)
            Catch ex As Exception
                MessageBox.Show("Error al inicializar." + vbNewLine + ex.Message)
            End Try
            Return Dt
        End Function

        Public Shared Function GetAllPermisosBySystem_(ByVal nIDSIST As Integer) As DataTable
            Return SqlHelper.ExecuteDatatable("SELECT USUA.LOGI_USUA,NOMB_USUA,APEP_USUA,APEM_USUA FROM SEG_USUARIO USUA INNER JOIN " & "SEG_PERMISOS_USUARIO PERM ON PERM.ID_USUA = USUA.ID_USUA WHERE PERM.ID_SIST = " + nIDSIST.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        ''' <summary>
        ''' One row per stored permission, so a system id repeats once for each permission the user
        ''' has in it.
        ''' </summary>
        Public Shared Function GetAllPermisosByUser_(ByVal nIDUSER As Integer) As DataTable
            Return SqlHelper.ExecuteDatatable("SELECT PERM.ID_SIST FROM SEG_PERMISOS_USUARIO PERM WHERE PERM.ID_USUA = " + nIDUSER.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        ''' <summary>
        ''' Merges user, position and group flags into one object. ReadPermissions only ever sets
        ''' flags to True, so a later source can add a flag but never remove one. A query that fails
        ''' is swallowed inside ReadPermissions, and its source simply adds nothing.
        ''' </summary>
        Public Shared Function GetAllPerms_(ByVal nIDSIST As Integer, ByVal nIDUSER As Integer, ByVal PositionId As Integer, ByVal GroupId As Integer) As CLS_PERMISOS
            Dim Pr_ As New CLS_PERMISOS()
            ' Permisos del usuario
            ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_USUARIO WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_USUA = " + nIDUSER.ToString(), nIDSIST, Pr_)
            ' Permisos por puesto
            ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_PUES WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_PUES = " & PositionId, nIDSIST, Pr_)
            ' Permisos por grupo
            Dim groups = CLS_GROUP.GroupsIdsByUserId(nIDUSER)
            ' A Nothing group list skips the group step; the user and position flags are kept.
            If groups IsNot Nothing Then
                For Each grpId In groups
                    ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_GRUPO WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_GROU = " & grpId, nIDSIST, Pr_)
                Next
            End If
            ' Retornar todos los permisos
            Return Pr_
        End Function
        Public Shared Function GetPermisosByUserAndSystem_(ByVal nIDSIST As Integer, ByVal nIDUSER As Integer) As CLS_PERMISOS
            Return ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_USUARIO WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_USUA = " + nIDUSER.ToString(), nIDSIST)
        End Function
        Public Shared Function GetPermisosByPuestoAndSystem_(ByVal nIDSIST As Integer, ByVal nID_PUES As Integer) As CLS_PERMISOS
            Return ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_PUES WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_PUES = " + nID_PUES.ToString(), nIDSIST)
        End Function
        ''' <summary>
        ''' Obtiene los permisos de un sistema por grupo de usuario
        ''' </summary>
        ''' <param name="nIDSIST">Id del sistema</param>
        ''' <param name="GroupId">Id del grupo</param>
        ''' <returns>Clase con los permisos</returns>
        Public Shared Function GetPermByGroupAndSystem_(ByVal nIDSIST As Integer, ByVal GroupId As Integer) As CLS_PERMISOS
            Return ReadPermissions("SELECT ID_PERM FROM SEG_PERMISOS_GRUPO WHERE ID_SIST = " + nIDSIST.ToString() + " AND ID_GROU = " + GroupId.ToString(), nIDSIST)
        End Function
        ''' <summary>
        ''' Unlike the Sub overload, errors propagate: a failed query or an ID_PERM outside 0 to 100
        ''' throws to the caller. Only Sistema is set; _IDSIST stays 0.
        ''' </summary>
        Private Shared Function ReadPermissions(ByVal sSQL As String, ByVal nIDSIST As Integer) As CLS_PERMISOS
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
            Dim tmp As New CLS_PERMISOS
            tmp.Sistema = nIDSIST
            If dt IsNot Nothing Then
                For Each r As DataRow In dt.Rows
                    tmp(CInt(r("ID_PERM"))) = True
                Next
            End If
            Return tmp
        End Function
        ''' <summary>
        ''' Adds to an existing object instead of creating one. Every error is swallowed, including
        ''' an ID_PERM above 100, and flags set from rows before the failing one stay set. Sistema
        ''' is assigned only after the query succeeds.
        ''' </summary>
        Private Shared Sub ReadPermissions(ByVal sSQL As String, ByVal nIDSIST As Integer, ByRef Pr_ As Classes.CLS_PERMISOS)
            Try
                Dim Dt As DataTable = SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
                Dim R As DataRow
                Pr_.Sistema = nIDSIST
                If Dt IsNot Nothing Then
                    For Each R In Dt.Rows
                        Pr_(CInt(R("ID_PERM"))) = True
                    Next
                End If

            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Obtiene todos los permisos del usuario actualmente logeado agrupados
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetGlobalPermissions(ByVal SystemCode As String) As CLS_PERMISOS
            Return GetGlobalPermissions([GLOBAL].gUsuario.Login, SystemCode, Nothing, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario actualmente logeado agrupados (considerando los permisos de una opción específica)
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="OptionKey">LLave de la opción de menú (nombre de formulario)</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetGlobalPermissions(ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
            Return GetGlobalPermissions([GLOBAL].gUsuario.Login, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario agrupados (considerando los permisos de una opción específica)
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="OptionKey">LLave de la opción de menú (nombre de formulario)</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetGlobalPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
            Return GetGlobalPermissions(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario agrupados
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetGlobalPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As CLS_PERMISOS
            ' When the option has overrides for this user, they replace the user, group and
            ' position permissions rather than adding to them. A blank OptionKey skips the
            ' override check without querying. The result is never Nothing, so callers can index
            ' it directly.
            Dim pr_ As CLS_PERMISOS
            If Not String.IsNullOrWhiteSpace(OptionKey) AndAlso UseMenuOptionPermissions(UserLogin, OptionKey, PassConnectionString) Then
                pr_ = GetMenuOptionPermissions(UserLogin, SystemCode, OptionKey, PassConnectionString)
            Else
                pr_ = GetPermissions(UserLogin, SystemCode, PassConnectionString)
            End If
            If pr_ Is Nothing Then
                pr_ = New CLS_PERMISOS
            End If
            Return pr_
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario actualmente logeado
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetPermissions(ByVal SystemCode As String) As CLS_PERMISOS
            Return GetPermissions([GLOBAL].gUsuario.Login, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetPermissions(ByVal UserLogin As String, ByVal SystemCode As String) As CLS_PERMISOS
            Return GetPermissions(UserLogin, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As CLS_PERMISOS
            ' An unknown system code (id 0 or less) returns an empty set without running the
            ' permission query, and Sistema stays Nothing.
            Dim pr_ As New CLS_PERMISOS
            pr_._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
            If pr_._IDSIST > 0 Then
                pr_._SISTEMA = CStr(pr_._IDSIST)
                Dim t As DataTable = CLS_PERMISOS.GetPermissionsTable(UserLogin, SystemCode, PassConnectionString)
                If t IsNot Nothing Then
                    For Each r As DataRow In t.Rows
                        ' Rows only ever set flags; a permission with no row stays False.
                        pr_(CInt(r("ID_PERM"))) = CBool(r("Tiene"))
                    Next
                End If
            End If
            Return pr_
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario actualmente logeado en una DataTable
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetPermissionsTable(ByVal SystemCode As String) As DataTable
            Return GetPermissionsTable([GLOBAL].gUsuario.Login, SystemCode)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario en una DataTable
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String) As DataTable
            Return GetPermissionsTable(UserLogin, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene todos los permisos del usuario en una DataTable
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As DataTable
            ' Collects ids into #tmp from three sources: the user's own rows, the user's groups,
            ' and the position the user holds in this system. It then groups them, so a permission
            ' granted by several sources appears once. An unknown login or system code leaves the
            ' variables NULL, nothing matches and the table is empty.
            Dim sql As New StringBuilder("-- Permisos por Usuario -")
            sql.AppendLine()
            ' Drops a #tmp left on the same connection, since SELECT INTO fails when the table
            ' already exists.
            sql.AppendLine("IF OBJECT_ID('TEMPDB..#tmp') IS NOT NULL DROP TABLE #tmp")
            ' The subquery must return at most one row, so LOGI_USUA has to be unique; SQL Server
            ' raises an error if two users share the login.
            sql.AppendFormat("DECLARE @ID_USUA BIGINT = (SELECT ID_USUA FROM SEG_USUARIO WHERE LOGI_USUA = '{0}'){1}", SqlStr(UserLogin), Environment.NewLine)
            sql.AppendLine("DECLARE @ID_SIST BIGINT")
            sql.AppendFormat("SET @ID_SIST = (SELECT ID_SIST FROM SEG_SISTEMA WHERE SIGL_SIST = '{0}'){1}", SqlStr(SystemCode), Environment.NewLine)
            sql.AppendLine("SELECT ID_PERM INTO #tmp FROM SEG_PERMISOS_USUARIO WHERE ID_USUA = @ID_USUA AND ID_SIST = @ID_SIST")
            sql.AppendLine("INSERT INTO #tmp")
            sql.AppendLine("SELECT PERA.ID_PERM FROM SEG_PERMISOS_GRUPO PERA INNER JOIN SEG_USUARIO_GRUPO GRU ON PERA.ID_GROU = GRU.ID_GROU WHERE GRU.ID_USUA = @ID_USUA AND PERA.ID_SIST = @ID_SIST")
            sql.AppendLine("INSERT INTO #tmp")
            ' The position comes from SEG_USUA_SIST for this system, not from a caller argument as
            ' in GetAllPerms_.
            sql.AppendLine("SELECT PERP.ID_PERM FROM SEG_PERMISOS_PUES PERP INNER JOIN SEG_USUA_SIST SIS ON SIS.id_puesto = PERP.ID_PUES AND SIS.id_sist = PERP.ID_SIST WHERE SIS.ID_USUA = @ID_USUA AND PERP.ID_SIST = @ID_SIST")
            sql.AppendLine("-- Permisos Finales -")
            ' Every non-null ID_PERM gets Tiene = 1, so callers treat each returned row as
            ' granted.
            sql.AppendLine("SELECT ID_PERM, MIN(CASE WHEN ID_PERM IS NULL THEN 0 ELSE 1 END) Tiene FROM #tmp GROUP BY ID_PERM")
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql.ToString(), PassConnectionString)
            Return dt
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario actualmente logeado
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetMenuOptionPermissions(ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
            Return GetMenuOptionPermissions([GLOBAL].gUsuario.Login, SystemCode, OptionKey)
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetMenuOptionPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
            Return GetMenuOptionPermissions(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Objeto de permisos</returns>
        Public Shared Function GetMenuOptionPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As CLS_PERMISOS
            Dim pr_ As New CLS_PERMISOS
            pr_._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
            If pr_._IDSIST > 0 Then
                pr_._SISTEMA = CStr(pr_._IDSIST)
                Dim t As DataTable = CType(CLS_PERMISOS.GetMenuOptionPermissionsTable(UserLogin, SystemCode, OptionKey, PassConnectionString), DataTable)
                If t IsNot Nothing Then
                    For Each r As DataRow In t.Rows
                        pr_(CInt(r("ID_PERM"))) = CBool(r("Tiene"))
                    Next
                End If
            End If
            Return pr_
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario actualmente logeado
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetMenuOptionPermissionsTable(ByVal SystemCode As String, ByVal OptionKey As String)
            Return GetMenuOptionPermissionsTable([GLOBAL].gUsuario.Login, SystemCode, OptionKey)
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetMenuOptionPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String)
            Return GetMenuOptionPermissionsTable(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene Los permisos por Opción de menú del usuario
        ''' </summary>
        ''' <param name="SystemCode">Código del sistema</param>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="OptionKey">Llave de la opción de menú</param>
        ''' <returns>Tabla de permisos</returns>
        Public Shared Function GetMenuOptionPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String)
            ' @PERMITE is 1 when any row exists for the option key, whoever it belongs to. The
            ' rows returned are those whose GRUPO equals the user id and whose PERMISO_GRUPO
            ' equals the system id. PERMISO is cast to BIGINT, so a non-numeric value fails the
            ' query, and the error is rethrown with its message only.
            Try
                Dim sql As New StringBuilder
                ' SQL Server cuts a longer value to the declared VARCHAR length on assignment.
                ' Logins over 50 characters and keys over 150 are therefore compared in truncated
                ' form.
                sql.AppendLine(String.Format("DECLARE @pUsuario VARCHAR(50) = '{0}'", SqlStr(UserLogin)))
                sql.AppendLine(String.Format("DECLARE @pSistema VARCHAR(50) = '{0}'", SqlStr(SystemCode)))
                sql.AppendLine(String.Format("DECLARE @pOpcionKey VARCHAR(150) = '{0}'", SqlStr(OptionKey)))
                sql.AppendLine("-- Permisos por Usuario -")
                sql.AppendLine("DECLARE @ID_USUA BIGINT = (SELECT ID_USUA FROM SEG_USUARIO WHERE LOGI_USUA = @pUsuario)")
                sql.AppendLine("DECLARE @PERMITE BIT = (SELECT CASE WHEN EXISTS(SELECT PERMISO FROM USUARIO_MENU_OPCION_PERMISO perm WHERE perm.OPCION_KEY = @pOpcionKey) THEN 1 ELSE 0 END)")
                sql.AppendLine("DECLARE @ID_SIST_RET INT = (SELECT ID_SIST FROM SEG_SISTEMA WHERE SIGL_SIST = @pSistema)")
                sql.AppendLine("-- Permisos por Opción de Menú -")
                sql.AppendLine("SELECT ID_PERM,MAX(Tiene) Tiene FROM (")
                sql.AppendLine("  SELECT DISTINCT CAST(PERMISO AS BIGINT) ID_PERM, 1 Tiene FROM USUARIO_MENU_OPCION_PERMISO urgrp ")
                sql.AppendLine("      WHERE urgrp.GRUPO = @ID_USUA  AND urgrp.PERMISO_GRUPO = @ID_SIST_RET AND urgrp.OPCION_KEY = @pOpcionKey")
                sql.AppendLine("AND @PERMITE = 1")
                ' Tiene is always 1 here, so the outer filter keeps every grouped id.
                sql.AppendLine(") t WHERE Tiene=1")
                sql.AppendLine("GROUP BY ID_PERM")
                Return SqlHelper.ExecuteDatatable(sql.ToString(), PassConnectionString)
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron obtener los permisos específicos del usuario. {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Obtiene los permisos por Grupo de Opción de Menú
        ''' </summary>
        ''' <param name="GroupCode">Código de Grupo de Permisos</param>
        ''' <param name="SystemCode">Código del Sistema</param>
        ''' <returns>Clase con los permisos</returns>
        Public Shared Function GetMenuOptionGroupPermissions(ByVal GroupCode As String, ByVal SystemCode As String) As CLS_PERMISOS
            Return GetMenuOptionGroupPermissions(GroupCode, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene los permisos por Grupo de Opción de Menú
        ''' </summary>
        ''' <param name="GroupCode">Código de Grupo de Permisos</param>
        ''' <param name="SystemCode">Código del Sistema</param>
        ''' <returns>Clase con los permisos</returns>
        Public Shared Function GetMenuOptionGroupPermissions(ByVal GroupCode As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As CLS_PERMISOS
            Try
                Dim pr_ As New CLS_PERMISOS
                pr_._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
                If pr_._IDSIST > 0 Then
                    pr_._SISTEMA = CStr(pr_._IDSIST)
                    Dim sql As New StringBuilder()
                    ' Matches SISTEMA against the system code text, while the id only decides
                    ' whether to query at all. A PERMISO above 100 throws and is rethrown with its
                    ' message only.
                    sql.AppendFormat("SELECT PERMISO FROM USUARIO_MENU_PERMISOS WHERE OPCION_GRUPO = '{0}' AND SISTEMA = '{1}'", SqlStr(GroupCode), SqlStr(SystemCode))
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql.ToString, PassConnectionString)
                    If dt IsNot Nothing Then
                        For Each r As DataRow In dt.Rows
                            pr_(CInt(r("PERMISO"))) = True
                        Next
                    End If
                End If
                Return pr_
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron obtener los permisos por grupo de opción. {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Indica si se deben utilizar los permisos personalizados por opción de menú
        ''' </summary>
        ''' <param name="OptionKey">Código de la opción de menú</param>
        ''' <returns>True o False</returns>
        Public Shared Function UseMenuOptionPermissions(ByVal OptionKey As String) As Boolean
            Return UseMenuOptionPermissions([GLOBAL].gUsuario.Login, OptionKey)
        End Function
        ''' <summary>
        ''' Indica si se deben utilizar los permisos personalizados por opción de menú
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="OptionKey">Código de la opción de menú</param>
        ''' <returns>True o False</returns>
        ''' <remarks>No considera permisos por  default</remarks>
        Public Shared Function UseMenuOptionPermissions(ByVal UserLogin As String, ByVal OptionKey As String) As Boolean
            Return UseMenuOptionPermissions(UserLogin, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Indica si se deben utilizar los permisos personalizados por opción de menú
        ''' </summary>
        ''' <param name="UserLogin">Login del usuario</param>
        ''' <param name="OptionKey">Código de la opción de menú</param>
        ''' <returns>True o False</returns>
        ''' <remarks>No considera permisos por  default</remarks>
        Public Shared Function UseMenuOptionPermissions(ByVal UserLogin As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As Boolean
            ' Returns True only when the user has override rows for this option whose highest
            ' PERMISO converts to True. With no rows, ISNULL yields 0, which converts to False.
            Try
                Dim sql As New StringBuilder()
                sql.AppendLine(String.Format("DECLARE @pUsuario VARCHAR(50) = '{0}'", SqlStr(UserLogin)))
                sql.AppendLine(String.Format("DECLARE @pOpcionKey VARCHAR(150) = '{0}'", SqlStr(OptionKey)))
                sql.AppendLine("-- Permisos por Usuario -")
                sql.AppendLine("DECLARE @ID_USUA BIGINT = (SELECT ID_USUA FROM SEG_USUARIO WHERE LOGI_USUA = @pUsuario)")
                sql.AppendLine("DECLARE @PERMITE BIT = (SELECT CASE WHEN EXISTS(SELECT PERMISO FROM USUARIO_MENU_OPCION_PERMISO perm WHERE perm.OPCION_KEY = @pOpcionKey) THEN 1 ELSE 0 END)")
                sql.AppendLine("-- Total de permisos de USUARIO -")
                sql.AppendLine("SELECT ISNULL(MAX(u.PERMISO),0) Permiso FROM USUARIO_MENU_OPCION_PERMISO u")
                sql.AppendLine("LEFT JOIN USUARIO_MENU m ON m.Codigo = u.CODIGO_OPCION")
                sql.AppendLine("AND u.PERMISO_GRUPO = m.ID_SIST AND m.TipoMenu=7")
                sql.AppendLine("WHERE u.GRUPO = @ID_USUA")
                sql.AppendLine("AND u.OPCION_KEY = @pOpcionKey")
                sql.AppendLine("AND @PERMITE = 1")
                ' CBool of a database NULL would throw; the ISNULL in the query keeps the scalar
                ' from being NULL.
                Dim r As Boolean = CBool(SqlHelper.ExecuteScalar(sql.ToString(), PassConnectionString))
                Return r
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron determinar los permisos específicos del usuario. {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Obtiene los grupos de permisos de menú que tengan opciones vinculadas
        ''' </summary>
        ''' <param name="OptionKey">Nombre de la opción de menú (normalmente el nombre del formulario)</param>
        Public Shared Function GetMenuOptionGroups(ByVal OptionKey As String)
            Return GetMenuOptionGroups(OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Function
        ''' <summary>
        ''' Obtiene los grupos de permisos de menú que tengan opciones vinculadas
        ''' </summary>
        ''' <param name="OptionKey">Nombre de la opción de menú (normalmente el nombre del formulario)</param>
        Public Shared Function GetMenuOptionGroups(ByVal OptionKey As String, ByVal PassConnectionString As String)
            Try
                Dim sql As New StringBuilder()
                sql.AppendFormat("SELECT distinct opt.GRUPO FROM USUARIO_MENU_OPCION opt WHERE OPCION_KEY = '{0}'", SqlStr(OptionKey))
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql.ToString(), PassConnectionString)
                Return dt
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron obtener los grupos de la Opción de Menú. {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Retira todos los Grupos de opción vinculados a un Opción de Menú
        ''' </summary>
        ''' <param name="OptionKey">Nombre de la Opción de menú (normalmente el nombre del Formulario)</param>
        Public Shared Sub ClearMenuOptionGroups(ByVal OptionKey As String)
            ClearMenuOptionGroups(OptionKey, [GLOBAL].CONFIG.PassConnectionString)
        End Sub
        ''' <summary>
        ''' Retira todos los Grupos de opción vinculados a un Opción de Menú
        ''' </summary>
        ''' <param name="OptionKey">Nombre de la Opción de menú (normalmente el nombre del Formulario)</param>
        Public Shared Sub ClearMenuOptionGroups(ByVal OptionKey As String, ByVal PassConnectionString As String)
            Try
                SqlHelper.ExecuteDatatable(String.Format("delete from USUARIO_MENU_OPCION where OPCION_KEY='{0}'", SqlStr(OptionKey)), PassConnectionString)
            Catch ex As Exception
                Throw New Exception(String.Format("No se pudieron retirar los grupos de la opción de menú. {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Prepara un texto para ir entre comillas simples en una sentencia SQL
        ''' </summary>
        Private Shared Function SqlStr(ByVal value As String) As String
            ' Nothing becomes an empty string and each single quote is doubled, so "it's" becomes
            ' "it''s" and stays one literal.
            Return If(value, String.Empty).Replace("'", "''")
        End Function
    End Class

End Namespace
