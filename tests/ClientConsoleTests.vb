
''' <summary>
''' Program 007, the Welravia client console, against the SQL Server stand-in (SqlServerFixture). Its start runs
''' through the program's own entry point (My.MyApplication, the application framework).
''' </summary>
Public Class ClientConsoleTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _fixture As SqlServerFixture

    Public Sub New(ByVal fixture As SqlServerFixture)
        _fixture = fixture
    End Sub

    <Fact>
    Public Sub Start_NoLicenceRegistered_SaysSoAndEnds()
        ' The console reads Config.xml in its working folder: the stand-in's settings with a project name.
        Dim folder = Path.Combine(Path.GetTempPath(), "welravia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim cfg As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        cfg.ConfigFileName = _fixture.ConfigFile
        cfg.Read()
        cfg.ProjectName = "Welravia"
        cfg.ConfigFileName = Path.Combine(folder, "Config.xml")
        cfg.LoadXMLSchema()
        cfg.Save()
        Dim entry As MethodInfo = GetType(SessionLog).Assembly.EntryPoint
        Dim before = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = folder
            Dim seen = RunUntilMessage(Sub() entry.Invoke(Nothing, New Object() {New String() {}}), "Esta versión de software es de uso específico")
            Assert.StartsWith("Esta versión de software es de uso específico", seen.LastOrDefault())
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    ''' <summary>
    ''' Log-in (the main window's close, F12 project switch and /AD start sign in again through it): 005's
    ''' CLS_User.Login shows the log-in dialog; the user's login and password, checked against the Pass
    ''' database, fill the console's user object, and the dialog's Cancel refuses the log-in.
    ''' </summary>
    <Fact>
    Public Sub Login_UserFromPass_FillsTheUser_CancelRefuses()
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = _fixture.ConfigFile
        config.Read()
        config.CONN_STRING_PASS = config.PassConnectionString
        Dim login = "W" & (Environment.TickCount And &HFFFFFF).ToString("X6")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format(
            "INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, Nivel, DiaLIni, DiaLFin, HoraIni, HoraFin, DiasLaborales) " &
            "VALUES ('WU', 'Usuario Welravia', '{0}', '{1}', 1, 1, 31, '1900-01-01 00:00:00', '1900-01-01 23:59:00', 'LMXJVSD')",
            login, LORVAVEX.EVRERA.Funciones.Codifica_("CLAVE1")), config.CONN_STRING_PASS)

        Dim user As New LORVAVEX.EVRERA.Classes.CLS_USUARIO
        Dim accepted As Boolean
        RunWithDialog(Sub() accepted = New LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes.CLS_User().Login(user, Nothing, False, Nothing, String.Empty),
                      Sub(dialog)
                          Control(dialog, "txtUsuario").Text = login
                          Control(dialog, "txtContraseña").Text = "CLAVE1"
                          CType(Control(dialog, "btnAceptar"), Button).PerformClick()
                      End Sub)
        Assert.True(accepted)
        Assert.True(user.Existe)
        Assert.Equal("Usuario Welravia", user.Nombre)
        Assert.Equal(1, user.Nivel)

        RunWithDialog(Sub() accepted = New LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes.CLS_User().Login(New LORVAVEX.EVRERA.Classes.CLS_USUARIO, Nothing, False, Nothing, String.Empty),
                      Sub(dialog) CType(Control(dialog, "btnCancelar"), Button).PerformClick())
        Assert.False(accepted)
    End Sub

    Private Shared Function Control(ByVal form As Form, ByVal name As String) As Control
        Return CType(form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form), Control)
    End Function

    ''' <summary>Runs work on an STA thread; the first modal dialog it shows is handed to answer.</summary>
    Private Shared Sub RunWithDialog(ByVal work As Action, ByVal answer As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler timer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If f.InvokeRequired OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                            timer.Stop()
                            answer(f)
                            Exit For
                        Next
                    End Sub
                timer.Start()
                Try
                    work()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        ' A start stuck in a window must not keep the test process alive after the run.
        worker.IsBackground = True
        worker.Start()
        Assert.True(worker.Join(60000), "the dialog did not close")
        If failure IsNot Nothing Then Throw New Exception("the log-in failed: " & failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Runs the start on an STA thread with a timer that reads and closes its messages and windows until a
    ''' message that starts with stopAt shows: that one stays open while the timer aborts the start, so the
    ''' code never reaches its End (which would end the test process). Messages shown on the way out are closed.
    ''' </summary>
    Private Shared Function RunUntilMessage(ByVal work As Action, ByVal stopAt As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim stopped As Boolean = False
        Dim stopBox As Form = Nothing
        Dim failure As Exception = Nothing
        Dim worker As Thread = Nothing
        Dim tick As EventHandler = Nothing
        tick = Sub(sender, e)
                   ' A timer that outlives the run is ticked by Mono on a later thread: it stops there.
                   If Thread.CurrentThread IsNot worker Then DirectCast(sender, System.Windows.Forms.Timer).Stop() : Return
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       ' Only this run's windows (Application.OpenForms holds every thread's), and never the stop message.
                       If f.InvokeRequired OrElse Not f.Visible OrElse f Is stopBox Then Continue For
                       If f.GetType().Name = "MessageBoxForm" AndAlso handled.Add(f) AndAlso Not stopped Then
                           Dim text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                           seen.Add(text)
                           If text.StartsWith(stopAt) Then
                               stopped = True
                               stopBox = f
                               ' Mono's timer that throws out of its Tick never ticks again: a new one closes the
                               ' messages that the start's Catch blocks show on the way out.
                               StartTimer(tick)
                               Thread.CurrentThread.Abort()
                           End If
                       End If
                       ' Closed again on each tick until it goes: a box still loading stays open at first.
                       f.Close()
                   Next
               End Sub
        worker = New Thread(
            Sub()
                StartTimer(tick)
                Try
                    work()
                Catch ex As ThreadAbortException
                    Thread.ResetAbort()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        ' A start stuck in a window must not keep the test process alive after the run.
        worker.IsBackground = True
        worker.Start()
        Assert.True(worker.Join(120000), "the start did not return; it showed: " & String.Join(" | ", seen))
        If failure IsNot Nothing Then Throw New Exception("the start failed: " & failure.ToString(), failure)
        Return seen
    End Function

    Private Shared Sub StartTimer(ByVal tick As EventHandler)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, tick
        timer.Start()
    End Sub

    ''' <summary>
    ''' Log-in refused by the user's schedule (no working day), then the dialog closed with its close box: the console's
    ''' user object is not filled with the refused user.
    ''' </summary>
    <Fact>
    Public Sub Login_RefusedBySchedule_ThenClosed_LeavesTheUserUnfilled()
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = _fixture.ConfigFile
        config.Read()
        config.CONN_STRING_PASS = config.PassConnectionString
        Dim login = "H" & (Environment.TickCount And &HFFFFFF).ToString("X6")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format(
            "INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, Nivel, DiaLIni, DiaLFin, HoraIni, HoraFin, DiasLaborales) " &
            "VALUES ('HU', 'Usuario Horario', '{0}', '{1}', 1, 1, 31, '1900-01-01 00:00:00', '1900-01-01 23:59:00', '       ')",
            login, LORVAVEX.EVRERA.Funciones.Codifica_("CLAVE1")), config.CONN_STRING_PASS)

        Dim user As New LORVAVEX.EVRERA.Classes.CLS_USUARIO
        RunWithDialog(Sub() Call New LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes.CLS_User().Login(user, Nothing, True, Nothing, String.Empty),
                      Sub(dialog)
                          Control(dialog, "txtUsuario").Text = login
                          Control(dialog, "txtContraseña").Text = "CLAVE1"
                          ' The schedule's message is closed by a timer of its own, as the user would.
                          Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
                          AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList().ForEach(Sub(f) f.Close())
                          closer.Start()
                          CType(Control(dialog, "btnAceptar"), Button).PerformClick()
                          closer.Stop()
                          dialog.Close()
                      End Sub)
        Assert.False(user.Existe)
        Assert.Equal(String.Empty, user.Nombre)
    End Sub

End Class
