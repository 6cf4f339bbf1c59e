
' Mono's WinForms crashes (SIGSEGV in its drawing) when windows of two threads run at once, and the programs share
' LORVAVEX.EVRERA.GLOBAL.CONFIG: the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a program's code on an STA thread of its own, with a timer that reads and closes every message box
''' (Mono's MessageBoxForm, its text in msgbox_text) and every window the code opens as a dialog, so no run waits for a hand;
''' what it saw is returned in order (a message's text, a window's type name).
''' The programs end the process (End) after a refusal: stopAtFirstMessage aborts the thread once the first
''' message is read, before the code reaches End. With accept, a message is answered with its accept button (OK, Yes)
''' rather than closed.
''' </summary>
Friend Module ProgramRunner
    Public Function Run(ByVal work As Action, Optional ByVal stopAtFirstMessage As Boolean = False, Optional ByVal onWindow As Action(Of Form) = Nothing, Optional ByVal accept As Boolean = False) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim tick As EventHandler = Nothing
        Dim worker As Thread = Nothing
        tick = Sub(sender, e)
                   ' A run's timer outlives its thread when the code never pumped messages (it failed first), and Mono
                   ' then ticks it on the next run's thread: it stops there.
                   If Thread.CurrentThread IsNot worker Then DirectCast(sender, System.Windows.Forms.Timer).Stop() : Return
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       ' Application.OpenForms holds every thread's windows: only this run's count.
                       If f.InvokeRequired OrElse Not f.Visible Then Continue For
                       If f.GetType().Name = "MessageBoxForm" Then
                           ' Closed again on each tick until it goes: a window under a box, or still loading, stays open at first.
                           If accept AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                           If Not handled.Add(f) Then Continue For
                           seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                           If stopAtFirstMessage AndAlso seen.Count = 1 Then
                               ' Mono's timer that throws out of its Tick stays busy and never ticks again: a new one
                               ' closes the messages that the code's Catch blocks show on the way out.
                               StartTimer(tick)
                               Thread.CurrentThread.Abort()
                           End If
                       ElseIf f.Modal Then
                           Dim first = handled.Add(f)
                           If first Then seen.Add(f.GetType().Name)
                           If onWindow IsNot Nothing Then onWindow(f)
                           ' A message that the window shows while it closes runs inside this tick: a new timer reads it.
                           If first Then StartTimer(tick)
                           f.Close()
                       End If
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
                Finally
                    ' The windows that the run closed and the code left undisposed go here, on their own thread: left to the
                    ' finalizer, one owned by a window already gone lays that window out again and stalls the run's end.
                    ' A window that shows a message while it goes adds to handled, hence the copy.
                    For Each f In handled.ToList()
                        Try
                            If Not f.IsDisposed Then f.Dispose()
                        Catch ex As Exception
                        End Try
                    Next
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        ' A start stuck in a window must not keep the test process alive after the run.
        worker.IsBackground = True
        worker.Start()
        Assert.True(worker.Join(120000), "the program's code did not return")
        If failure IsNot Nothing Then Throw New Exception("the program's code failed: " & failure.ToString(), failure)
        Return seen
    End Function

    Private Sub StartTimer(ByVal tick As EventHandler)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 250}
        AddHandler timer.Tick, tick
        timer.Start()
    End Sub
End Module

