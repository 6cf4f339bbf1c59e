' Hosts a dashboard control and drives it from a toolbar: on first activation it reads the
' dashboard id from the session variables, builds the dashboard, titles the form, then fills the
' grid, saves it to Excel and applies the zero-display settings. Each toolbar handler clears
' bContinua while it works and restores it in Finally, so clicks that arrive while
' SetProgramMessage pumps messages are ignored. Assigning DashBoard also pushes it into
' CTRL_DashBoard1, so the control and the form always hold the same object. The Crystal button
' saves the grid to a temporary table, downloads the dashboard's attached .rpt file and opens it
' in xEBR110014.
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.Objetos.FichaTecnica
Imports LORVAVEX.EVRERA.GLOBAL

Imports LORVAVEX.MINETRA.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Public Class EC340020

    ''' <summary>
    ''' Backing value for DashBoardId; it keeps the last id assigned even when no dashboard was
    ''' built from it.
    ''' </summary>
    Protected m_DashBoardId As Integer
    Private m_DashBoard As CLS_DashBoard
    Private m_SessionId As Integer
    Public Sub New()

        ' La llamada a InitializeComponent() es necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The setter builds a dashboard only when none exists yet and the id is positive. For example,
    ''' setting 7 first creates CLS_DashBoard(7), but setting 9 afterwards only stores 9 and leaves
    ''' dashboard 7 loaded.
    ''' </summary>
    Public Property DashBoardId() As Integer
        Get
            Return m_DashBoardId
        End Get
        Set(value As Integer)
            m_DashBoardId = value
            If DashBoard Is Nothing Then
                If m_DashBoardId > 0 Then
                    DashBoard = New CLS_DashBoard(m_DashBoardId)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every assignment, including Nothing, is forwarded to CTRL_DashBoard1, which does the actual
    ''' populating and navigation.
    ''' </summary>
    Public Property DashBoard() As CLS_DashBoard
        Get
            Return m_DashBoard
        End Get
        Set(ByVal Value As CLS_DashBoard)
            m_DashBoard = Value
            CTRL_DashBoard1.DashBoard = m_DashBoard
        End Set
    End Property

    Public Property SessionId() As Integer
        Get
            SessionId = m_SessionId
        End Get
        Set(ByVal Value As Integer)
            m_SessionId = Value
        End Set
    End Property

    ''' <summary>
    ''' bInicio limits the loading to the first activation; later activations, such as switching
    ''' back to the form, do nothing. The steps run in order: session variables may set DashBoardId
    ''' and so DashBoard, which is needed by ModifyUI and the control's populate, save and
    ''' zero-display calls.
    ''' </summary>
    Protected Overridable Sub EC340020_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    tslFormName.Text = Me.Name

                    LoadSessionVariables()

                    ' Exit Sub inside the Try still runs Finally, so the cursor and bContinua are
                    ' restored even though the form is closing.
                    If DashBoard Is Nothing Then MessageBox.Show("Tablero Principal no encontrado") : Me.Close() : Exit Sub

                    ModifyUI()
                    ' The control writes its own progress text into the same status label that
                    ' SetProgramMessage uses.
                    CTRL_DashBoard1.StabarInfo = tslProgramMessage

                    SetProgramMessage("Popular tablero principal: ")
                    CTRL_DashBoard1.PopulatePrincipalDashBoard()
                    SetProgramMessage("Salvando información en Excel")
                    CTRL_DashBoard1.SavePrincipalToExcel()
                    SetProgramMessage("Ajustando tablero principal")
                    CTRL_DashBoard1.ApplyShowZerosConfiguration()

                Catch ex As Exception
                    MessageBox.Show("Error cargando tablero principal: " & ex.Message)
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    Protected Overridable Sub tsbHome_Click(sender As Object, e As EventArgs) Handles tsbHome.Click
        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                ' Unlike the other handlers, this sets the label directly without DoEvents.
                tslProgramMessage.Text = "Reload principal"
                CTRL_DashBoard1.ReloadPrincipalDashBoard()
            Catch ex As Exception
                MessageBox.Show("Error navegando a tablero principal " & ex.Message)
            Finally
                tslProgramMessage.Text = String.Empty
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbBack_Click(sender As Object, e As EventArgs) Handles tsbBack.Click
        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Navegar hacia atras: ")
                CTRL_DashBoard1.NavigateBack()
            Catch ex As Exception
                MessageBox.Show("Error navegando a tablero anterior: " & ex.Message)
            Finally
                tslProgramMessage.Text = String.Empty
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbExportExcel_Click(sender As Object, e As EventArgs) Handles tsbExportExcel.Click


        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Exportar a Excel: ")
                ' The export works on the grid as currently displayed, so it reflects any
                ' navigation or zero-hiding already applied.
                CLS_Excel.ExportAndOpenExcelFile(CTRL_DashBoard1.dgvDashBoard)

            Catch ex As Exception
                MessageBox.Show(String.Format("Error exportando a Excel: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                ' The progress bar is hidden here because the export may leave it visible.
                tspProgress.Visible = False
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If

    End Sub

    Protected Overridable Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click

        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Refrescar espacios de trabajo: ")
                Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' After refreshing the workspaces, the principal data is saved to Excel again, the
                ' same as during the initial load.
                CTRL_DashBoard1.RefreshWorkSpace()
                SetProgramMessage("Salvando información en Excel")
                CTRL_DashBoard1.SavePrincipalToExcel()
            Catch ex As Exception
                MessageBox.Show("Error actualizando espacios de trabajo: " & ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                Application.DoEvents()
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbExcelFormattedFile_Click(sender As Object, e As EventArgs) Handles tsbExcelFormattedFile.Click
        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                CTRL_DashBoard1.ShowFormattedExcelFile()
            Catch ex As Exception
                MessageBox.Show("Error al generar formatos: " & ex.Message)
            Finally
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbModifyTables_Click(sender As Object, e As EventArgs) Handles tsbModifyTables.Click
        If bContinua Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Modificar tablas ")
                ' Both empty arguments are passed unchanged; what they select is up to the
                ' control.
                CTRL_DashBoard1.ModifyTables(String.Empty, String.Empty)
            Catch ex As Exception
                MessageBox.Show("Error al modificar tablas: " & ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbExit_Click(sender As Object, e As EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The title uses Prompt and falls back to Name when Prompt is blank. Buttons are only
    ''' disabled, never re-enabled, so a dashboard without a formatted workbook path or Crystal
    ''' report leaves its button off for the life of the form. Any error only produces a message,
    ''' and loading continues.
    ''' </summary>
    Protected Overridable Sub ModifyUI()
        Try
            If m_DashBoard Is Nothing Then
            Else
                With m_DashBoard
                    If .Prompt.Trim = String.Empty Then
                        lblTitle.Text = .Name.Trim
                    Else
                        lblTitle.Text = .Prompt.Trim
                    End If

                    If String.IsNullOrEmpty(.FormattedXlsFullPath) Then
                        tsbExcelFormattedFile.Enabled = False
                    End If

                    If String.IsNullOrEmpty(.CrystalReport) Then
                        tsbCrystal.Enabled = False
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error al actualizar user interface (WinForms): " & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' DoEvents lets the label repaint during the long synchronous calls that follow. It can also
    ''' dispatch queued clicks, which is why the handlers check bContinua.
    ''' </summary>
    Protected Sub SetProgramMessage(ByVal Message As String)
        tslProgramMessage.Text = Message
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' SessionId is looked up as text; a session id of 0 means no session, and the method returns
    ''' without touching DashBoardId. A value such as "12" sets DashBoardId to 12 and builds
    ''' dashboard 12. A non-numeric value such as "abc" makes CInt throw into the empty Catch, so
    ''' DashBoard stays Nothing and the Activated handler then closes the form.
    ''' </summary>
    Protected Sub LoadSessionVariables()
        Dim objSessionVar As CLS_SESS_VARS
        Dim bRaise As Boolean
        Dim TextValue As String
        Try
            objSessionVar = New CLS_SESS_VARS(CStr(SessionId))
            If objSessionVar.getSessionId = 0 Then Exit Sub

            TextValue = objSessionVar.getVar("DashBoardId", bRaise)
            If TextValue.Length > 0 Then
                Try
                    DashBoardId = CInt(TextValue)
                Catch
                End Try

            End If

        Catch ex As Exception
            MessageBox.Show("Error al leer variables de sesion: " & ex.TargetSite.Name & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The grid is first saved to a temporary table for the report to read; then the .rpt attached
    ''' to this dashboard is fetched into a Temp folder under the current directory.
    ''' </summary>
    Private Sub tsbCrystal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCrystal.Click
        Dim dgvTableroMerged As DataGridView


        If bContinua Then
        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Generando DataTable PlanMayor hacia Crystal Report : ")
            dgvTableroMerged = CTRL_DashBoard1.dgvDashBoard

            CTRL_DashBoard1.saveTempTableCrystal(dgvTableroMerged)
            Dim objCls As New CLS_ReportBAL

            Dim ReportDocument As String = Me.GetRPTTablero_FilePath(System.Environment.CurrentDirectory, Me.DashBoardId)
            ' Exit Sub still passes through Finally, which resets the cursor, the label and
            ' bContinua.
            If ReportDocument Is Nothing Then Exit Sub
            ' An empty path means no report is attached to the dashboard, and nothing is opened.
            If ReportDocument.Trim <> String.Empty Then
                With New xEBR110014
                    .SessionId = Me.SessionId
                    .UrlDocumentation = ""
                    .Text = "CRYSTAL REPORT TABLERO TTO" & vbCrLf
                    .Reportinfo = Nothing
                    .ReportAnswers = Nothing
                    .RPTFilePath = ReportDocument

                    ' Inside an MDI container the form is shown as a modeless child and stays
                    ' open. Otherwise it is shown modally and disposed as soon as it closes.
                    If Me.MdiParent IsNot Nothing AndAlso Me.MdiParent.IsMdiContainer Then
                        .MdiParent = Me.MdiParent
                        .Show()
                    Else
                        .ShowDialog()
                        .Dispose()
                    End If

                End With
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR AL EXPORTAR DATATABLE DE PLAN MAYOR" & vbCrLf & ex.TargetSite.Name & vbCrLf & ex.Message)

        Finally
            SetProgramMessage(String.Empty)
            tspProgress.Visible = False
            Cursor = Cursors.Default
            bContinua = True
        End Try
        End If

    End Sub

    ''' <summary>
    ''' The DashBoardId parameter hides the property of the same name, and the caller passes the
    ''' property value. A null or blank Path throws, and the Crystal handler shows that error. The
    ''' function returns String.Empty when no report file is attached to the dashboard; otherwise it
    ''' returns whatever DownloadFileData returns.
    ''' </summary>
    Function GetRPTTablero_FilePath(ByVal Path As String, ByVal DashBoardId As Integer) As String
        Dim FileName As String = String.Empty
        Dim File As String = String.Empty

        If Path Is Nothing Then Throw New Exception("Ruta de archivo no indicado")
        If Path.Trim = String.Empty Then Throw New Exception("Ruta de archivo no indicado")

        Dim FileObj As New CLS_FileAttach() With {.ConnectionString = CONFIG.SystemConnectionString}
        ' The attachment is looked up by the dashboard-Crystal-report entity type and the
        ' dashboard id.
        Dim FileInfo As CLS_FileAttachInfo = FileObj.GetFileAttach(cENTITY_TYPE.DASHBOARD_CRYSTAL_REPORT_RPT, DashBoardId, True)
        If String.IsNullOrEmpty(FileInfo.FileName) Then
            Return File
        End If

        ' The target folder is the given path with "Temp" appended, each passed through mod_path_.
        FileName = mod_path_(mod_path_(Path) & "Temp")
        File = FileObj.DownloadFileData(FileInfo, FileName)
        Return File
    End Function
End Class
