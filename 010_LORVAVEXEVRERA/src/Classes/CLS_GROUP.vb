' Reads and writes user groups in two databases: one reached through
' [GLOBAL].CONFIG.CONN_STRING_PASS, the other through
' [GLOBAL].CONFIG_CORP.DbMinetraConnectionString. Insert and Update build stored-procedure calls
' as text from the inherited schedule fields (level, day range, hours, DIAS), then store
' permissions through m_PERMISOS under the group's id. SaveInDbMinetra and SaveInDbMinetraWS send
' the same fields to the second database or to a late-bound service object. On reads, the methods
' ending in an underscore pick a source from [GLOBAL].LoadFromDbMinetra. The row mappers then
' build a CLS_GROUP, filling defaults for null schedule columns and deriving seven day flags from
' DIAS. Errors are handled in three ways, depending on the method: a message box with 0 or
' Nothing, a wrapped rethrow, or silence.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes

    ''' <summary>
    ''' One group record: ID, Clave and Descripcion are declared here, while the schedule fields
    ''' (m_NIVEL, m_DIAINI, m_DIAFIN, m_HORAINI, m_HORAFIN, m_DIAS, the day flags, m_CreateDate) and
    ''' m_PERMISOS come from CLS_ELEMENTO.
    ''' </summary>
    Public Class CLS_GROUP
        Inherits CLS_ELEMENTO

        ''' <summary>
        ''' Database key of the group; Update and the permission step rely on it, and the readers
        ''' fill it from ID_GROUPS or ID_GROUP depending on the source.
        ''' </summary>
        Public Property ID() As Integer

        ''' <summary>
        ''' Code that identifies the group in procedure calls; Update and Delete(Code) locate the
        ''' group by this value.
        ''' </summary>
        Public Property Clave() As String

        Public Property Descripcion() As String

        Public Sub New()

            ' Every instance, including those built by the readers, gets its own permissions
            ' object, because Insert and Update call SetPermGroup_ on it without checking for
            ' Nothing.
            m_PERMISOS = New Classes.CLS_PERMISOS()

        End Sub

        ''' <summary>
        ''' Doubles each single quote so the value stays inside the quoted SQL literal it is pasted
        ''' into, for example O'Neil becomes O''Neil; every text value built into a statement here
        ''' goes through it, while numbers and formatted dates do not.
        ''' </summary>
        Private Shared Function EscapeSql(Value As String) As String

            Return Replace(Value, "'", "''")

        End Function

        ''' <summary>
        ''' Returns the new group code on success or 0 on any failure, after showing a message box,
        ''' so callers test for 0 rather than catching exceptions.
        ''' </summary>
        Public Overridable Function Insert() As Integer

            Dim NextCode As Integer

            Try

                ' Arguments are positional and must match the procedure's order: Clave,
                ' Descripcion, level, first day, last day, DIAS, start hour, end hour. Hours are
                ' sent as text with day first, then month, four-digit year and 24-hour time, so
                ' the server must read dates in that order.
                NextCode = CInt(SqlHelper.ExecuteScalar("SP_INSERTAR_GRUPO1 '" & EscapeSql(Me.Clave) & "', '" & EscapeSql(Me.Descripcion) & "', " & Me.m_NIVEL.ToString & ", " & Me.m_DIAINI.ToString & ", " & Me.m_DIAFIN.ToString & ", '" & EscapeSql(Me.m_DIAS) & "', '" & Format(Me.m_HORAINI, "dd/MM/yyyy HH:mm") & "', '" & Format(Me.m_HORAFIN, "dd/MM/yyyy HH:mm") & "'", [GLOBAL].CONFIG.CONN_STRING_PASS))

                ' Permissions are stored only after the insert has produced the new code; if this
                ' step throws, the group row already exists but the method still returns 0.
                Me.m_PERMISOS.SetPermGroup_(NextCode)

                Return NextCode

            Catch ex As Exception

                MessageBox.Show("Error al insertar o actualizar permisos: " & ex.Message)

                Return 0

            End Try

        End Function

        ''' <summary>
        ''' Calls the same procedure name as Insert, but on the second database, with three extra
        ''' trailing arguments: CreateDate down to seconds, ProjectId and License. It stores no
        ''' permissions, and it rethrows failures as a new exception, so callers must catch.
        ''' </summary>
        Public Overridable Function SaveInDbMinetra(ProjectId As Integer, License As String) As Integer

            Try

                Dim NextId As Integer = CInt(SqlHelper.ExecuteScalar("SP_INSERTAR_GRUPO1 '" & EscapeSql(Me.Clave) & "', '" & EscapeSql(Me.Descripcion) & "', " & Me.m_NIVEL.ToString & ", " & Me.m_DIAINI.ToString & ", " & Me.m_DIAFIN.ToString & ", '" & EscapeSql(Me.m_DIAS) & "', '" & Format(Me.m_HORAINI, "dd/MM/yyyy HH:mm") & "', '" & Format(Me.m_HORAFIN, "dd/MM/yyyy HH:mm") & "', '" & Me.CreateDate.ToString("dd/MM/yyyy HH:mm:ss") & "', " & ProjectId & ", '" & EscapeSql(License) & "'", [GLOBAL].CONFIG_CORP.DbMinetraConnectionString))

                Return NextId

            Catch ex As Exception

                Throw New Exception(String.Format("Error al insertar grupo: {0}", ex.Message))

            End Try

        End Function

        ''' <summary>
        ''' Group and MinetraWS are typed as Object, so their members are resolved by late binding
        ''' at run time. A missing member only fails when the call runs, and that failure is shown
        ''' in the message box. In that case, and when Group is Nothing, the method returns 0.
        ''' </summary>
        Public Overridable Function SaveInDbMinetraWS(Group As Object, MinetraWS As Object, License As String) As Integer

            Try

                If (Not Group Is Nothing) Then

                    Group.Clave = Me.Clave
                    Group.Descripcion = Me.Descripcion
                    Group.Nivel = Me.m_NIVEL
                    Group.DiaInicial = Me.m_DIAINI
                    Group.DIAFIN = Me.m_DIAFIN
                    Group.HoraInicial = Me.HoraInicial
                    Group.HoraFinal = Me.HoraFinal
                    Group.Dias = Me.m_DIAS

                    ' Each day flag comes from one character of m_DIAS: position 1 for Lunes
                    ' through position 7 for Domingo. A space or a missing position gives False,
                    ' and any other character, even "0", gives True; for example "1 1" yields
                    ' Lunes True, Martes False, Miercoles True and the rest False.
                    Group.Lunes = IIf(Trim(Mid(Me.m_DIAS, 1, 1)) = String.Empty, False, True)
                    Group.Martes = IIf(Trim(Mid(Me.m_DIAS, 2, 1)) = String.Empty, False, True)
                    Group.Miercoles = IIf(Trim(Mid(Me.m_DIAS, 3, 1)) = String.Empty, False, True)
                    Group.Jueves = IIf(Trim(Mid(Me.m_DIAS, 4, 1)) = String.Empty, False, True)
                    Group.Viernes = IIf(Trim(Mid(Me.m_DIAS, 5, 1)) = String.Empty, False, True)
                    Group.Sabado = IIf(Trim(Mid(Me.m_DIAS, 6, 1)) = String.Empty, False, True)
                    Group.Domingo = IIf(Trim(Mid(Me.m_DIAS, 7, 1)) = String.Empty, False, True)

                    Group.CreateDate = Me.m_CreateDate

                    ' Whatever InsertGroup returns is converted to Integer at run time; a value
                    ' that cannot convert also lands in the Catch.
                    Return MinetraWS.InsertGroup(Group, License)

                Else

                    Return 0

                End If

            Catch ex As Exception

                MessageBox.Show("Error al recuperar grupo: " & ex.Message)

            End Try

        End Function

        ''' <summary>
        ''' Needs both Clave and ID to be set, normally by loading the group first: Clave selects
        ''' the row to change and ID receives the permissions. Returns 0 after a message box on
        ''' failure.
        ''' </summary>
        Public Overridable Function Update() As Integer

            Dim NextCode As Integer

            Try

                ' Clave goes last because it identifies the group to change. NextCode holds the
                ' count returned by ExecuteNonQuery, not a group id: the permissions go under ID.
                NextCode = SqlHelper.ExecuteNonQuery("SP_ACTUALIZAR_GRUPO '" & EscapeSql(Me.Descripcion) & "', " & Me.m_NIVEL.ToString & ", " & Me.m_DIAINI.ToString & ", " & Me.m_DIAFIN.ToString & ", '" & EscapeSql(Me.m_DIAS) & "', '" & Format(Me.m_HORAINI, "dd/MM/yyyy HH:mm") & "', '" & Format(Me.m_HORAFIN, "dd/MM/yyyy HH:mm") & "', '" & EscapeSql(Me.Clave) & "'", [GLOBAL].CONFIG.CONN_STRING_PASS)

                'Actualizar Permisos'

                Me.m_PERMISOS.SetPermGroup_(Me.ID)

                Return NextCode

            Catch ex As Exception

                MessageBox.Show("Error al insertar o actualizar permisos: " & ex.Message)

                Return 0

            End Try

        End Function

        ''' <summary>
        ''' No Try here, so database errors reach the caller. The id is looked up by code first,
        ''' while the group the code names is still there to be found; it is then used to remove the
        ''' user relations after the group itself is removed.
        ''' </summary>
        Public Overridable Function Delete(Code As String) As Integer

            Dim id_ As Integer = GetIdGroup(Code)

            '1.) ELIMINAMOS AL GRUPO

            SqlHelper.ExecuteScalar(String.Format("SP_ELIMINAR_GRUPO '{0}'", EscapeSql(Code)), [GLOBAL].CONFIG.CONN_STRING_PASS)

            '2.) ELIMINAMOS LAS RELACIONES DEL USUARIO

            SqlHelper.ExecuteScalar(String.Format("SP_ELIMINAR_USER_RELATION_GROUP '{0}'", id_), [GLOBAL].CONFIG.CONN_STRING_PASS)

        End Function

        ''' <summary>
        ''' Overload chosen at compile time for an Integer argument: the id is sent to the same
        ''' procedures directly, quoted like text, with no lookup by code.
        ''' </summary>
        Public Function Delete(IdGroup As Integer) As Integer

            '1.) ELIMINAMOS AL GRUPO

            Dim objResult As Object = SqlHelper.ExecuteScalar(String.Format("SP_ELIMINAR_GRUPO '{0}'", IdGroup), [GLOBAL].CONFIG.CONN_STRING_PASS)

            '2.) ELIMINAMOS LAS RELACIONES DEL USUARIO

            SqlHelper.ExecuteScalar(String.Format("SP_ELIMINAR_USER_RELATION_GROUP '{0}'", IdGroup), [GLOBAL].CONFIG.CONN_STRING_PASS)

        End Function

        Private Function GetIdGroup(Code As String) As Integer

            ' Sends the fixed text 'DBPASS' as the first argument and the escaped code as the
            ' second; the scalar result is converted with CInt.
            Return CInt(SqlHelper.ExecuteScalar(String.Format("SP_RECUPERAR_IDGRUPO_CLAVE 'DBPASS', '{0}'", EscapeSql(Code)), [GLOBAL].CONFIG.CONN_STRING_PASS))

        End Function