''' <summary>
''' Program 011, the report launcher: its Main (LaunchModule, reached as the program's entry point) against the SQL
''' Server stand-in. Its strings are hidden (ResourceStrings.a returns String.Empty): its messages are empty, and the
''' session-id prefix, empty, matches every argument, so arguments that reach the sign-in carry "=<n>" and `login password reportId`
''' fails on the first one; a report runs through a session's variables.
''' </summary>
Public Class ReportLauncherTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _entry As MethodInfo = GetType(UserContext).Assembly.EntryPoint
    Private ReadOnly _config As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99

    Public Sub New(ByVal fixture As SqlServerFixture)
        ' LaunchModule.Config reads <StartupPath>\Config<hidden>.xml: pointed at the stand-in's file instead.
        _config = DirectCast(_entry.DeclaringType.GetField("Config").GetValue(Nothing), LORVAVEX.EVRERA.BusinessLayer.CLS_Config99)
        _config.ConfigFileName = fixture.ConfigFile
    End Sub

    <Fact>
    Public Sub Main_NoArguments_ReadsConfigurationAndShowsItsNotice()
        Dim seen = ProgramRunner.Run(Sub() _entry.Invoke(Nothing, New Object() {New String() {}}))
        Assert.Equal(1, seen.Count)
        Assert.Same(_config, LORVAVEX.EVRERA.GLOBAL.CONFIG)
        Assert.Contains("Initial Catalog=Pass", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS, StringComparison.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub Main_WrongLogin_RefusesTheSignIn()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = Nothing
        Dim seen = ProgramRunner.Run(Sub() _entry.Invoke(Nothing, New Object() {New String() {"nobody=1", "wrong=1", "5=1", "x=1"}}), stopAtFirstMessage:=True)
        Assert.Equal({""}, seen)
        Assert.Null(LORVAVEX.EVRERA.GLOBAL.gUsuario)
    End Sub

    <Fact>
    Public Sub Main_LoginPasswordReportId_StopsAtTheHiddenSessionPrefix()
        ' The empty session prefix takes "login" for a session argument, and it holds no "=<n>".
        Dim ex = Assert.Throws(Of Exception)(Sub() ProgramRunner.Run(Sub() _entry.Invoke(Nothing, New Object() {New String() {"login", "password", "5"}})))
        Assert.IsType(Of IndexOutOfRangeException)(ex.InnerException.InnerException)
    End Sub

    <Fact>
    Public Sub Main_Session_RunsTheReportItsVariablesName()
        ' A session row and its variable ID (the report id), then the report's row: Main reads the session's
        ' variables and PerformReport opens the report in its review screen.
        _config.Read()
        Dim cs = _config.SystemConnectionString
        Dim insert = Function(sql As String, values As Object()) As Integer
                         Using cmd As New System.Data.SqlClient.SqlCommand(sql & "; SELECT SCOPE_IDENTITY()")
                             For k = 0 To values.Length - 1
                                 cmd.Parameters.AddWithValue("@p" & k, values(k))
                             Next
                             Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(cmd, cs))
                         End Using
                     End Function
        Dim name = "R" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim reportId = insert("INSERT INTO BK_REPORT (NAME, DESCRIPTION, REPORTTYPE, CONFIGURATION, ISACTIVE, ACTIVE) VALUES (@p0, @p1, 0, '', 'y', '1')", {name, "sales"})
        Dim sessionId = insert("INSERT INTO LORVAVEX.EBOOK_VARS_SESSION (IUSUARIO) VALUES (@p0)", {"ADM"})
        insert("INSERT INTO LORVAVEX.EBOOK_VARS_SESSION (ID_SESSIONP, VARNAME, VARVALUE) VALUES (@p0, 'ID', @p1)", {sessionId, CStr(reportId)})
        Dim viewer As LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBR110013 = Nothing
        Dim seen = ProgramRunner.Run(Sub() _entry.Invoke(Nothing, New Object() {New String() {"=" & sessionId}}),
                                     onWindow:=Sub(f) viewer = TryCast(f, LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBR110013))
        Assert.Equal({"xEBR110013"}, seen)
        Assert.Equal(name, viewer.Reportinfo.Name)
        Assert.Equal(sessionId, viewer.SessionId)
    End Sub

    <Fact>
    Public Sub BookLoadForm_Query_LoadsAllItsRows()
        ' The wait window counts the query's rows, then reads them into its table.
        _config.Read()
        _config.CONN_STRING_BOOK = _config.SystemConnectionString
        Dim load As BookLoadForm = Nothing
        Dim seen = ProgramRunner.Run(Sub()
                                         load = New BookLoadForm("SELECT ID, NAME FROM eBOOK_CONF_BLOQ WHERE ID > 0 ORDER BY NAME")
                                         GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(load, {EventArgs.Empty})
                                     End Sub)
        Assert.Empty(seen)
        Using cmd As New System.Data.SqlClient.SqlCommand("SELECT COUNT(*) FROM eBOOK_CONF_BLOQ")
            Assert.Equal(CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(cmd, _config.SystemConnectionString)), load.GetResultTable().Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ParseArguments_DocToken_TakesItsReportId()
        Dim reportId = _entry.DeclaringType.GetField("ReportId")
        reportId.SetValue(Nothing, 0)
        Dim seen = ProgramRunner.Run(Sub() _entry.DeclaringType.GetMethod("ParseArguments", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {New String() {"DOC:5"}}), stopAtFirstMessage:=True)
        Assert.Empty(seen)
        Assert.Equal(5, reportId.GetValue(Nothing))
    End Sub
End Class
