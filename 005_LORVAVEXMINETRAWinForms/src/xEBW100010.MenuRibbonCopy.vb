' Copies menu options and ribbon configuration from a source project into one or more target
' projects, reporting each step through a background callback. LoadMenus reads the source tables,
' and in single-target mode the target's tables, and sends them to the grids as events.
' SetConfigType shapes the tree lists, GetDataTable_Summary builds the per-project progress grid,
' and DoWork_Sabe performs the copy project by project. GetConnection builds a standalone
' configuration, while ChangeConfig99Connection rewrites the shared global CONFIG; that global is
' switched before each ribbon read and each target's copy, and is switched back to the source at
' the end. m_MenuTable and m_RibbonTable are filled by LoadMenus and used by DoWork_Sabe.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraTreeList.Nodes
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xEBW100010

    Inherits eBookGeneralRibbonForm

#Region "Declaraciones"
    Private PRILAZA_EmptyRibbon As DevExpress.XtraEditors.CheckEdit
    Private m_MainView As GridView
    ''' <summary>
    ''' Source project whose menus and ribbon are read and copied; DoWork_Sabe restores the global
    ''' configuration to this project when it ends.
    ''' </summary>
    Private m_ProjectID_From As Integer
    ''' <summary>
    ''' Target project used when m_ProjectsIds is Nothing; in that case it is the only project
    ''' summarised and copied to.
    ''' </summary>
    Private m_ProjectID_To As Integer
    ''' <summary>
    ''' Target list for a multi-project copy. Nothing or a single entry counts as single-target mode
    ''' in LoadMenus and SetConfigType, so destination trees are loaded and shown. With one entry,
    ''' DoWork_Sabe still iterates that entry rather than m_ProjectID_To. An empty list loads no
    ''' destination, summarises no project and copies to none.
    ''' </summary>
    Private m_ProjectsIds As List(Of Integer)
    ''' <summary>
    ''' Channel through which every step reports to the form: grid loads, progress cells, errors,
    ''' and the inhibit and restore of controls.
    ''' </summary>
    Private m_Background As CLS_BackgroundCallBack

    ''' <summary>
    ''' Progress grid rows built by GetDataTable_Summary, three per target project.
    ''' </summary>
    Private m_TableSummary As DataTable
    ''' <summary>
    ''' Source tables captured by LoadMenus. DoWork_Sabe hands them to the copy library and compares
    ''' their row counts with the selected nodes, so LoadMenus must run first.
    ''' </summary>
    Private m_MenuTable As DataTable
    Private m_RibbonTable As DataTable

#End Region

    Private Sub LoadMenus()
        Try
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_GRIDVIEW, .MssgGral = "Menús", .MssgDet = "Leyendo opciones de menú en proyecto origen estudio de licencias/documentación y pruebas"})
            ' Menus are read through an explicit Welravia connection string, but the ribbon table
            ' is read only after the global configuration is switched, so that switch must come
            ' before GetSimpleTable.
            Dim _MENU_SIST As DataTable = (New CLS_MENU With {.ConnectionString = GetConnection(m_ProjectID_From).WelraviaConnectionString}).GetTreeMenuTable
            m_MenuTable = _MENU_SIST
            ' StrValue tags the tree the table belongs to, with "GetWorkplans" for the source and
            ' "GetGroups" for the destination. STR_GRIDVIEW3 carries menus and STR_GRIDVIEW4
            ' carries ribbons.
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_GRIDVIEW3, .StrValue = "GetWorkplans", .TableValue = _MENU_SIST})
            ChangeConfig99Connection(m_ProjectID_From)
            Dim _RIBBON_SIST As DataTable = (New CLS_RibbonConfiguration).GetSimpleTable
            m_RibbonTable = _RIBBON_SIST
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_GRIDVIEW4, .StrValue = "GetWorkplans", .TableValue = _RIBBON_SIST})

            ' Destination tables are loaded only in single-target mode. In that case the global
            ' configuration is left pointing at the target project when this method returns.
            If m_ProjectsIds Is Nothing OrElse m_ProjectsIds.Count = 1 Then
                _MENU_SIST = (New CLS_MENU With {.ConnectionString = GetConnection(m_ProjectID_To).WelraviaConnectionString}).GetTreeMenuTable
                m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_GRIDVIEW3, .StrValue = "GetGroups", .TableValue = _MENU_SIST})
                ChangeConfig99Connection(m_ProjectID_To)
                _RIBBON_SIST = (New CLS_RibbonConfiguration).GetSimpleTable
                m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_GRIDVIEW4, .StrValue = "GetGroups", .TableValue = _RIBBON_SIST})
            End If
            ' Reached only if every read succeeded; on an exception the message box is shown and
            ' STR_FINISHED is not fired.
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_FINISHED})
        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al cargar menús,ribbon. Detalles: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Keys the menu trees by IDCONFIG and the ribbon trees by ID, all with ENTERPRISE_ID as
    ''' parent. Each tree is captioned with its project's name.
    ''' </summary>
    Private Sub SetConfigType()
        Try
            ' If the source lookup returns Nothing, reading its ProjectName throws and the catch
            ' reports it. The target configuration is only read in single-target mode.
            Dim configOri = GetConnection(m_ProjectID_From)
            Dim configDes = GetConnection(m_ProjectID_To)

            Me.grvProjectsTreeList.KeyFieldName = "IDCONFIG"
            Me.grvProjectsTreeList.ParentFieldName = "ENTERPRISE_ID"
            Me.grvProjectsTreeList.OptionsBehavior.PopulateServiceColumns = True
            Me.grvProjectsTreeList.Caption = configOri.ProjectName
            Me.grvTreeListProjects.KeyFieldName = "ID"
            Me.grvTreeListProjects.ParentFieldName = "ENTERPRISE_ID"
            Me.grvTreeListProjects.OptionsBehavior.PopulateServiceColumns = True
            Me.grvTreeListProjects.Caption = configOri.ProjectName

            If m_ProjectsIds Is Nothing OrElse m_ProjectsIds.Count = 1 Then
                Me.leFilterProjects.Visibility = LayoutVisibility.Always
                Me.liFilterProjects.Visibility = LayoutVisibility.Always
                Me.grvProjectsTreeList_des.KeyFieldName = "IDCONFIG"
                Me.grvProjectsTreeList_des.ParentFieldName = "ENTERPRISE_ID"
                Me.grvProjectsTreeList_des.OptionsBehavior.PopulateServiceColumns = True
                Me.grvProjectsTreeList_des.Caption = configDes.ProjectName
                Me.grvTreeListProjects_des.KeyFieldName = "ID"
                Me.grvTreeListProjects_des.ParentFieldName = "ENTERPRISE_ID"
                Me.grvTreeListProjects_des.OptionsBehavior.PopulateServiceColumns = True
                Me.grvTreeListProjects_des.Caption = configDes.ProjectName
            Else
                Me.leFilterProjects.Visibility = LayoutVisibility.Never
                Me.liFilterProjects.Visibility = LayoutVisibility.Never
                Me.grvProjectsTreeList_des.Visible = False
                Me.grvTreeListProjects_des.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error estableciendo tipo de configuración. Detalles: {0}", ex.Message))
        End Try

    End Sub

#Region "Metodos"

#Region "Conexión /Helpers"
    ''' <summary>
    ''' Builds a standalone CLS_Config99 for the project without touching the global configuration.
    ''' The project is looked up in the system first and then through the license service. Nothing
    ''' is returned for an id of zero or less, a project not found, a project Id of zero or less, or
    ''' any exception.
    ''' </summary>
    Public Function GetConnection(ByVal ProjectId As Integer) As CLS_Config99
        Try
            If ProjectId > 0 Then
                Dim _License As New CLS_LicenseServiceProxy
                _License.LicenseServiceActive()
                Dim _Project As CLS_ProjectInfo = (New CLS_Project).GetProjectFromSys(ProjectId)
                If _Project Is Nothing Then
                    _Project = _License.GetProject(ProjectId)
                End If
                If Not _Project Is Nothing Then
                    If _Project.Id > 0 Then
                        Dim _Config As New CLS_Config99 With {.ProjectName = _Project.ConfigurationName, .LicenseSerial = _Project.LicenseSerial, .LicenseObjectId = _Project.LicenseObjectId,
                                                              .ProjectCode = _Project.Id,
                                                              .SystemConnectionString = SqlHelper.BuildSQLConnectionString(_Project.EbookServer, _Project.EbookUser, _Project.EbookPassword, _Project.EbookDatabase),
                                                              .WelraviaConnectionString = SqlHelper.BuildSQLConnectionString(_Project.WelraviaServer, _Project.WelraviaUser, _Project.WelraviaPassword, _Project.WelraviaDatabase),
                                                              .PassConnectionString = SqlHelper.BuildSQLConnectionString(_Project.PasswordServer, _Project.PasswordUser, _Project.PasswordPassword, _Project.PasswordDatabase)
                                                             }
                        ' The CONN_STRING fields mirror the named ones: SIST takes the Welravia
                        ' connection, PASS the password connection and BOOK the System
                        ' connection built from the Ebook fields.
                        _Config.CONN_STRING_SIST = _Config.WelraviaConnectionString
                        _Config.CONN_STRING_PASS = _Config.PassConnectionString
                        _Config.CONN_STRING_BOOK = _Config.SystemConnectionString
                        Return _Config
                    End If
                End If
            End If
            Return Nothing
        Catch
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Does the same lookup as GetConnection, but writes the result into the shared global CONFIG.
    ''' Returns True only after every field was assigned. A bad id, a missing project or a swallowed
    ''' exception returns False, and fields assigned before an exception stay set.
    ''' </summary>
    Public Function ChangeConfig99Connection(ByVal ProjectId As Integer) As Boolean
        Try
            If ProjectId > 0 Then
                Dim _License As New CLS_LicenseServiceProxy
                _License.LicenseServiceActive()
                Dim _Project As CLS_ProjectInfo = (New CLS_Project).GetProjectFromSys(ProjectId)
                If _Project Is Nothing Then
                    _Project = _License.GetProject(ProjectId)
                End If
                If Not _Project Is Nothing Then
                    If _Project.Id > 0 Then
                        With LORVAVEX.EVRERA.GLOBAL.CONFIG
                            .ProjectName = _Project.ConfigurationName
                            .LicenseSerial = _Project.LicenseSerial
                            .LicenseObjectId = _Project.LicenseObjectId
                            .ProjectCode = _Project.Id
                            .SystemConnectionString = SqlHelper.BuildSQLConnectionString(_Project.EbookServer, _Project.EbookUser, _Project.EbookPassword, _Project.EbookDatabase)
                            .WelraviaConnectionString = SqlHelper.BuildSQLConnectionString(_Project.WelraviaServer, _Project.WelraviaUser, _Project.WelraviaPassword, _Project.WelraviaDatabase)
                            .PassConnectionString = SqlHelper.BuildSQLConnectionString(_Project.PasswordServer, _Project.PasswordUser, _Project.PasswordPassword, _Project.PasswordDatabase)
                            .CONN_STRING_SIST = .WelraviaConnectionString
                            .CONN_STRING_PASS = .PassConnectionString
                            .CONN_STRING_BOOK = .SystemConnectionString
                        End With
                        Return True
                    End If
                End If
            End If
        Catch
        End Try
        Return False
    End Function
