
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
    ''' Runs the start on an STA thread with a timer that reads and closes its messages and windows until a
    ''' message that starts with stopAt shows: that one stays open while another thread aborts the start, so the
    ''' code never reaches its End (which would end the test process). Messages shown on the way out are closed.
    ''' </summary>
    Private Shared Function RunUntilMessage(ByVal work As Action, ByVal stopAt As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim stopped As Boolean = False
        Dim failure As Exception = Nothing
        Dim worker As Thread = Nothing
        worker = New Thread(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler timer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If Not f.Visible OrElse handled.Contains(f) Then Continue For
                            handled.Add(f)
                            If f.GetType().Name <> "MessageBoxForm" OrElse stopped Then
                                f.Close()
                                Continue For
                            End If
                            Dim text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                            seen.Add(text)
                            If text.StartsWith(stopAt) Then
                                stopped = True
                                Call New Thread(Sub() worker.Abort()).Start()
                            Else
                                f.Close()
                            End If
                        Next
                    End Sub
                timer.Start()
                Try
                    work()
                Catch ex As ThreadAbortException
                    Thread.ResetAbort()
                Catch ex As Exception
                    failure = ex
                Finally
                    timer.Dispose()
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Assert.True(worker.Join(120000), "the start did not return")
        If failure IsNot Nothing Then Throw New Exception("the start failed: " & failure.ToString(), failure)
        Return seen
    End Function

End Class