#Region " READ "

        ''' <summary>
        ''' The source database is chosen by [GLOBAL].LoadFromDbMinetra. On error a message is shown
        ''' and Nothing is returned.
        ''' </summary>
        Public Shared Function GetAllGroups_() As DataTable

            Try

                If [GLOBAL].LoadFromDbMinetra = False Then

                    Return GetAllGroupsDbPass()

                Else

                    Return GetAllGroupsDbMinetra()

                End If

            Catch ex As Exception

                MessageBox.Show("Error al obtener grupos: " & ex.Message)

            End Try

        End Function

        ''' <summary>
        ''' Lists groups from the first database and hands back the table as SqlHelper gives it,
        ''' Nothing included.
        ''' </summary>
        Public Shared Function GetAllGroupsDbPass() As DataTable

            Dim dtResult As DataTable = SqlHelper.ExecuteDatatable("SP_LISTAR_GROUP", [GLOBAL].CONFIG.CONN_STRING_PASS)

            If (Not dtResult Is Nothing) Then

                Return dtResult

            Else

                Return Nothing

            End If

        End Function

        ''' <summary>
        ''' Same listing from the second database under a different procedure name; again the table
        ''' or Nothing is passed through unchanged.
        ''' </summary>
        Public Shared Function GetAllGroupsDbMinetra() As DataTable

            Dim dtResult As DataTable = SqlHelper.ExecuteDatatable("SP_RECUPERAR_TODOS_GRUPOS", [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)

            If (dtResult Is Nothing) Then

                Return Nothing

            End If

            Return dtResult

        End Function

        ''' <summary>
        ''' Always returns a list, never Nothing: empty when UserId is zero or negative, when no
        ''' table comes back, or on any error, which is swallowed. If converting one row's ID_GROUPS
        ''' fails, the ids read before it are still returned.
        ''' </summary>
        Public Shared Function GroupsIdsByUserId(UserId As Integer) As List(Of Integer)

            Dim intGroupsIds As New List(Of Integer)

            Try

                Dim Rows As DataTable
                Dim Row As DataRow

                If UserId > 0 Then

                    Rows = SqlHelper.ExecuteDatatable(String.Format("SP_RECUPERAR_GROUPSIDS_BY_USERID {0}", UserId), [GLOBAL].CONFIG.CONN_STRING_PASS)

                    If Not Rows Is Nothing Then

                        For Each Row In Rows.Rows

                            intGroupsIds.Add(CInt(Row("ID_GROUPS")))

                        Next

                    End If

                End If

                Return intGroupsIds

            Catch ex As Exception

            End Try

            Return intGroupsIds

        End Function

        ''' <summary>
        ''' Caller supplies the connection string, so this works against either database; errors are
        ''' rethrown as a new exception.
        ''' </summary>
        Public Shared Function GetAllGroups(ConnectionString As String) As DataTable

            Dim Rows As DataTable = Nothing
            Dim dtResult As DataTable = Nothing

            Try

                Rows = SqlHelper.ExecuteDatatable("SP_RECUPERAR_TODOS_GRUPOS", ConnectionString)

                If (Not Rows Is Nothing) Then

                    dtResult = Rows

                    Return dtResult

                Else

                    Return Nothing

                End If

            Catch ex As Exception

                Throw New Exception(Format("Error al obtener Grupos: {0}", ex.Message))

            End Try

        End Function

        ''' <summary>
        ''' Returns every user-to-group relation from the database the caller names, with the same
        ''' pass-through and rethrow behaviour as GetAllGroups.
        ''' </summary>
        Public Shared Function GetAllRelations(ConnectionString As String) As DataTable

            Dim Rows As DataTable = Nothing
            Dim dtResult As DataTable = Nothing

            Try

                Rows = SqlHelper.ExecuteDatatable("SP_RECUPERAR_TODADAS_RELACIONES_USUARIO_GRUPO", ConnectionString)

                If (Not Rows Is Nothing) Then

                    dtResult = Rows

                    Return dtResult

                Else

                    Return Nothing

                End If

            Catch ex As Exception

                Throw New Exception(Format("Error al obtener relaciones: {0}", ex.Message))

            End Try

        End Function

        ''' <summary>
        ''' No error handling is needed here because both branches end in readers that catch their
        ''' own errors and return Nothing.
        ''' </summary>
        Public Shared Function GetGroupById_(nID As Integer) As CLS_GROUP

            If [GLOBAL].LoadFromDbMinetra = False Then

                Return GetGroupByIdDbPass(nID)

            Else

                Return GetGroupByIdDbMinetra(nID)

            End If

        End Function

        Public Shared Function GetGroupByIdDbPass(Id As Integer) As CLS_GROUP

            ' The id is placed unquoted, as a number, after the procedure name.
            Return GetGroup(String.Format("SP_RECUPERAR_GRUPO {0}", Id))

        End Function

        Public Shared Function GetGroupByIdDbMinetra(Id As Integer) As CLS_GROUP

            ' The second database uses a different procedure name for the lookup by id.
            Return GetGroupDbMinetra(String.Format("SP_RECUPERAR_GRUPO_BY_ID {0}", Id))

        End Function

        ''' <summary>
        ''' Same dispatch as GetGroupById_, keyed by code instead of id.
        ''' </summary>
        Public Shared Function GetGroupByCode_(cCLAVE As String) As CLS_GROUP

            If [GLOBAL].LoadFromDbMinetra = False Then

                Return GetGroupByCodeDbPass(cCLAVE)

            Else

                Return GetGroupByCodeDbMinetra(cCLAVE)

            End If

        End Function

        Public Shared Function GetGroupByCodeDbPass(Code As String) As CLS_GROUP

            ' Both databases use the same procedure name for the lookup by code; only the
            ' connection, chosen in GetGroup or GetGroupDbMinetra, differs.
            Return GetGroup(String.Format("SP_RECUPERAR_GRUPO_BY_CLAVE '{0}'", EscapeSql(Code)))

        End Function

        Public Shared Function GetGroupByCodeDbMinetra(Code As String) As CLS_GROUP

            Return GetGroupDbMinetra(String.Format("SP_RECUPERAR_GRUPO_BY_CLAVE '{0}'", EscapeSql(Code)))

        End Function

        ''' <summary>
        ''' Takes complete SQL text and maps only the first row. It returns Nothing when there is no
        ''' table or no row, and also after showing a message box on an error, such as a null
        ''' CLAVE_GROUP, which CStr cannot convert.
        ''' </summary>
        Private Shared Function GetGroup(ByVal sql As String) As CLS_GROUP

            Dim objGROUP As CLS_GROUP = Nothing
            Dim _GROUP As New CLS_GROUP
            Dim dtResult As DataTable
            Dim Row As DataRow

            Try

                dtResult = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_PASS)

                If (Not dtResult Is Nothing) Then

                    'Se ha encontrado al menos un GRUPO con ese ID'

                    If (dtResult.Rows.Count > 0) Then

                        Row = dtResult.Rows(0)

                        With Row

                            ' This database names the key column ID_GROUPS, while
                            ' GetGroupDbMinetra reads ID_GROUP.
                            _GROUP.ID = CInt(Row("ID_GROUPS"))
                            _GROUP.Clave = CStr(Row("CLAVE_GROUP"))
                            _GROUP.Descripcion = CStr(Row("DESCRIPCION_GROUP"))
                            ' Null schedule columns get defaults: level 99, days 1 to 31, both
                            ' hours from the text "00:00 AM", and DIAS "1111111", which sets all
                            ' seven day flags to True.
                            _GROUP.m_NIVEL = CInt(IIf(IsDBNull(Row("NIVEL")), 99, Row("NIVEL")))
                            _GROUP.m_DIAINI = CInt(IIf(IsDBNull(Row("DIAINI")), 1, Row("DIAINI")))
                            _GROUP.m_DIAFIN = CInt(IIf(IsDBNull(Row("DIAFIN")), 31, Row("DIAFIN")))
                            _GROUP.m_HORAINI = CDate(IIf(IsDBNull(Row("HORAINI")), "00:00 AM", Row("HORAINI")))
                            _GROUP.m_HORAFIN = CDate(IIf(IsDBNull(Row("HORAFIN")), "00:00 AM", Row("HORAFIN")))
                            _GROUP.m_DIAS = CStr(IIf(IsDBNull(Row("DIAS")), "1111111", Row("DIAS")))
                            ' The flags are derived from m_DIAS just set, by the same per-position
                            ' rule used in SaveInDbMinetraWS, so stored DIAS text and the flags
                            ' always agree on load. CreateDate is not read here.
                            _GROUP.m_LUNES = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 1, 1)) = String.Empty, False, True))
                            _GROUP.m_MARTES = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 2, 1)) = String.Empty, False, True))
                            _GROUP.m_MIERCOLES = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 3, 1)) = String.Empty, False, True))
                            _GROUP.m_JUEVES = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 4, 1)) = String.Empty, False, True))
                            _GROUP.m_VIERNES = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 5, 1)) = String.Empty, False, True))
                            _GROUP.m_SABADO = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 6, 1)) = String.Empty, False, True))
                            _GROUP.m_DOMINGO = CBool(IIf(Trim(Mid(_GROUP.m_DIAS, 7, 1)) = String.Empty, False, True))

                        End With

                        objGROUP = _GROUP

                    End If

                    Return objGROUP

                Else

                    Return Nothing

                End If

            Catch ex As Exception

                MessageBox.Show("Error al recuperar grupo: " & ex.Message)

            End Try

        End Function

        ''' <summary>
        ''' Public counterpart of GetGroup for the second database, with the same defaults, the same
        ''' first-row rule and the same message-box-then-Nothing behaviour on errors.
        ''' </summary>
        Public Shared Function GetGroupDbMinetra(ByVal sql As String) As CLS_GROUP

            Dim sysgroup As CLS_GROUP = Nothing
            Dim _group As New CLS_GROUP
            Dim dtResult As DataTable
            Dim Row As DataRow

            Try

                dtResult = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)

                If (Not dtResult Is Nothing) Then

                    'Se ha encontrado al menos un GRUPO con ese ID'

                    If (dtResult.Rows.Count > 0) Then

                        Row = dtResult.Rows(0)

                        With Row

                            _group.ID = CInt(Row("ID_GROUP"))
                            _group.Clave = CStr(Row("CLAVE_GROUP"))
                            _group.Descripcion = CStr(Row("DESCRIPCION_GROUP"))
                            _group.m_NIVEL = CInt(IIf(IsDBNull(Row("NIVEL")), 99, Row("NIVEL")))
                            _group.m_DIAINI = CInt(IIf(IsDBNull(Row("DIAINI")), 1, Row("DIAINI")))
                            _group.m_DIAFIN = CInt(IIf(IsDBNull(Row("DIAFIN")), 31, Row("DIAFIN")))
                            _group.m_HORAINI = CDate(IIf(IsDBNull(Row("HORAINI")), "00:00 AM", Row("HORAINI")))
                            _group.m_HORAFIN = CDate(IIf(IsDBNull(Row("HORAFIN")), "00:00 AM", Row("HORAFIN")))
                            _group.m_DIAS = CStr(IIf(IsDBNull(Row("DIAS")), "1111111", Row("DIAS")))
                            _group.m_LUNES = CBool(IIf(Trim(Mid(_group.m_DIAS, 1, 1)) = String.Empty, False, True))
                            _group.m_MARTES = CBool(IIf(Trim(Mid(_group.m_DIAS, 2, 1)) = String.Empty, False, True))
                            _group.m_MIERCOLES = CBool(IIf(Trim(Mid(_group.m_DIAS, 3, 1)) = String.Empty, False, True))
                            _group.m_JUEVES = CBool(IIf(Trim(Mid(_group.m_DIAS, 4, 1)) = String.Empty, False, True))
                            _group.m_VIERNES = CBool(IIf(Trim(Mid(_group.m_DIAS, 5, 1)) = String.Empty, False, True))
                            _group.m_SABADO = CBool(IIf(Trim(Mid(_group.m_DIAS, 6, 1)) = String.Empty, False, True))
                            _group.m_DOMINGO = CBool(IIf(Trim(Mid(_group.m_DIAS, 7, 1)) = String.Empty, False, True))

                        End With

                        sysgroup = _group

                    End If

                    Return sysgroup

                Else

                    Return Nothing

                End If

            Catch ex As Exception

                MessageBox.Show("Error al recuperar grupo: " & ex.Message)

            End Try

        End Function

        ''' <summary>
        ''' Maps a row the caller already holds, using the first database's ID_GROUPS column. Unlike
        ''' the other mappers, it also reads CreateDate, which must be non-null. Any failure, such
        ''' as a missing column or a null CreateDate, is swallowed without a message, and the method
        ''' returns Nothing.
        ''' </summary>
        Public Shared Function GetEntityObject(row As DataRow) As CLS_GROUP

            Dim _group As New CLS_GROUP

            Try

                If (Not row Is Nothing) Then

                    With row

                        _group.ID = CInt(row("ID_GROUPS"))
                        _group.Clave = CStr(row("CLAVE_GROUP"))
                        _group.Descripcion = CStr(row("DESCRIPCION_GROUP"))
                        _group.m_NIVEL = CInt(IIf(IsDBNull(row("NIVEL")), 99, row("NIVEL")))
                        _group.m_DIAINI = CInt(IIf(IsDBNull(row("DIAINI")), 1, row("DIAINI")))
                        _group.m_DIAFIN = CInt(IIf(IsDBNull(row("DIAFIN")), 31, row("DIAFIN")))
                        _group.m_HORAINI = CDate(IIf(IsDBNull(row("HORAINI")), "00:00 AM", row("HORAINI")))
                        _group.m_HORAFIN = CDate(IIf(IsDBNull(row("HORAFIN")), "00:00 AM", row("HORAFIN")))
                        _group.m_DIAS = CStr(IIf(IsDBNull(row("DIAS")), "1111111", row("DIAS")))
                        _group.m_LUNES = CBool(IIf(Trim(Mid(_group.m_DIAS, 1, 1)) = String.Empty, False, True))
                        _group.m_MARTES = CBool(IIf(Trim(Mid(_group.m_DIAS, 2, 1)) = String.Empty, False, True))
                        _group.m_MIERCOLES = CBool(IIf(Trim(Mid(_group.m_DIAS, 3, 1)) = String.Empty, False, True))
                        _group.m_JUEVES = CBool(IIf(Trim(Mid(_group.m_DIAS, 4, 1)) = String.Empty, False, True))
                        _group.m_VIERNES = CBool(IIf(Trim(Mid(_group.m_DIAS, 5, 1)) = String.Empty, False, True))
                        _group.m_SABADO = CBool(IIf(Trim(Mid(_group.m_DIAS, 6, 1)) = String.Empty, False, True))
                        _group.m_DOMINGO = CBool(IIf(Trim(Mid(_group.m_DIAS, 7, 1)) = String.Empty, False, True))
                        ' CDate on a DBNull value throws, which sends control to the empty Catch
                        ' and the final Return Nothing.
                        _group.m_CreateDate = CDate(row("CreateDate"))

                        Return _group

                    End With

                Else

                    Return Nothing

                End If

            Catch ex As Exception

            End Try

            Return Nothing

        End Function

#End Region

    End Class

End Namespace