#End Region
#Region "BackGround Metodos Reporte"
    ''' <summary>
    ''' Builds the progress grid with three rows per target, whose IDs 1, 2 and 3 stand for menus,
    ''' ribbon and ribbon items. Each row starts with a count of 0 and an empty state. These IDs
    ''' equal the StrValue step numbers that DoWork_Sabe sends with each progress event for the same
    ''' project.
    ''' </summary>
    Private Sub GetDataTable_Summary()
        Try

            m_TableSummary = New DataTable()
            With m_TableSummary
                .Columns.Add("ID", GetType(Integer))
                .Columns.Add("PROYECTO", GetType(String))
                .Columns.Add("OPCION_MENU", GetType(String))
                .Columns.Add("RIBBON", GetType(String))
                .Columns.Add("CANTIDAD", GetType(Integer))
                .Columns.Add("ESTADO", GetType(String))
            End With
            ' Example: with m_ProjectsIds Nothing and m_ProjectID_To = 7, one pass adds three rows
            ' for project 7; a list {3, 5} gives six rows.
            For Each _projectId As Integer In If(m_ProjectsIds, New List(Of Integer) From {m_ProjectID_To})
                ' A target whose lookup fails yields Nothing, so reading ProjectName throws. The
                ' whole table build then stops in the catch before the grid is bound.
                Dim _config As CLS_Config99 = GetConnection(_projectId)
                m_TableSummary.Rows.Add(1, _projectId, String.Format("PROYECTO {0} - {1}", _projectId, _config.ProjectName), "Menús", 0, String.Empty)
                m_TableSummary.Rows.Add(2, _projectId, String.Format("PROYECTO {0} - {1}", _projectId, _config.ProjectName), "Ribbon", 0, String.Empty)
                m_TableSummary.Rows.Add(3, _projectId, String.Format("PROYECTO {0} - {1}", _projectId, _config.ProjectName), "Ribbon Items", 0, String.Empty)
            Next
            grdReportResume.DataSource = m_TableSummary
            grdReportResume.Refresh()
            grvReportResume.ExpandAllGroups()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error generando tabla temporal resumend. Detalles:{0}.", ex.Message), STR_WINDOWCAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the selected menu and ribbon nodes into each target in turn. DoSus and DoSusRibbon
    ''' are passed unchanged to SaveMenu and SaveRibbon. Controls stay inhibited until Finally
    ''' restores them.
    ''' </summary>
    Private Sub DoWork_Sabe(ByVal MenuNodes As List(Of TreeListNode), ByVal RibbonNodes As List(Of TreeListNode), ByVal DoSus As Boolean, ByVal DoSusRibbon As Boolean)
        Try
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_INHIBIT_CTRL})

            Dim _configFrom As CLS_Config99 = GetConnection(m_ProjectID_From)

            ' Per-project Try: an exception outside the per-node handlers ends that project's work
            ' without an error event, and the loop continues with the next target.
            For Each _projectId As Integer In If(m_ProjectsIds, New List(Of Integer) From {m_ProjectID_To})
                Try
                    Dim _configTo As CLS_Config99 = GetConnection(_projectId)
                    ' Switches the global configuration to the target before the library writes to
                    ' it; Finally switches it back to the source.
                    ChangeConfig99Connection(_projectId)
                    ' Position counter, not a success count. It starts at 1 and advances in
                    ' Finally on both success and failure, so it numbers the node being processed.
                    Dim _countSucesss As Integer = 1
                    Dim _countErrors As Integer = 0

                    Dim _chkl As New CLS_PrilazaLibrary_BAL
                    '** Menu **'
                    _chkl.Menus = m_MenuTable

                    For Each _row As TreeListNode In MenuNodes
                        Try
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 1, .MssgGral = String.Format("{0} de {1}. Creando menù: {2}", _countSucesss, MenuNodes.Count, _row("NAME"))})
                            Dim _menuId As Integer = CInt(_chkl.SaveMenu(CInt(_row("IDCONFIG")), _configFrom, _configTo, DoSus, True))
                            ' Percent done uses floating division. With 4 nodes the successive
                            ' values are 25, 50, 75 and 100, and with 3 nodes the first is 33.33.
                            ' A failed node sends no percentage but still advances the counter,
                            ' and an empty list never enters the loop, so no division by zero
                            ' occurs.
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .DecimalValue = (_countSucesss * 100) / MenuNodes.Count, .StrValue = 1})
                        Catch ex As Exception
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL_ERROR, .MssgError = String.Format("Error al copiar menú:{0} ({1}). Detalle: {2}", _row("NAME"), _row("ID"), ex.Message)})
                            _countErrors += 1
                        Finally
                            _countSucesss += 1
                        End Try
                    Next
                    ' Closes step 1 at 100% with the OK or error message, chosen by whether any
                    ' menu node failed.
                    m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .DecimalValue = 100, .StrValue = 1, .MssgGral = IIf(_countErrors > 0, STR_MENU_ERROR, STR_MENU_OK)})
                    '**'Menu'**'
                    '** Ribbon **'
                    _countSucesss = 1
                    ' Both counters restart so the ribbon step numbers its own nodes and judges
                    ' success separately from menus.
                    _countErrors = 0
                    _chkl.Ribbon = m_RibbonTable
                    For Each _row As TreeListNode In RibbonNodes
                        Try
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 2, .MssgGral = String.Format("{0} de {1}. Creando menù: {2}", _countSucesss, RibbonNodes.Count, _row.GetValue("ENTERPRISE_ID"))})
                            _chkl.SaveRibbon(CInt(_row.GetValue("ID")), _configFrom, _configTo, DoSusRibbon)
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .DecimalValue = (_countSucesss * 100) / RibbonNodes.Count, .StrValue = 2})
                        Catch ex As Exception
                            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL_ERROR, .MssgError = String.Format("Error al copiar menú:{0} ({1}). Detalle: {2}", _row.GetValue("ENTERPRISE_ID"), _row.GetValue("ID"), ex.Message)})
                            _countErrors += 1
                        Finally
                            _countSucesss += 1
                        End Try
                    Next
                    '**-Ribbon-**'
                    m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .DecimalValue = 100, .StrValue = 2, .MssgGral = IIf(_countErrors > 0, STR_MENU_ERROR, STR_MENU_OK)})
                    Try
                        m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 3, .MssgGral = "Limpiando items fantasmas y obsoletos"})
                        ' Cleanup runs only when the selected node count equals the source row
                        ' count. With 12 rows in m_RibbonTable and 12 ribbon nodes, the target's
                        ' ribbon items are removed and its ribbon deleted; with 11 selected it is
                        ' skipped. Menus follow the same rule below, after ribbons.
                        If m_RibbonTable.Rows.Count = RibbonNodes.Count Then
                            _chkl.RemoveRibbonItems(_configTo)
                            _chkl.DeleteRibbon(_configTo)
                        End If
                        ' Halfway mark for step 3, between the ribbon and menu cleanups.
                        m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 3, .DecimalValue = 50})
                        If m_MenuTable.Rows.Count = MenuNodes.Count Then
                            _chkl.RemoveMenuItems(_configTo)
                            _chkl.DeleteMenu(_configTo)
                        End If
                        m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 3, .MssgGral = STR_MENU_OK, .DecimalValue = 100})
                    Catch ex As Exception
                        ' A cleanup failure reports the error and still closes step 3 at 100%,
                        ' with the error message.
                        m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL_ERROR, .MssgError = String.Format("Error al limpiar fantasmas. Detalle: {0}", ex.Message)})
                        m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_DEF_CELL2, .IntValue = _projectId, .StrValue = 3, .DecimalValue = 100, .MssgGral = STR_MENU_ERROR})
                    End Try
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar ventana de proceso en modo background. Detalle:{0}", ex.Message))
        Finally
            ' Runs even after a failure, so the global configuration ends on the source project
            ' and controls are re-enabled.
            ChangeConfig99Connection(m_ProjectID_From)
            m_Background.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = STR_RESTORE_CTRL})
        End Try
    End Sub

#End Region

#End Region

End Class
