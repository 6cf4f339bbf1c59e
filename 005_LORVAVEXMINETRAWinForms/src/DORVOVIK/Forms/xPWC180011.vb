' Shows, read-only, where one user's permissions come from, for the user whose initials are put in
' userInitials before the form loads. On the first load the form looks up the user, fills the
' header labels and loads one group record per group id into currentGroups. It then calls
' SetPermissions, which builds a DataTable comparing user, position and group settings side by
' side. That table has one row per permission of each system, then fixed rows for level, days,
' hours and each weekday. currentGroups must be filled before SetPermissions runs, because its
' group column reads that list by position.
Namespace DORVOVIK.Forms
''' <summary>
''' Permisos de Usuarios
''' </summary>
Public Class xPWC180011

    ''' <summary>
    ''' Must be set before the form is shown. An empty value makes Load exit before any lookup, so
    ''' labels and grid stay unfilled. Nothing makes the Length call throw, and the Load handler's
    ''' Catch reports that.
    ''' </summary>
    Public userInitials As String

    ''' <summary>
    ''' Filled only in Load, one entry per element of the user's GroupsIds and in that order.
    ''' SetPermissions pairs entry k with the k-th group permission it fetches, so the two lists
    ''' must stay the same length and order.
    ''' </summary>
    Private currentGroups As New List(Of LORVAVEX.EVRERA.Classes.CLS_GROUP)

    ''' <summary>
    ''' The body runs only while both bStart and bEnableEvents are True. bStart is cleared and never
    ''' reset here, so the data is loaded once. bEnableEvents is cleared during loading and restored
    ''' in Finally.
    ''' </summary>
    Private Sub xPWC180011_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If bStart Then

            bStart = False

            If bEnableEvents Then

                bEnableEvents = False

                Cursor = Cursors.WaitCursor

                'Visualiza el nombre del formulario.
                FormNameBarStaticItem.Caption = Me.Name

                Try

                    ' Exit Sub inside Try still runs the Finally block, so the cursor and
                    ' bEnableEvents are restored on this path too.
                    If userInitials.Length = 0 Then Exit Sub

                    Dim currentUser As LORVAVEX.EVRERA.Classes.CLS_USUARIO = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(userInitials)

                    Me.lblUFechaInicy.Text = currentUser.Iniciales
                    Me.lblUHoraInicy.Text = currentUser.Nombre
                    Me.lblUFechaFinPuesto.Text = currentUser.Correo
                    Me.lblUFechaIniPuesto.Text = currentUser.Login
                    Me.lblUFechaFinUsr.Text = currentUser.PositionCode
                    ' Two or more group ids show the fixed text "Multigrupo", otherwise the user's
                    ' single GroupCode. For example, GroupsIds {3} shows GroupCode, while {3, 7}
                    ' shows "Multigrupo".
                    Me.lblUFechaFiny.Text = If(currentUser.GroupsIds.Count >= 2, "Multigrupo", currentUser.GroupCode)

                    If currentUser.GroupsIds.Count > 0 Then

                        ' Each id is resolved with its own lookup and appended in GroupsIds order.
                        ' With no ids the list stays empty, and every "Grupos" yes/no cell later
                        ' comes out "No".
                        currentUser.GroupsIds.ForEach(
                                Sub(gID As Integer)

                                    currentGroups.Add(LORVAVEX.EVRERA.Classes.CLS_GROUP.GetGroupById_(gID))

                                End Sub
                            )
                    End If

                    ' Must come after currentGroups is filled. SetPermissions has its own Catch,
                    ' so its errors show its own message, not the one below.
                    SetPermissions(currentUser)

                Catch ex As Exception

                    ' Reports failures of the user or group lookups, including a null
                    ' userInitials, and leaves the form open with whatever was filled so far.
                    MessageBox.Show(String.Format("Ocurrió el siguiente error al cargar el formulario: {0}", ex.Message))

                Finally

                    ' Sits in Finally so the status text, cursor and event flag are reset on
                    ' success, on error and on the early exit.
                    SetProgramMessage(String.Empty)

                    Cursor = Cursors.Default

                    bEnableEvents = True

                End Try
            End If
        End If

    End Sub

    Private Sub SetPermissions(currentUser As LORVAVEX.EVRERA.Classes.CLS_USUARIO)

        ' Builds six columns without a DataType, so each defaults to String. Atributos holds the
        ' system name and drives grid grouping, and General holds the permission or attribute
        ' label. Usuario, Puesto and Grupos show each source, and Filtro shows the combined
        ' result.
        Dim dt = New DataTable()

        Dim column As New DataColumn
        column.ColumnName = "Atributos"
        column.Caption = "Atributos"
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "General"
        column.Caption = "General"
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "Usuario"
        column.Caption = "Usuario"
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "Puesto"
        column.Caption = "Puesto"
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "Grupos"
        column.Caption = "Grupos"
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "Filtro"
        column.Caption = "Filtro"
        dt.Columns.Add(column)

        Try

            ' currentPuesto and the single currentGroup (from GroupId) feed the fixed rows.
            ' userData is the user read again by initials and supplies only the Filtro cells of
            ' the days and hours rows.
            Dim currentPuesto = LORVAVEX.EVRERA.Classes.CLS_PUESTO.GetPuestoById_(currentUser.Puesto)

            Dim currentGroup = LORVAVEX.EVRERA.Classes.CLS_GROUP.GetGroupById_(currentUser.GroupId)

            Dim userData As LORVAVEX.EVRERA.Classes.CLS_USUARIO = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(currentUser.Iniciales)

            Dim allSystems = LORVAVEX.EVRERA.Classes.CLS_SISTEMA.GetAllSistemas_()

            ' One-based loop read through Rows(iSistema - 1). With zero systems no permission rows
            ' are added, but the fixed rows below still are.
            For iSistema As Integer = 1 To allSystems.Rows.Count

                Dim groupsPerm As List(Of LORVAVEX.EVRERA.Classes.CLS_PERMISOS)
                Dim systemId As String
                Dim infoPermisos As List(Of String)
                Dim permPos As Integer

                systemId = allSystems.Rows(iSistema - 1)("ID")

                'Recuperar los permisos por Usuario para cada Sistema
                Dim permisoUsuario As LORVAVEX.EVRERA.Classes.CLS_PERMISOS = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermisosByUserAndSystem_(systemId, currentUser.ID)
                Dim permisoPuesto As LORVAVEX.EVRERA.Classes.CLS_PERMISOS = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermisosByPuestoAndSystem_(systemId, currentUser.Puesto)
                Dim permisoGrupo As LORVAVEX.EVRERA.Classes.CLS_PERMISOS = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermByGroupAndSystem_(systemId, currentUser.GroupId)

                'Permisos que aplican a un sistema.
                Dim sistemaPermisos As DataTable = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetAllPermisosBySystem_(systemId)
                ' Rebuilt for every system, with one permissions object per GroupsIds element in
                ' the same order as currentGroups, so index k of both lists refers to the same
                ' group.
                groupsPerm = New List(Of LORVAVEX.EVRERA.Classes.CLS_PERMISOS)

                currentUser.GroupsIds.ForEach(Sub(gID As Integer)

                                                  groupsPerm.Add(LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermByGroupAndSystem_(systemId, gID))

                                              End Sub)

                infoPermisos = New List(Of String)

                ' Adds one grid row per permission defined for this system, so each system
                ' contributes as many rows as GetAllPermisosBySystem_ returns.
                For iPermiso As Integer = 1 To sistemaPermisos.Rows.Count

                    Dim row = dt.NewRow()

                    ' The systems "REC" and "MOLE" get a " - " prefix. "REC" becomes " - REC", so
                    ' their grid group headers carry the prefix. Every other system name is used
                    ' as is.
                    If allSystems.Rows(iSistema - 1)("Sistema") = "REC" Or allSystems.Rows(iSistema - 1)("Sistema") = "MOLE" Then

                        row("Atributos") = $" - {allSystems.Rows(iSistema - 1)("Sistema")}"

                    Else

                        row("Atributos") = allSystems.Rows(iSistema - 1)("Sistema")

                    End If

                    row("General") = sistemaPermisos.Rows(iPermiso - 1)("SM_DESC")

                    ' SM_ID is used as the index into each CLS_PERMISOS object, so every SM_ID of
                    ' this system must be a valid index for the user, position and group
                    ' permission objects.
                    permPos = sistemaPermisos.Rows(iPermiso - 1)("SM_ID")

                    ' The indexed value is tested as a Boolean, and a True entry becomes "Si".
                    If permisoUsuario(permPos) Then 'Permisos de USUARIO.

                        row("Usuario") = "Si"

                    Else

                        row("Usuario") = "No"

                    End If

                    If permisoPuesto(permPos) Then 'Permisos de PUESTO.

                        row("Puesto") = "Si"

                    Else

                        row("Puesto") = "No"

                    End If

                    'grupo

                    infoPermisos.Clear()

                    ' The lambda ignores g and uses groupIndex to read groupsPerm in step with
                    ' currentGroups. If the two lists differ in length, the index fails and the
                    ' outer Catch shows the error.
                    Dim groupIndex As Integer = 0

                    currentGroups.ForEach(Sub(g)

                                              infoPermisos.Add(If(groupsPerm(groupIndex)(permPos), "Si", "No"))
                                              groupIndex += 1

                                          End Sub)

                    ' Any single granting group is enough. For groups giving No and Si the cell is
                    ' "Si", and with no groups the list is empty and the cell is "No".
                    row("Grupos") = If(infoPermisos.Contains("Si"), "Si", "No")

                    ' Filtro is the logical OR of the three sources. For example, Usuario No,
                    ' Puesto Si and Grupos No gives Filtro "Si". VB's Or evaluates all three
                    ' comparisons, which is harmless here.
                    If row("Usuario") = "Si" Or row("Puesto") = "Si" Or row("Grupos") = "Si" Then

                        row("Filtro") = "Si"

                    Else

                        row("Filtro") = "No"

                    End If

                    dt.Rows.Add(row)

                Next

            Next

            ' Shared scratch list for the fixed rows, cleared before each one so values from one
            ' row do not carry into the next.
            Dim infoStart As New List(Of String)

            Dim row_inicio = dt.NewRow()

            ' The fixed rows below all have an empty Atributos, so the grid groups them together,
            ' apart from the system rows.
            row_inicio("Atributos") = String.Empty
            row_inicio("General") = "Días puesto/Usuario"

            ' Only Nivel equal to 1 counts as "Si". Any other level shows "No" for the user, and
            ' the same test is applied to the position and to each group.
            If currentUser.Nivel = 1 Then

                row_inicio("Usuario") = "Si"

            Else

                row_inicio("Usuario") = "No"

            End If

            If currentPuesto.Nivel = 1 Then

                row_inicio("Puesto") = "Si"

            Else

                row_inicio("Puesto") = "No"

            End If

            infoStart.Clear()

            ' Any group with Nivel 1 makes the Grupos cell "Si".
            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Nivel = 1, "Si", "No")))

            row_inicio("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_inicio("Usuario") = "Si" Or row_inicio("Puesto") = "Si" Or row_inicio("Grupos") = "Si" Then

                row_inicio("Filtro") = "Si"

            Else

                row_inicio("Filtro") = "No"

            End If

            dt.Rows.Add(row_inicio)

            'Días de inicio y fin.
            Dim row_FH_Inic = dt.NewRow()

            row_FH_Inic("Atributos") = String.Empty
            row_FH_Inic("General") = "Días Inicio/Fin"

            ' These cells show ranges rather than Si/No. Here Filtro holds userData's own range,
            ' not a combination of the three sources. Grupos uses only the primary group from
            ' GroupId, not every group in currentGroups.
            row_FH_Inic("Usuario") = $"{CStr(currentUser.DiaInicio)} - {CStr(currentUser.DiaFin)}"
            row_FH_Inic("Puesto") = $"{CStr(currentPuesto.DiaInicio)} - {CStr(currentPuesto.DiaFin)}"
            row_FH_Inic("Grupos") = $"{CStr(currentGroup.DiaInicio)} - {CStr(currentGroup.DiaFin)}"
            row_FH_Inic("Filtro") = $"{CStr(userData.DiaInicio)} - {CStr(userData.DiaFin)}"

            dt.Rows.Add(row_FH_Inic)

            'Horas de inicio y fin.
            Dim row_DiasInicio = dt.NewRow()

            row_DiasInicio("Atributos") = String.Empty
            row_DiasInicio("General") = "Horas Inicio/Fin"

            ' Format with "00" pads each part to two digits. For example, HoraInicial 8,
            ' MinutoInicial 5, HoraFinal 17 and MinutoFinal 30 give "08:05 - 17:30".
            row_DiasInicio("Usuario") = $"{Format(currentUser.HoraInicial, "00")}:{Format(currentUser.MinutoInicial, "00")} - {Format(currentUser.HoraFinal, "00")}:{Format(currentUser.MinutoFinal, "00")}"
            row_DiasInicio("Puesto") = $"{Format(currentPuesto.HoraInicial, "00")}:{Format(currentPuesto.MinutoInicial, "00")} - {Format(currentPuesto.HoraFinal, "00")}:{Format(currentPuesto.MinutoFinal, "00")}"
            row_DiasInicio("Grupos") = $"{Format(currentGroup.HoraInicial, "00")}:{Format(currentGroup.MinutoInicial, "00")} - {Format(currentGroup.HoraFinal, "00")}:{Format(currentGroup.MinutoFinal, "00")}"
            row_DiasInicio("Filtro") = $"{Format(userData.HoraInicial, "00")}:{Format(userData.MinutoInicial, "00")} - {Format(userData.HoraFinal, "00")}:{Format(userData.MinutoFinal, "00")}"

            dt.Rows.Add(row_DiasInicio)

            'Lunes.
            Dim row_lunes = dt.NewRow()

            row_lunes("Atributos") = String.Empty
            row_lunes("General") = "Lunes"

            ' Each weekday row from here to Sunday repeats one pattern: the user flag, the
            ' position flag, whether any group in currentGroups has the day, and Filtro as their
            ' OR.
            If currentUser.Lunes Then

                row_lunes("Usuario") = "Si"

            Else

                row_lunes("Usuario") = "No"

            End If

            If currentPuesto.Lunes Then

                row_lunes("Puesto") = "Si"

            Else

                row_lunes("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Lunes, "Si", "No")))

            ' As with the level row, one group having Monday is enough for "Si".
            row_lunes("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_lunes("Usuario") = "Si" Or row_lunes("Puesto") = "Si" Or row_lunes("Grupos") = "Si" Then

                row_lunes("Filtro") = "Si"

            Else

                row_lunes("Filtro") = "No"

            End If

            dt.Rows.Add(row_lunes)

            'Martes.
            Dim row_martes = dt.NewRow()

            row_martes("Atributos") = String.Empty
            row_martes("General") = "Martes"

            If currentUser.Martes Then

                row_martes("Usuario") = "Si"

            Else

                row_martes("Usuario") = "No"

            End If

            If currentPuesto.Martes Then

                row_martes("Puesto") = "Si"

            Else

                row_martes("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Martes, "Si", "No")))

            ' For example, user No, position No and one of two groups Si gives Grupos "Si", and so
            ' Filtro "Si".
            row_martes("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_martes("Usuario") = "Si" Or row_martes("Puesto") = "Si" Or row_martes("Grupos") = "Si" Then

                row_martes("Filtro") = "Si"

            Else

                row_martes("Filtro") = "No"

            End If

            dt.Rows.Add(row_martes)

            'Miercoles.
            Dim row_miercoles = dt.NewRow()

            row_miercoles("Atributos") = String.Empty
            row_miercoles("General") = "Miércoles"

            If currentUser.Miercoles Then

                row_miercoles("Usuario") = "Si"

            Else

                row_miercoles("Usuario") = "No"

            End If

            If currentPuesto.Miercoles Then

                row_miercoles("Puesto") = "Si"

            Else

                row_miercoles("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Miercoles, "Si", "No")))

            row_miercoles("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_miercoles("Usuario") = "Si" Or row_miercoles("Puesto") = "Si" Or row_miercoles("Grupos") = "Si" Then

                row_miercoles("Filtro") = "Si"

            Else

                row_miercoles("Filtro") = "No"

            End If

            dt.Rows.Add(row_miercoles)

            'Jueves.
            Dim row_jueves = dt.NewRow()

            row_jueves("Atributos") = String.Empty
            row_jueves("General") = "Jueves"

            If currentUser.Jueves Then

                row_jueves("Usuario") = "Si"

            Else

                row_jueves("Usuario") = "No"

            End If

            If currentPuesto.Jueves Then

                row_jueves("Puesto") = "Si"

            Else

                row_jueves("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Jueves, "Si", "No")))

            ' With no groups loaded, this and every other Grupos day cell is "No", and Filtro then
            ' depends only on the user and position flags.
            row_jueves("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_jueves("Usuario") = "Si" Or row_jueves("Puesto") = "Si" Or row_jueves("Grupos") = "Si" Then

                row_jueves("Filtro") = "Si"

            Else

                row_jueves("Filtro") = "No"

            End If

            dt.Rows.Add(row_jueves)

            'Viernes.
            Dim row_viernes = dt.NewRow()

            row_viernes("Atributos") = String.Empty
            row_viernes("General") = "Viernes"

            If currentUser.Viernes Then

                row_viernes("Usuario") = "Si"

            Else

                row_viernes("Usuario") = "No"

            End If

            If currentPuesto.Viernes Then

                row_viernes("Puesto") = "Si"

            Else

                row_viernes("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Viernes, "Si", "No")))

            row_viernes("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_viernes("Usuario") = "Si" Or row_viernes("Puesto") = "Si" Or row_viernes("Grupos") = "Si" Then

                row_viernes("Filtro") = "Si"

            Else

                row_viernes("Filtro") = "No"

            End If

            dt.Rows.Add(row_viernes)

            'Sabado.
            Dim row_sabado = dt.NewRow()

            row_sabado("Atributos") = String.Empty
            row_sabado("General") = "Sábado"

            If currentUser.Sabado Then

                row_sabado("Usuario") = "Si"

            Else

                row_sabado("Usuario") = "No"

            End If

            If currentPuesto.Sabado Then

                row_sabado("Puesto") = "Si"

            Else

                row_sabado("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Sabado, "Si", "No")))

            row_sabado("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_sabado("Usuario") = "Si" Or row_sabado("Puesto") = "Si" Or row_sabado("Grupos") = "Si" Then

                row_sabado("Filtro") = "Si"

            Else

                row_sabado("Filtro") = "No"

            End If

            dt.Rows.Add(row_sabado)

            'Domingos.
            Dim row_domingos = dt.NewRow()

            row_domingos("Atributos") = String.Empty
            row_domingos("General") = "Domingo"

            If currentUser.Domingo Then

                row_domingos("Usuario") = "Si"

            Else

                row_domingos("Usuario") = "No"

            End If

            If currentPuesto.Domingo Then

                row_domingos("Puesto") = "Si"

            Else

                row_domingos("Puesto") = "No"

            End If

            infoStart.Clear()

            currentGroups.ForEach(Sub(g) infoStart.Add(If(g.Domingo, "Si", "No")))

            ' Sunday is the last fixed row, and it is added before the table is bound to the grid.
            row_domingos("Grupos") = If(infoStart.Contains("Si"), "Si", "No")

            If row_domingos("Usuario") = "Si" Or row_domingos("Puesto") = "Si" Or row_domingos("Grupos") = "Si" Then

                row_domingos("Filtro") = "Si"

            Else

                row_domingos("Filtro") = "No"

            End If

            dt.Rows.Add(row_domingos)

            ' The table is bound only after every row has been added, so the grid receives the
            ' full set at once.
            GridControl1.DataSource = dt

            GridView1.OptionsView.ShowGroupPanel = False

            ' Grouping by Atributos gives one collapsible group per system name plus one for the
            ' fixed rows. The group panel is hidden so the user cannot change the grouping.
            GridView1.Columns("Atributos").GroupIndex = 1

            GridView1.BestFitColumns()

            ' Expanding all groups after BestFitColumns shows every row without the user opening
            ' each system group.
            GridView1.ExpandAllGroups()

            ' Turns off delete, add and edit on the bound view, which makes the grid a display
            ' only.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False

        Catch ex As Exception

            ' Catches failures of any lookup, index or row building. Rows added before the error
            ' are never shown, because the table is bound only at the end of the Try.
            MessageBox.Show("Ocurrió un error al consultar permisos: " & ex.Message)

        End Try

    End Sub

End Class
End Namespace
