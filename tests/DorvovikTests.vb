
''' <summary>
''' Program 001 DORVOVIK.NET against the SQL Server stand-in (SqlServerFixture: Config.xml for SQLSERVER_PORT).
''' </summary>
Public Class DorvovikTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _passCs As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _passCs = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        ' The connections as the start (StartupModule.m_ValidarLocation) sets them before it opens an option.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = _passCs
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    <Fact>
    Public Sub Start_NoLicenceRegistered_RefusesBeforeSignIn()
        ' The program's own start (its entry point, StartupModule.Main), as `mono DORVOVIK.NET.exe login pwd` runs it.
        Dim entry As MethodInfo = GetType(LORVAVEX.DORVOVIK_NET.RecordEditorForm).Assembly.EntryPoint
        Dim seen = ProgramRunner.Run(Sub() entry.Invoke(Nothing, New Object() {New String() {"admin", "admin"}}), stopAtFirstMessage:=True)
        Assert.StartsWith("No existe una licencia registrada", seen(0))
    End Sub

    <Fact>
    Public Sub RecordEditor_Grabar_SavesTheCode()
        Dim code = "C" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.DORVOVIK_NET.RecordEditorForm
                    f.Show()
                    f.Controls.Find("txtCOD_CLIPRV", True)(0).Text = code
                    f.Controls.Find("txtNOM_CLIPRV", True)(0).Text = "Cliente"
                    DirectCast(f.Controls.Find("CmdGrabar", True)(0), Button).PerformClick()
                End Using
            End Sub)
        Assert.Equal({"Datos almacenados en el Servidor."}, seen)
        Assert.Equal("Cliente", CStr(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT NOM_CLIPRV FROM PARAM_UPLPV WHERE COD_CLIPRV = @c", New Hashtable From {{"@c", code}}, _passCs, 30).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub SystemMaintenance_Agregar_StoresTheStation()
        ' Key PWC100013's form: a station (cyclic code and name) added to a system that the test registers.
        Dim system = "S" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim id = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("INSERT INTO IN_Sistema (Clave, Sistema) VALUES (@s, @s); SELECT CAST(SCOPE_IDENTITY() AS INT)", New Hashtable From {{"@s", system}}, _passCs, 30).Rows(0)(0))
        ' Signed in as a user of the Pass database, so the addition is logged (Log_Estaciones) under the user's id.
        Dim login = "L" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim userId = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, HoraIni, HoraFin, DiasLaborales, Group_Code, Position_Code) VALUES ('U1', 'Usuario', @l, '', '08:00', '18:00', 'LMMJV  ', '', ''); SELECT CAST(SCOPE_IDENTITY() AS INT)", New Hashtable From {{"@l", login}}, _passCs, 30).Rows(0)(0))
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = login}
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.DORVOVIK_NET.SystemMaintenanceForm
                    f.Show()
                    DirectCast(f.Controls.Find("cmbSistema", True)(0), ComboBox).SelectedValue = id
                    f.Controls.Find("txtC_ciclico", True)(0).Text = "7"
                    f.Controls.Find("txtEstacion", True)(0).Text = "Caja 7"
                    DirectCast(f.Controls.Find("btnAgregar", True)(0), Button).PerformClick()
                End Using
            End Sub)
        Assert.Equal({"El registro ha sido agregado con éxito."}, seen)
        Assert.Equal("Caja 7", CStr(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT Estacion FROM Clts WHERE ID_Sistema = @i AND C_ciclico = 7", New Hashtable From {{"@i", id}}, _passCs, 30).Rows(0)(0)))
        Assert.Equal(1, LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT ID FROM Clts_Log WHERE UserID = @u AND ID_Sistema = @i AND C_ciclico = 7", New Hashtable From {{"@u", userId}, {"@i", id}}, _passCs, 30).Rows.Count)

        ' Another station stores code 8 once the form is open: the addition fails, and no log entry tells of it.
        seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.DORVOVIK_NET.SystemMaintenanceForm
                    f.Show()
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Clts (ID_Sistema, C_ciclico, Estacion) VALUES (" & id & ", 8, 'Caja 8')", _passCs)
                    DirectCast(f.Controls.Find("cmbSistema", True)(0), ComboBox).SelectedValue = id
                    f.Controls.Find("txtC_ciclico", True)(0).Text = "8"
                    DirectCast(f.Controls.Find("btnAgregar", True)(0), Button).PerformClick()
                End Using
            End Sub)
        Assert.StartsWith("Error: ", seen.Single())
        Assert.Equal(0, LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT ID FROM Clts_Log WHERE ID_Sistema = @i AND C_ciclico = 8", New Hashtable From {{"@i", id}}, _passCs, 30).Rows.Count)
    End Sub

    <Fact>
    Public Sub SystemMaintenance_Quitar_CodeTheChosenSystemLacks_SaysNothingRemoved()
        ' Remove, enabled by code 7 of system A, is clicked after the user has picked system B, which has no code 7.
        Dim newSystem = Function() CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("INSERT INTO IN_Sistema (Clave, Sistema) VALUES (@s, @s); SELECT CAST(SCOPE_IDENTITY() AS INT)", New Hashtable From {{"@s", "S" & Guid.NewGuid().ToString("N").Substring(0, 8)}}, _passCs, 30).Rows(0)(0))
        Dim a = newSystem(), b = newSystem()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Clts (ID_Sistema, C_ciclico, Estacion) VALUES (" & a & ", 7, 'Caja 7')", _passCs)
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.DORVOVIK_NET.SystemMaintenanceForm
                    f.Show()
                    Dim cmb = DirectCast(f.Controls.Find("cmbSistema", True)(0), ComboBox), code = f.Controls.Find("txtC_ciclico", True)(0), quitar = DirectCast(f.Controls.Find("btnQuitar", True)(0), Button)
                    cmb.SelectedValue = a
                    cmb.Focus() : code.Focus() : code.Text = "7" : cmb.Focus()
                    cmb.SelectedValue = b
                    quitar.Focus()
                    quitar.PerformClick()
                End Using
            End Sub, accept:=True)
        Assert.Equal({"Está seguro que desea quitar la estación?"}, seen)
    End Sub

    <Fact>
    Public Sub SystemMaintenance_Editar_FromTheCodeBox_OpensTheHelp()
        ' A code typed, then Tab or a click on Edit: Edit's help runs (its list, or its note that the system has no stations).
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.DORVOVIK_NET.SystemMaintenanceForm
                    f.Show()
                    Dim code = f.Controls.Find("txtC_ciclico", True)(0), editar = DirectCast(f.Controls.Find("btnEditar", True)(0), Button)
                    code.Focus()
                    code.Text = "7"
                    editar.Focus()
                    editar.PerformClick()
                End Using
            End Sub)
        Assert.Single(seen)
    End Sub

End Class
