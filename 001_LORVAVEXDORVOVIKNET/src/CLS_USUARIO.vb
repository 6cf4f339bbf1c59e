Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook


''' <summary>
''' Persists a user record and keeps two related stores in step with it: group membership in
''' GroupUser and the user's entry in the "PassBook" book, which is handed to ModFunciones routines.
''' Insert, Update and Delete each run a stored procedure or SQL through SqlHelper on
''' CONN_STRING_PASS. They then look up the book by bookName and, only when it exists, read the
''' matching PassBook_User data into a DataTable for the book routine, and finally save or delete
''' permissions through m_PERMISOS. The shared GetBy lookups each build a query on XP_USUARIOS and
''' pass it to GetInfoFromDataTable_, which fills a new instance, derives weekday flags and loads
''' permissions for the configured system. Failures are caught and shown in a MessageBox, then
''' reported as 0 or Nothing instead of being rethrown.
''' </summary>
<Serializable()> Public NotInheritable Class CLS_USUARIO
    Inherits LORVAVEX.EVRERA.Classes.CLS_USUARIO
    ''' <summary>
    ''' Name of the book looked up by Insert, Update, Delete and UpdateBookPassBook; when GetBook
    ''' returns a header with Id 0 or less, all passbook work is skipped.
    ''' </summary>
    Private bookName As String = "PassBook"

    Public Sub New()
        ' Starts with no boss, so Insert sends 0 for the Jefe parameter unless a caller sets one.
        Me.m_IdJefe = 0
    End Sub

    ''' <summary>
    ''' Inserta un nuevo registro de Usuario
    ''' </summary>
    ''' <returns>ID autogenerado por la base de datos, 0 en caso de error.</returns>
    Public Overrides Function Insert() As Integer

        Dim header As CLS_BookInfo
        Dim ds As New DataTable
        Dim datosTab As DataTable
        Dim sql As String
        Dim data As New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Try
            ' Text arguments are wrapped in single quotes with embedded quotes doubled, the
            ' password first goes through Codifica_, and times use the "T" long-time pattern. The
            ' argument order must match Usp_Usuarios_Insert, with the initials first, and the
            ' scalar the procedure returns is taken as the new ID.
            Dim id As Integer = SqlHelper.ExecuteScalar("Usp_Usuarios_Insert '" & Replace(m_INICIALES, "'", "''") & "', '" & _
                                Replace(m_NOMBRE, "'", "''") & "', '" & _
                                Replace(m_LOGIN, "'", "''") & "', '" & _
                                Replace(LORVAVEX.EVRERA.Funciones.Codifica_(m_PASS), "'", "''") & "', '" & _
                                Replace(m_EMAIL, "'", "''") & "', " & _
                                m_PUESTO.ToString & ", " & _
                                m_NIVEL.ToString & ", " & _
                                m_DIAINI.ToString & ", " & _
                                m_DIAFIN.ToString & ", '" & _
                                Replace(m_DIAS, "'", "''") & "', '" & _
                                Format(m_HORAINI, "T") & "', '" & _
                                Format(m_HORAFIN, "T") & "', '" & _
                                Replace(m_CODIGO, "'", "''") & "', " & _
                                m_IdJefe & ", " & _
                                m_UseEmail & ";", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            ' When the ID is 0 or less, group linking, the passbook and permissions are all
            ' skipped, and that value is returned as is.
            If id > 0 Then

                ' Deletes any group rows for the user before inserting one, so the user ends up in
                ' exactly one group, recorded with the logged-in user as creator.
                Dim q As String = "Delete GroupUser Where UserId = " & id & "; Insert GroupUser (GroupId, UserId, CreatorId) Values (" & GroupId & ", " & id & ", " & LORVAVEX.EVRERA.GLOBAL.gUsuario.ID & ");"
                SqlHelper.ExecuteNonQuery(q, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            End If

            header = (New CLS_Book).GetBook(bookName)
            ' Both the book and a new ID must exist; each new user reads its own table name, e.g.
            ' ID 42 reads PassBook_User_42.
            If header.Id > 0 And id > 0 Then
                sql = String.Format("Select * From PassBook_User_{0} ", id)
                ' DirectCast throws if data is not a CLS_SQL_DATA; the Catch then shows the error
                ' and returns 0, even though the user row may already be inserted.
                DirectCast(data, CLS_SQL_DATA).SetDataAdapter_(sql)
                DirectCast(data, CLS_SQL_DATA).DataAdapter.Fill(ds)

                datosTab = ds
                ModFunciones.insertTabPassBook(datosTab, header.HeaderTableName, header.Id)
            End If
            ' Permissions are saved under the new ID, which is only known after the insert.
            If id > 0 Then m_PERMISOS.Save(id)
            Return id
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al insertar el registro: {0}", ex.Message))
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Actualiza la información del Usuario
    ''' </summary>
    ''' <returns> Resultado de guardar los permisos, 0 en caso de error </returns>
    Public Overrides Function Update() As Integer
        Dim ds As New DataTable
        Dim datosTab As DataTable
        Dim sql As String
        Dim data As New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        ' Usp_Usuarios_Update takes the same quoted values as the insert procedure, but with the
        ' initials moved to the end and no ID among them.
        Try
            '<FIX 12-02-2010> Se agregan variables de Jefe y ModoNotificacion
            Dim ret As Integer = SqlHelper.ExecuteNonQuery("Usp_Usuarios_Update '" & _
              Replace(m_NOMBRE, "'", "''") & "', '" & _
                                Replace(m_LOGIN, "'", "''") & "', '" & _
                                Replace(LORVAVEX.EVRERA.Funciones.Codifica_(m_PASS), "'", "''") & "', '" & _
                                Replace(m_EMAIL, "'", "''") & "', " & _
                                m_PUESTO.ToString & ", " & _
                                m_NIVEL.ToString & ", " & _
                                m_DIAINI.ToString & ", " & _
                                m_DIAFIN.ToString & ", '" & _
                                Replace(m_DIAS, "'", "''") & "', '" & _
                                Format(m_HORAINI, "T") & "', '" & _
                                Format(m_HORAFIN, "T") & "', '" & _
                                Replace(m_CODIGO, "'", "''") & "', " & _
                                m_IdJefe & ", " & _
                                m_UseEmail & ", '" & _
                                Replace(m_INICIALES, "'", "''") & "';", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

            ' ExecuteNonQuery gives the affected row count; when it is positive, it is replaced by
            ' this user's ID so that value can key the GroupUser rewrite, done the same way as in
            ' Insert.
            If ret > 0 Then
                ret = ID
                Dim q As String = "Delete GroupUser Where UserId = " & ret & "; Insert GroupUser (GroupId, UserId, CreatorId) Values (" & GroupId & ", " & ret & ", " & LORVAVEX.EVRERA.GLOBAL.gUsuario.ID & ");"
                SqlHelper.ExecuteNonQuery(q, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            End If

            Dim header As CLS_BookInfo = (New CLS_Book).GetBook(bookName)
            ' Unlike Insert, this runs even when the procedure touched no rows, and it reads the
            ' shared PassBook_User filtered by UserName equal to the initials, e.g. initials O'B
            ' are sent as 'O''B'.
            If header.Id > 0 Then
                sql = String.Format("Select * From PassBook_User Where UserName = '{0}'", Replace(m_INICIALES, "'", "''"))
                DirectCast(data, CLS_SQL_DATA).SetDataAdapter_(sql)
                DirectCast(data, CLS_SQL_DATA).DataAdapter.Fill(ds)

                datosTab = ds
                ModFunciones.updateTabPassBook(datosTab, header.HeaderTableName, header.Id)
            End If
            ' The value returned is whatever m_PERMISOS.Save gives, overwriting the row count or
            ' ID held in ret.
            ret = m_PERMISOS.Save(m_ID)
            Return ret
        Catch ex As Exception

            MessageBox.Show(String.Format("Error al actualizar los datos del usuario: {0}", ex.Message))
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Runs a query expected to yield XP_USUARIOS rows and maps only the first row into a new
    ''' instance. It returns Nothing when the table is Nothing or empty, or after an exception has
    ''' been shown.
    ''' </summary>
    Private Shared Function GetInfoFromDataTable_(ByVal query As String) As CLS_USUARIO
        Dim rslt As New CLS_USUARIO
        Dim dttable As DataTable = Nothing
        Dim row As DataRow
        Try
            dttable = SqlHelper.ExecuteDatatable(query, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            If Not dttable Is Nothing Then
                If dttable.Rows.Count > 0 Then
                    row = dttable.Rows(0)
                    rslt.ID = row.Item("ID")
                    rslt.m_INICIALES = row.Item("Inicial")
                    rslt.m_NOMBRE = row.Item("Nombre")
                    rslt.m_LOGIN = row.Item("Login")
                    ' Pass is read back through Decodifica_, while Insert and Update write it
                    ' through Codifica_.
                    rslt.m_PASS = LORVAVEX.EVRERA.Funciones.Decodifica_(row.Item("Pass"))
                    rslt.m_EMAIL = IIf(IsDBNull(row.Item("Email")), String.Empty, row.Item("Email"))
                    rslt.m_CODIGO = IIf(IsDBNull(row.Item("Codigo")), String.Empty, row.Item("Codigo"))
                    rslt.m_PUESTO = row.Item("Puesto")
                    ' A null Jefe leaves the 0 set by the constructor.
                    If Not (IsDBNull(row.Item("Jefe"))) Then rslt.m_IdJefe = row.Item("Jefe")
                    rslt.m_NIVEL = row.Item("Nivel")
                    rslt.m_DIAINI = row.Item("DiaLIni")
                    rslt.m_DIAFIN = row.Item("DiaLFin")
                    rslt.m_HORAINI = row.Item("HoraIni")
                    rslt.m_HORAFIN = row.Item("HoraFin")
                    rslt.m_DIAS = row.Item("DiasLaborales")
                    ' An empty or blank UseEmail becomes 0; otherwise the trimmed text is stored.
                    rslt.m_UseEmail = IIf(row.Item("UseEmail").ToString.Trim.Length = 0, 0, row.Item("UseEmail").ToString.Trim)
                    ' A null GroupId falls back to group 1.
                    rslt.m_GroupId = IIf(IsDBNull(row.Item("GroupId")), 1, row.Item("GroupId"))
                    rslt.m_GroupCode = row.Item("Group_Code").ToString.Trim
                    rslt.m_PositionCode = row.Item("Position_Code").ToString.Trim
                    ' Each of the first seven characters of DiasLaborales sets one day flag,
                    ' position 1 for m_LUNES through 7 for m_DOMINGO, and a blank means False. For
                    ' "XX X", m_LUNES, m_MARTES and m_JUEVES are True and m_MIERCOLES is False;
                    ' positions 5 to 7 lie past the end, so Mid returns an empty string and they
                    ' are False.
                    rslt.m_LUNES = IIf(Trim(Mid(rslt.m_DIAS, 1, 1)) = String.Empty, False, True)
                    rslt.m_MARTES = IIf(Trim(Mid(rslt.m_DIAS, 2, 1)) = String.Empty, False, True)
                    rslt.m_MIERCOLES = IIf(Trim(Mid(rslt.m_DIAS, 3, 1)) = String.Empty, False, True)
                    rslt.m_JUEVES = IIf(Trim(Mid(rslt.m_DIAS, 4, 1)) = String.Empty, False, True)
                    rslt.m_VIERNES = IIf(Trim(Mid(rslt.m_DIAS, 5, 1)) = String.Empty, False, True)
                    rslt.m_SABADO = IIf(Trim(Mid(rslt.m_DIAS, 6, 1)) = String.Empty, False, True)
                    rslt.m_DOMINGO = IIf(Trim(Mid(rslt.m_DIAS, 7, 1)) = String.Empty, False, True)
                    ' dttable and row are reused for the system list. Only the first system whose
                    ' Clave equals CLAVE_SISTEMA supplies the permissions; with no match,
                    ' m_PERMISOS keeps what the new instance held.
                    dttable = LORVAVEX.EVRERA.Classes.CLS_SISTEMA.GetAllSistemas_()
                    If Not (dttable Is Nothing) Then
                        For Each row In dttable.Rows
                            If row.Item("Clave") = LORVAVEX.EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA Then
                                rslt.m_PERMISOS = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermisosByUserAndSystem_(row.Item("ID"), rslt.ID)
                                Exit For
                            End If
                        Next
                    End If
                    Return rslt
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al recuperar la información: " & ex.Message & vbCr & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up by Login, with apostrophes doubled so a name like D'Arcy stays inside the quoted
    ''' literal; returns Nothing when no user matches.
    ''' </summary>
    Public Shared Function GetByLogin(ByVal nombre As String) As CLS_USUARIO
        Dim rslt As CLS_USUARIO = Nothing
        Try
            rslt = GetInfoFromDataTable_("SELECT * FROM XP_USUARIOS WHERE Login='" & Replace(nombre, "'", "''") & "';")
        Catch ex As Exception
            MessageBox.Show("Error al recuperar la información. " & ex.Message)
        End Try
        Return rslt
    End Function

    ''' <summary>
    ''' Same lookup keyed on the Inicial column, the initials that Update uses to find the passbook
    ''' row.
    ''' </summary>
    Public Shared Function GetByCode(ByVal value As String) As CLS_USUARIO
        Dim rslt As CLS_USUARIO = Nothing
        Try
            rslt = GetInfoFromDataTable_("SELECT * FROM XP_USUARIOS WHERE Inicial='" & Replace(value, "'", "''") & "';")
        Catch ex As Exception
            MessageBox.Show("Error al recuperar la información. " & ex.Message)
        End Try
        Return rslt
    End Function

    ''' <summary>
    ''' Numeric lookup by ID; the integer is concatenated without quotes.
    ''' </summary>
    Public Shared Function GetById(ByVal value As Integer) As CLS_USUARIO
        Dim rslt As CLS_USUARIO = Nothing
        Try
            rslt = GetInfoFromDataTable_("SELECT * FROM XP_USUARIOS WHERE ID=" & value & ";")
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al recuperar la información. {0}", ex.Message))
        End Try
        Return rslt
    End Function

    ''' <summary>
    ''' Removes passbook data first, then the user and its XP_PERMISOS rows in one batch, then also
    ''' calls m_PERMISOS.DeleteByUser. It returns the count ExecuteNonQuery reports, or 0 after a
    ''' shown error.
    ''' </summary>
    Public Overrides Function Delete() As Integer
        Dim data As New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Dim datosTab As New DataTable
        Try
            Dim sql As String = "DELETE XP_USUARIOS WHERE ID = " & Me.m_ID.ToString & "; DELETE XP_PERMISOS WHERE UserID = " & Me.m_ID.ToString & ";"

            Dim ret As Integer
            Dim headerP As CLS_BookInfo = (New CLS_Book).GetBook(bookName)
            ' The per-user PassBook_User_<ID> data is read and handed to DeleteTabPassBook before
            ' the batch in sql deletes the user row.
            If headerP.Id > 0 Then
                Dim sql1 As String = "Select * From PassBook_User_" & Me.m_ID.ToString & ";"
                DirectCast(data, CLS_SQL_DATA).SetDataAdapter_(sql1)
                DirectCast(data, CLS_SQL_DATA).DataAdapter.Fill(datosTab)
                ModFunciones.DeleteTabPassBook(datosTab, headerP.HeaderTableName)
            End If

            ret = SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            Me.m_PERMISOS.DeleteByUser(Me.m_ID)
            Return ret
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al borrar el registro. {0}", ex.Message), "Usuarios")
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Refreshes the passbook tab from every row of PassBook_User rather than one user's rows, and
    ''' does nothing when the book is not found.
    ''' </summary>
    Public Sub UpdateBookPassBook()

        Dim datosTab As New DataTable
        Dim data As New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Try
            Dim headerP As CLS_BookInfo = (New CLS_Book).GetBook(bookName)
            If headerP.Id > 0 Then

                DirectCast(data, CLS_SQL_DATA).SetDataAdapter_("Select * From PassBook_User ")
                DirectCast(data, CLS_SQL_DATA).DataAdapter.Fill(datosTab)

                ModFunciones.updateTabPassBook(datosTab, headerP.HeaderTableName, headerP.Id)
            End If

        Catch ex As Exception
            MessageBox.Show("Error al borrar el registro. " & ex.Message)
        End Try

    End Sub

End Class
