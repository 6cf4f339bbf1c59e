
Namespace Classes
    ''' <summary>
    ''' A user of the Pass database (table XP_USUARIOS, the columns that DORVOVIK's CLS_USUARIO
    ''' reads), with the look-ups the suite calls, Insert, Update and Delete (DORVOVIK's
    ''' own class overrides these three). Passwords are stored through Funciones.Codifica_.
    ''' </summary>
    <Serializable()> Public Class CLS_USUARIO
        Inherits CLS_ELEMENTO

        ''' <summary>Initials of the administrator user.</summary>
        Public Const USUARIO_ADMINISTATDOR As String = "SA"

        Private Const SelectUser As String = "SELECT * FROM XP_USUARIOS "

        Protected m_ID As Integer
        Protected m_INICIALES As String = String.Empty
        Protected m_NOMBRE As String = String.Empty
        Protected m_LOGIN As String = String.Empty
        Protected m_PASS As String = String.Empty
        Protected m_CODIGO As String = String.Empty
        Protected m_PUESTO As Integer
        Protected m_IdJefe As Integer
        Protected m_GroupId As Integer
        Protected m_GroupCode As String = String.Empty
        Protected m_PositionCode As String = String.Empty

        Public Sub New()
            m_DIAS = String.Empty
            m_EMAIL = String.Empty
        End Sub

