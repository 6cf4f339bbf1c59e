' Shows one user's profile and a read-only grid that compares the user's permissions with those of
' the user's position and group. The caller sets UserKey before the form loads. The Load handler
' then looks the user up by login, fills the profile labels and passes the user object to
' SystemPermissions. SystemPermissions builds an untyped DataTable with one row per permission of
' every system, then fixed rows for level, day range, hour range and each weekday. It binds that
' table to PermissionsGrid.
Imports LORVAVEX.EVRERA.Classes

Public NotInheritable Class UserPermissionsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Login of the user to show, which the caller must assign before the form loads. Load reads
    ''' its Length outside the Try, so it has to be a real string, not Nothing.
    ''' </summary>
    Public UserKey As String

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Disposing the form closes its window and frees its controls, so the same instance cannot
        ' be shown again afterwards.
        MyBase.Dispose()
    End Sub

    Private Sub FRMpermisos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TmpUsuario As LORVAVEX.DORVOVIK_NET.CLS_USUARIO
        ' Length is an Integer used as a condition, so any nonzero length counts as True. An empty
        ' key skips every lookup and leaves the labels and the grid blank.
        If UserKey.Length Then
            Try
                ' Every later step depends on this lookup. If it throws, control jumps straight to
                ' the Catch, so no label is filled and no grid is built.
                TmpUsuario = LORVAVEX.DORVOVIK_NET.CLS_USUARIO.GetByLogin(UserKey)
                Me.InitialsValue.Text = TmpUsuario.Iniciales
                Me.NameValue.Text = TmpUsuario.Nombre
                Me.EmailValue.Text = TmpUsuario.Correo
                With TmpUsuario
                    Me.LoginValue.Text = TmpUsuario.Login
                    Me.PositionCodeValue.Text = TmpUsuario.PositionCode
                    Me.GroupCodeValue.Text = TmpUsuario.GroupCode
                    ' The grid is built only after the labels are filled. A failure inside
                    ' SystemPermissions is caught there, so the labels already set stay visible.
                    Call SystemPermissions(TmpUsuario)
                End With
            Catch ex As Exception
                ' The message reports the exception text and the form stays open. Labels assigned
                ' before the failing step keep their values.
                MessageBox.Show("Error al cargar el formulario    " + ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid table row by row from the passed user, that user's position and group, and
    ''' every system's permission list. The table is bound only once all rows exist, so any
    ''' exception leaves the grid unbound.
    ''' </summary>
    Private Sub SystemPermissions(ByVal al_puesto As LORVAVEX.DORVOVIK_NET.CLS_USUARIO)
        Dim TmpTable As DataTable
        Dim TmpRow As DataRow
        TmpTable = New DataTable
        Dim TmpCol As DataColumn

        ' None of the six columns sets DataType, so each takes the DataColumn default of String.
        ' Both the S/N flags and the formatted range texts go into the same columns.
        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Sistema"
            .Caption = "Sistema"
        End With
        TmpTable.Columns.Add(TmpCol)

        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Permisos"
            .Caption = "Permisos"
        End With
        TmpTable.Columns.Add(TmpCol)

        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Usuario"
            .Caption = "Usuario"
        End With
        TmpTable.Columns.Add(TmpCol)

        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Puesto"
            .Caption = "Puesto"
        End With
        TmpTable.Columns.Add(TmpCol)

        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Grupo"
            .Caption = "Grupo"
        End With
        TmpTable.Columns.Add(TmpCol)

        TmpCol = New DataColumn
        With TmpCol
            .ColumnName = "Samba"
            .Caption = "Samba"
        End With
        TmpTable.Columns.Add(TmpCol)

        Dim TmpPuesto As CLS_PUESTO
        Dim TmpGroup As CLS_GROUP
        Dim TmpUsu As LORVAVEX.EVRERA.Classes.CLS_USUARIO
        Try
            ' The position and group records supply only the Puesto and Grupo cells of the fixed
            ' rows further down. Per-system permissions are fetched separately inside the loop.
            TmpPuesto = CLS_PUESTO.GetPuestoById_(al_puesto.Puesto)
            TmpGroup = CLS_GROUP.GetGroupById_(al_puesto.GroupId)
            ' This is a different CLS_USUARIO type from the DORVOVIK_NET one passed in. It is found by
            ' initials, not by login, and only feeds the Samba cells of the days and hours rows.
            TmpUsu = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(al_puesto.Iniciales)
            Dim ll_i, ll_y As Integer
            ' Expected to return one row per system, with at least the columns IdControl and
            ' Sistema read below.
            Dim tmpSystems As DataTable = CLS_SISTEMA.GetAllSistemas_
            Dim PermissionsByPriority As CLS_PERMISOS
            Dim PermissionsByUser As CLS_PERMISOS
            Dim PermissionsByGroup As CLS_PERMISOS
            Dim psgpPermissions As DataTable
            Dim section As Integer
            ' One-based counter with the index reduced by one on every access. A table with no
            ' rows skips the loop, and the grid then holds only the ten fixed rows.
            For ll_y = 1 To tmpSystems.Rows.Count
                ' IdControl is kept as a String and converted with CInt at each call. A value that
                ' is not numeric throws, and the Catch at the end of this method handles it.
                Dim systemId As String = tmpSystems.Rows(ll_y - 1).Item("IdControl")
                'GetAllPermissisons
                PermissionsByUser = CLS_PERMISOS.GetPermisosByUserAndSystem_(CInt(systemId), al_puesto.ID)
                ' The user is matched by ID, the position by the user's Puesto and the group by
                ' the user's GroupId. All three lookups use the same system id.
                PermissionsByPriority = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(CInt(systemId), al_puesto.Puesto)
                PermissionsByGroup = CLS_PERMISOS.GetPermByGroupAndSystem_(CInt(systemId), al_puesto.GroupId)
                ' Lists every permission defined for this system. Each of its rows becomes one
                ' grid row, whether or not the user has that permission.
                psgpPermissions = CLS_PERMISOS.GetAllPermisosBySystem_(CInt(systemId))
                For ll_i = 1 To psgpPermissions.Rows.Count
                    TmpRow = TmpTable.NewRow
                    TmpRow.Item("Sistema") = tmpSystems.Rows(ll_y - 1).Item("Sistema")
                    TmpRow.Item("Permisos") = psgpPermissions.Rows(ll_i - 1).Item("Permiso")
                    ' The permission's id indexes each of the three permission objects. Each
                    ' indexed value is used as a condition to set S or N for its column.
                    section = psgpPermissions.Rows(ll_i - 1).Item("id")
                    If PermissionsByUser(section) Then
                        TmpRow.Item("Usuario") = "S"
                    Else
                        TmpRow.Item("Usuario") = "N"
                    End If
                    If PermissionsByPriority(section) Then
                        TmpRow.Item("Puesto") = "S"
                    Else
                        TmpRow.Item("Puesto") = "N"
                    End If
                    If PermissionsByGroup(section) Then
                        TmpRow.Item("Grupo") = "S"
                    Else
                        TmpRow.Item("Grupo") = "N"
                    End If
                    ' The Samba cell is S when at least one of the three sources grants the
                    ' permission. For example, Usuario N, Puesto S and Grupo N give Samba S, and
                    ' it is N only when all three are N.
                    If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                        TmpRow.Item("Samba") = "S"
                    Else
                        TmpRow.Item("Samba") = "N"
                    End If
                    TmpTable.Rows.Add(TmpRow)
                Next
            Next
            '-----------------NIVEL------------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Nivel"
            ' Only a level of exactly 1 shows as S. A level of 0 or 2 both show N, for the user as
            ' well as for the position and the group.
            If al_puesto.Nivel() = 1 Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Nivel() = 1 Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Nivel() = 1 Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)


            '-----------------DIAS-------------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Días"
            ' Day ranges are plain "start - end" text, so DiaInicio 1 and DiaFin 5 read "1 - 5".
            ' Unlike the S/N rows, the Samba cell here comes from the initials-based user record,
            ' not from combining the other three columns.
            TmpRow.Item("Usuario") = CStr(al_puesto.DiaInicio) & " - " & CStr(al_puesto.DiaFin)
            TmpRow.Item("Puesto") = CStr(TmpPuesto.DiaInicio) & " - " & CStr(TmpPuesto.DiaFin)
            TmpRow.Item("Grupo") = CStr(TmpGroup.DiaInicio) & " - " & CStr(TmpGroup.DiaFin)
            TmpRow.Item("Samba") = CStr(TmpUsu.DiaInicio) & " - " & CStr(TmpUsu.DiaFin)
            TmpTable.Rows.Add(TmpRow)

            '-----------------HORA-------------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Horas"
            ' The "00" format pads each part to two digits, so hour 8, minute 5, hour 17 and
            ' minute 30 read "08:05 - 17:30". The Samba cell again comes from TmpUsu.
            TmpRow.Item("Usuario") = Format(al_puesto.HoraInicial, "00") & ":" & Format(al_puesto.MinutoInicial, "00") & " - " & Format(al_puesto.HoraFinal, "00") & ":" & Format(al_puesto.MinutoFinal, "00")
            TmpRow.Item("Puesto") = Format(TmpPuesto.HoraInicial, "00") & ":" & Format(TmpPuesto.MinutoInicial, "00") & " - " & Format(TmpPuesto.HoraFinal, "00") & ":" & Format(TmpPuesto.MinutoFinal, "00")
            TmpRow.Item("Grupo") = Format(TmpGroup.HoraInicial, "00") & ":" & Format(TmpGroup.MinutoInicial, "00") & " - " & Format(TmpGroup.HoraFinal, "00") & ":" & Format(TmpGroup.MinutoFinal, "00")
            TmpRow.Item("Samba") = Format(TmpUsu.HoraInicial, "00") & ":" & Format(TmpUsu.MinutoInicial, "00") & " - " & Format(TmpUsu.HoraFinal, "00") & ":" & Format(TmpUsu.MinutoFinal, "00")
            TmpTable.Rows.Add(TmpRow)

            '-----------------LUNES------------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Lunes"
            ' This row and the six weekday rows after it repeat one pattern. Each of the user, the
            ' position and the group gives S or N for that day, and Samba is S when any of them is
            ' S.
            If al_puesto.Lunes() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Lunes Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Lunes Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '-----------------MARTES-----------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Martes"
            If al_puesto.Martes() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Martes Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Martes Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '----------------MIERCOLES-------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Miércoles"
            If al_puesto.Miercoles() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Miercoles Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Miercoles Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '---------------JUEVES----------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Jueves"
            If al_puesto.Jueves() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Jueves Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Jueves Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '-------------VIERNES------------------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Viernes"
            If al_puesto.Viernes() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Viernes Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Viernes Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '---------------SABADO----------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Sábado"
            If al_puesto.Sabado() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Sabado Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Sabado Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)

            '---------------DOMINGO----------------------
            TmpRow = TmpTable.NewRow
            TmpRow.Item("Sistema") = String.Empty
            TmpRow.Item("Permisos") = "Domingo"
            ' Domingo is the last fixed row, so a row added after this point would appear below
            ' the weekday block in the grid.
            If al_puesto.Domingo() Then
                TmpRow.Item("Usuario") = "S"
            Else
                TmpRow.Item("Usuario") = "N"
            End If
            If TmpPuesto.Domingo Then
                TmpRow.Item("Puesto") = "S"
            Else
                TmpRow.Item("Puesto") = "N"
            End If
            If TmpGroup.Domingo Then
                TmpRow.Item("Grupo") = "S"
            Else
                TmpRow.Item("Grupo") = "N"
            End If
            If TmpRow.Item("Usuario") = "S" Or TmpRow.Item("Puesto") = "S" Or TmpRow.Item("Grupo") = "S" Then
                TmpRow.Item("Samba") = "S"
            Else
                TmpRow.Item("Samba") = "N"
            End If
            TmpTable.Rows.Add(TmpRow)
            ' Binding happens only after every row exists. The grid does not receive a partial
            ' table when an earlier lookup throws.
            Me.PermissionsGrid.DataSource = TmpTable

            ' With a DataTable as its DataSource the grid works through the table's DefaultView.
            ' Turning off delete, add and edit on that view makes the grid display-only.
            TmpTable.DefaultView.AllowDelete = False
            TmpTable.DefaultView.AllowNew = False
            TmpTable.DefaultView.AllowEdit = False
        Catch ex As Exception
            ' Any failure, whether in a lookup, a CInt conversion or a missing column, ends up
            ' here. In that case the grid keeps its previous DataSource because the binding above
            ' was never reached.
            MessageBox.Show("Error al obtener los permisos del usuario    " + ex.Message)
        End Try
    End Sub

End Class