#Region "Properties"

        Public Property ID As Integer
            Get
                Return m_ID
            End Get
            Set(value As Integer)
                m_ID = value
            End Set
        End Property
        Public Property Iniciales As String
            Get
                Return m_INICIALES
            End Get
            Set(value As String)
                m_INICIALES = value
            End Set
        End Property
        Public Property Nombre As String
            Get
                Return m_NOMBRE
            End Get
            Set(value As String)
                m_NOMBRE = value
            End Set
        End Property
        Public Property Login As String
            Get
                Return m_LOGIN
            End Get
            Set(value As String)
                m_LOGIN = value
            End Set
        End Property
        ''' <summary>The password as typed (decoded).</summary>
        Public Property Password As String
            Get
                Return m_PASS
            End Get
            Set(value As String)
                m_PASS = value
            End Set
        End Property
        Public Property Codigo As String
            Get
                Return m_CODIGO
            End Get
            Set(value As String)
                m_CODIGO = value
            End Set
        End Property
        Public Property Puesto As Integer
            Get
                Return m_PUESTO
            End Get
            Set(value As Integer)
                m_PUESTO = value
            End Set
        End Property
        Public Property IdJefe As Integer
            Get
                Return m_IdJefe
            End Get
            Set(value As Integer)
                m_IdJefe = value
            End Set
        End Property
        Public Property GroupId As Integer
            Get
                Return m_GroupId
            End Get
            Set(value As Integer)
                m_GroupId = value
            End Set
        End Property
        Public Property GroupCode As String
            Get
                Return m_GroupCode
            End Get
            Set(value As String)
                m_GroupCode = value
            End Set
        End Property
        Public Property PositionCode As String
            Get
                Return m_PositionCode
            End Get
            Set(value As String)
                m_PositionCode = value
            End Set
        End Property
        Public Property GroupsIds As New List(Of Integer)
        Public Property IniSesion As String = String.Empty
        Public Property ADUserGUID As String = String.Empty
        Public Property IsSuperUser As Boolean

        ''' <summary>
        ''' The groups the user belongs to (SP_RECUPERAR_GROUPSIDS_BY_USERID); the user's own
        ''' GroupsIds when that gives none.
        ''' </summary>
        Public ReadOnly Property GroupsInfo As List(Of CLS_GROUP)
            Get
                Dim ids As List(Of Integer) = CLS_GROUP.GroupsIdsByUserId(m_ID)
                If ids.Count = 0 Then ids = GroupsIds
                Return ids.Select(Function(id) CLS_GROUP.GetGroupById_(id)).Where(Function(g) g IsNot Nothing).ToList()
            End Get
        End Property

#End Region

#Region "Overridables"

        ''' <summary>Adds the user to XP_USUARIOS (the columns FromTable reads, the password coded); gives the new ID.</summary>
        Public Overridable Function Insert() As Integer
            Dim cmd As SqlClient.SqlCommand = UserCommand("INSERT INTO XP_USUARIOS (" & String.Join(", ", UserColumns) & ") VALUES (@" &
                                                          String.Join(", @", UserColumns) & "); SELECT CAST(SCOPE_IDENTITY() AS INT)")
            Return CInt(SqlHelper.ExecuteScalar(cmd, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        ''' <summary>Writes the same columns to the user's row; gives the rows written.</summary>
        Public Overridable Function Update() As Integer
            Return Execute(UserCommand("UPDATE XP_USUARIOS SET " & String.Join(", ", UserColumns.Select(Function(c) c & " = @" & c)) & " WHERE ID = @ID"),
                           [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        ''' <summary>Removes the user's permission rows (XP_PERMISOS) and the user; gives the rows deleted.</summary>
        Public Overridable Function Delete() As Integer
            Dim cmd As New SqlClient.SqlCommand("DELETE FROM XP_PERMISOS WHERE UserID = @ID; DELETE FROM XP_USUARIOS WHERE ID = @ID")
            cmd.Parameters.AddWithValue("@ID", m_ID)
            Return Execute(cmd, [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

#End Region

#Region "Look-ups"

        ''' <summary>
        ''' True when a user with this login exists and its stored password decodes to the one given.
        ''' </summary>
        Public Shared Function ExistUsuario_(ByVal login As String, ByVal password As String) As Boolean
            Return ExistUsuario_(login, password, [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        Public Shared Function ExistUsuario_(ByVal login As String, ByVal password As String, ByVal connectionString As String) As Boolean
            Dim dt As DataTable = Query("SELECT Pass FROM XP_USUARIOS WHERE Login = @Login", "@Login", login, connectionString)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
            Dim stored As String = If(IsDBNull(dt.Rows(0).Item("Pass")), String.Empty, CStr(dt.Rows(0).Item("Pass")))
            Return String.Equals(Funciones.Decodifica_(stored), If(password, String.Empty))
        End Function

        Public Shared Function GetUsuaurioByLogin_(ByVal login As String) As CLS_USUARIO
            Return FromTable(Query(SelectUser & "WHERE Login = @Login", "@Login", login, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetUsuaurioByIniciales_(ByVal iniciales As String) As CLS_USUARIO
            Return FromTable(Query(SelectUser & "WHERE Inicial = @Inicial", "@Inicial", iniciales, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetUserById_(ByVal id As Integer) As CLS_USUARIO
            Return FromTable(Query(SelectUser & "WHERE ID = @ID", "@ID", id, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetUserByName_(ByVal nombre As String) As CLS_USUARIO
            Return FromTable(Query(SelectUser & "WHERE Nombre = @Nombre", "@Nombre", nombre, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetUsuarioByActiveDirectoryGUID_(ByVal guid As Object) As CLS_USUARIO
            Return FromTable(Query(SelectUser & "WHERE ADUserGUID = @Guid", "@Guid", Convert.ToString(guid), [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetFirstUser() As CLS_USUARIO
            Return FromTable(Query("SELECT TOP 1 * FROM XP_USUARIOS ORDER BY ID ASC", Nothing, Nothing, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        Public Shared Function GetLastUser() As CLS_USUARIO
            Return FromTable(Query("SELECT TOP 1 * FROM XP_USUARIOS ORDER BY ID DESC", Nothing, Nothing, [GLOBAL].CONFIG.CONN_STRING_PASS))
        End Function

        ''' <summary>
        ''' All users, under the column names the look-up dialogs and the passwords book read.
        ''' </summary>
        Public Shared Function GetAllUsuario_() As DataTable
            Return Query("SELECT ID, Inicial AS Iniciales, Nombre, Login, Email, Codigo, Puesto, Nivel, Jefe AS IdJefe, UseEmail, " &
                         "ID AS TabPass_Id, Inicial AS InicPw, Nombre AS NombrePw, UseEmail AS Usar_Email FROM XP_USUARIOS ORDER BY Nombre",
                         Nothing, Nothing, [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        ''' <summary>
        ''' A user of the corporate database (minetra_groups_users); whereClause is the caller's
        ''' "where ..." text.
        ''' </summary>
        Public Shared Function GetUsuarioDbMinetra_(ByVal whereClause As String) As CLS_USUARIO
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT login, initials, group_code FROM minetra_groups_users " & whereClause, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Dim usr As New CLS_USUARIO
            usr.m_LOGIN = dt.Rows(0).Item("login").ToString.Trim
            usr.m_INICIALES = dt.Rows(0).Item("initials").ToString.Trim
            usr.m_GroupCode = dt.Rows(0).Item("group_code").ToString.Trim
            usr.m_existe = True
            Return usr
        End Function

        ''' <summary>
        ''' Stores a new password for the user with this e-mail and login.
        ''' </summary>
        Public Shared Function ResetUserPassword(ByVal email As String, ByVal login As String, ByVal newPassword As String) As Integer
            Dim cmd As New SqlClient.SqlCommand("UPDATE XP_USUARIOS SET Pass = @Pass WHERE Login = @Login AND Email = @Email")
            cmd.Parameters.AddWithValue("@Pass", Funciones.Codifica_(newPassword))
            cmd.Parameters.AddWithValue("@Login", login)
            cmd.Parameters.AddWithValue("@Email", email)
            Return Execute(cmd, [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        ''' <summary>
        ''' Stores a new password for this user (encoded with Funciones.Codifica_) and keeps it here.
        ''' </summary>
        Public Function SetPassword(ByVal newPassword As String) As Integer
            Dim cmd As New SqlClient.SqlCommand("UPDATE XP_USUARIOS SET Pass = @Pass WHERE ID = @ID")
            cmd.Parameters.AddWithValue("@Pass", Funciones.Codifica_(newPassword))
            cmd.Parameters.AddWithValue("@ID", m_ID)
            Dim n As Integer = Execute(cmd, [GLOBAL].CONFIG.CONN_STRING_PASS)
            m_PASS = newPassword
            Return n
        End Function

        ''' <summary>
        ''' The user's initials and those of everyone under him (Jefe chain), quoted and separated by
        ''' commas for an SQL IN list.
        ''' </summary>
        Public Function GetInicialesYSusSubordinados(ByVal usuario As CLS_USUARIO) As String
            Return String.Join(",", Subordinados(usuario).Select(Function(u) "'" & u.Item("Inicial").ToString.Trim.Replace("'", "''") & "'"))
        End Function

        Public Function GetLoginYSusSubordinados(ByVal usuario As CLS_USUARIO) As String
            Return String.Join(",", Subordinados(usuario).Select(Function(u) "'" & u.Item("Login").ToString.Trim.Replace("'", "''") & "'"))
        End Function

#End Region

#Region "Helpers"

        Private Shared Function Subordinados(ByVal usuario As CLS_USUARIO) As List(Of DataRow)
            Dim result As New List(Of DataRow)
            If usuario Is Nothing Then Return result
            Dim dt As DataTable = Query("SELECT ID, Inicial, Login, Jefe FROM XP_USUARIOS", Nothing, Nothing, [GLOBAL].CONFIG.CONN_STRING_PASS)
            If dt Is Nothing Then Return result
            Dim pending As New Queue(Of Integer)
            Dim seen As New HashSet(Of Integer)
            pending.Enqueue(usuario.ID)
            While pending.Count > 0
                Dim id As Integer = pending.Dequeue()
                If Not seen.Add(id) Then Continue While
                For Each r As DataRow In dt.Rows
                    If CInt(r.Item("ID")) = id Then result.Add(r)
                    If Not IsDBNull(r.Item("Jefe")) AndAlso CInt(r.Item("Jefe")) = id Then pending.Enqueue(CInt(r.Item("ID")))
                Next
            End While
            Return result
        End Function

        ''' <summary>
        ''' Runs the command on its own open connection (SqlHelper's command overload needs one,
        ''' unless the shared PRILAZA connections are in use).
        ''' </summary>
        Private Shared Function Execute(ByVal cmd As SqlClient.SqlCommand, ByVal connectionString As String) As Integer
            Using cn As New SqlClient.SqlConnection(connectionString)
                If SqlHelper.PRILAZAConnections Is Nothing Then
                    cn.Open()
                    cmd.Connection = cn
                End If
                Return SqlHelper.ExecuteNonQuery(cmd, connectionString)
            End Using
        End Function

        Private Shared ReadOnly UserColumns As String() = {"Inicial", "Nombre", "Login", "Pass", "Email", "Codigo", "Puesto", "Jefe", "Nivel",
                                                           "DiaLIni", "DiaLFin", "HoraIni", "HoraFin", "DiasLaborales", "UseEmail", "GroupId"}

        ''' <summary>
        ''' The command with this user's values as parameters, one for each of UserColumns (hours as their time of day), and @ID.
        ''' </summary>
        Private Function UserCommand(ByVal sql As String) As SqlClient.SqlCommand
            Dim cmd As New SqlClient.SqlCommand(sql)
            Dim values As Object() = {m_INICIALES, m_NOMBRE, m_LOGIN, Funciones.Codifica_(If(m_PASS, String.Empty)), m_EMAIL, m_CODIGO, m_PUESTO, m_IdJefe,
                                      m_NIVEL, m_DIAINI, m_DIAFIN, Format(m_HORAINI, "HH:mm:ss"), Format(m_HORAFIN, "HH:mm:ss"), m_DIAS, m_UseEmail, m_GroupId}
            For i As Integer = 0 To UserColumns.Length - 1
                cmd.Parameters.AddWithValue("@" & UserColumns(i), If(values(i), DBNull.Value))
            Next
            cmd.Parameters.AddWithValue("@ID", m_ID)
            Return cmd
        End Function

        Private Shared Function Query(ByVal sql As String, ByVal name As String, ByVal value As Object, ByVal connectionString As String) As DataTable
            Dim parameters As New Hashtable
            If name IsNot Nothing Then parameters.Add(name, If(value, DBNull.Value))
            Return SqlHelper.ExecuteDatatable(sql, parameters, connectionString, 30)
        End Function

        ''' <summary>
        ''' The first row of XP_USUARIOS as a user, with its permissions in the current system;
        ''' Nothing when there is no row.
        ''' </summary>
        Private Shared Function FromTable(ByVal dt As DataTable) As CLS_USUARIO
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Dim row As DataRow = dt.Rows(0)
            Dim rslt As New CLS_USUARIO
            Dim text As Func(Of String, String) = Function(c) If(dt.Columns.Contains(c) AndAlso Not IsDBNull(row.Item(c)), row.Item(c).ToString.Trim, String.Empty)
            Dim number As Func(Of String, Integer) = Function(c) If(IsNumeric(text(c)), CInt(text(c)), 0)
            rslt.m_ID = number("ID")
            rslt.m_INICIALES = text("Inicial")
            rslt.m_NOMBRE = text("Nombre")
            rslt.m_LOGIN = text("Login")
            rslt.m_PASS = If(text("Pass") = String.Empty, String.Empty, Funciones.Decodifica_(text("Pass")))
            rslt.m_EMAIL = text("Email")
            rslt.m_CODIGO = text("Codigo")
            rslt.m_PUESTO = number("Puesto")
            rslt.m_IdJefe = number("Jefe")
            rslt.m_NIVEL = number("Nivel")
            rslt.m_DIAINI = number("DiaLIni")
            rslt.m_DIAFIN = number("DiaLFin")
            If dt.Columns.Contains("HoraIni") AndAlso Not IsDBNull(row.Item("HoraIni")) Then rslt.m_HORAINI = CDate(row.Item("HoraIni").ToString)
            If dt.Columns.Contains("HoraFin") AndAlso Not IsDBNull(row.Item("HoraFin")) Then rslt.m_HORAFIN = CDate(row.Item("HoraFin").ToString)
            rslt.m_DIAS = If(dt.Columns.Contains("DiasLaborales") AndAlso Not IsDBNull(row.Item("DiasLaborales")), row.Item("DiasLaborales").ToString, String.Empty)
            rslt.m_UseEmail = number("UseEmail")
            rslt.m_GroupId = If(text("GroupId") = String.Empty, 1, number("GroupId"))
            rslt.m_GroupCode = text("Group_Code")
            rslt.m_PositionCode = text("Position_Code")
            rslt.ADUserGUID = text("ADUserGUID")
            rslt.m_LUNES = Trim(Mid(rslt.m_DIAS, 1, 1)) <> String.Empty
            rslt.m_MARTES = Trim(Mid(rslt.m_DIAS, 2, 1)) <> String.Empty
            rslt.m_MIERCOLES = Trim(Mid(rslt.m_DIAS, 3, 1)) <> String.Empty
            rslt.m_JUEVES = Trim(Mid(rslt.m_DIAS, 4, 1)) <> String.Empty
            rslt.m_VIERNES = Trim(Mid(rslt.m_DIAS, 5, 1)) <> String.Empty
            rslt.m_SABADO = Trim(Mid(rslt.m_DIAS, 6, 1)) <> String.Empty
            rslt.m_DOMINGO = Trim(Mid(rslt.m_DIAS, 7, 1)) <> String.Empty
            If rslt.m_GroupId > 0 Then rslt.GroupsIds.Add(rslt.m_GroupId)
            rslt.m_existe = True
            Try
                rslt.m_PERMISOS = Classes.CLS_PERMISOS.GetPermissions(rslt.m_LOGIN, [GLOBAL].CONFIG.CLAVE_SISTEMA)
            Catch ex As Exception
                rslt.m_PERMISOS = New Classes.CLS_PERMISOS
            End Try
            Return rslt
        End Function

#End Region

    End Class
End Namespace
