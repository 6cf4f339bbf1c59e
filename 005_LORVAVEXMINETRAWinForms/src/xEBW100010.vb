' Drives a DevExpress wizard form that picks projects from the license service and exports checked
' deliverables from two tree lists. On load it fetches the licensed project list, stores it
' through CLS_Project, reads it back into a DataTable for the project combo, and sets up the
' background runner whose callback receives later results. Wizard Next clicks are dispatched by
' comparing the current page's Text with each page's Text. Project selection fills m_ProjectsIds
' and starts LoadMenus on a thread, the export page requires at least one checked node, and the
' execute page starts DoWork_Sabe on a thread. The tree-list handlers keep folder and leaf icons
' in step with each node's children.
Imports System.Threading
Imports System.Windows.Forms
Imports DevExpress.XtraWizard
Imports DevExpress.XtraGrid

Imports DevExpress.XtraTreeList.Nodes

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns

Imports LORVAVEX.MINETRA.CoreFoundation.BaseLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.BUSINESSLOGIC
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class xEBW100010
    Inherits eBookGeneralRibbonForm

#Region "Implementación: Inicialización controles"
    ''' <summary>
    ''' Designer controls declared WithEvents so handlers can be bound to their events.
    ''' </summary>
    Friend WithEvents ExportGridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ExportGridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ExportProgressBarRepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents ExportGridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ExportButtonEditRepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' btn_Execute is a WizardPage; its Text is what the Next handler matches to start the export.
    ''' </summary>
    Friend WithEvents btn_Execute As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ExportMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ExportTreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExportTreeListColumn8 As DevExpress.XtraTreeList.Columns.TreeListColumn
#End Region

#Region "Eventos de Formulario"

    Private Sub OnEBW100010_Load(sender As Object, e As EventArgs)
        Try
            CType(FormNameBarStaticItem, BarItem).Caption = Name

            ' IsCloudActive must run first, because it stores the project list that
            ' OnCargarComboProjects reads back. Any exception from it jumps to the Catch, leaving
            ' the combo, m_ProjectsIds, m_ProjectID_From and m_Background unset.
            IsCloudActive()
            OnCargarComboProjects()

            m_ProjectsIds = New List(Of Integer)

            ' The current project's code; the selection logic compares every chosen ID against it.
            m_ProjectID_From = CONFIG.ProjectCode

            ' The callback is attached once, here. Every background run started through m_Background
            ' reports to OnConsolidationCallBack.
            m_Background = New CLS_BackgroundCallBack
            ' Response receives GralCallBack from every thread started through RunMethod; a second
            ' AddHandler would make it run twice per callback.
            AddHandler m_Background.GralCallBack, AddressOf Response

            wAlertInfo = New LORVAVEX.EVRERA.Controls.CTRL_LoadingSplash(Me, LORVAVEX.EVRERA.Controls.CTRL_LoadingSplash.eLoadingType.Lorvavex, DevExpress.Utils.HorzAlignment.Default)
        Catch ex As Exception
            MessageBox.Show(String.Format(msg_ErrorGeneral, ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Each page is identified by its Text, so two pages sharing a caption would take the same
    ''' branch. Setting Handled = True keeps the wizard on the current page.
    ''' </summary>
    Private Sub OnWizard_CommandButtonClick(sender As Object, e As WizardCommandButtonClickEventArgs)

        Dim page As String
        Try
            page = e.Page.Text

            Select Case page
                Case btn_SelectProjects.Text
                    ' With one row selected, the id is read from the focused row and becomes
                    ' the whole of m_ProjectsIds.
                    If ContractorGridView.GetSelectedRows.Count = 1 Then
                        ' The ID comes from the focused row's display text and is converted
                        ' implicitly to the field types.
                        m_ProjectID_To = ContractorGridView.GetRowCellDisplayText(ContractorGridView.FocusedRowHandle, "ID_PROYECTO")
                        m_ProjectsIds = New List(Of Integer)

                        m_ProjectsIds.Add(ContractorGridView.GetRowCellDisplayText(ContractorGridView.FocusedRowHandle, "ID_PROYECTO"))

                        ' Picking only the current project stops the wizard: with From 12 and To
                        ' 12 the message shows and the page stays.
                        If m_ProjectID_To = m_ProjectID_From Then
                            MessageBox.Show("Debe Seleccionar el Proyecto a Validar y Consolidar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            e.Handled = True
                        Else
                            m_Background.RunMethod(New Thread(AddressOf LoadMenus))
                            SetConfigType()
                            e.Handled = False
                        End If
                        ' Runs whether or not the move was blocked.
                        GetDataTable_Summary()
                    ElseIf ContractorGridView.GetSelectedRows.Count > 1 Then
                        m_ProjectsIds = New List(Of Integer)
                        For Each item In ContractorGridView.GetSelectedRows
                            ' Compares as Double against m_ProjectID_From and skips the current
                            ' project. Selecting IDs 12, 15 and 20 with From 12 leaves
                            ' m_ProjectsIds = {15, 20}. If every selected row is the current
                            ' project, the list stays empty and the wizard still advances.
                            If m_ProjectID_From <> CDbl(ContractorGridView.GetRowCellDisplayText(item, "ID_PROYECTO")) Then
                                m_ProjectsIds.Add(CInt(ContractorGridView.GetRowCellDisplayText(item, "ID_PROYECTO")))
                            End If
                        Next
                        ' Here the summary is built before LoadMenus starts, the reverse of the
                        ' single-row branch.
                        GetDataTable_Summary()
                        m_Background.RunMethod(New Thread(AddressOf LoadMenus))
                        SetConfigType()
                        e.Handled = False
                    Else
                        MessageBox.Show("Debe Seleccionar el (los) Proyecto(s) a Validar y Consolidar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        e.Handled = True
                    End If
                Case btn_Export.Text
                    ' Either tree list can supply the deliverables; having nothing checked in both
                    ' blocks the move.
                    If grvProjectsTreeList.GetAllCheckedNodes.Count > 0 OrElse grvTreeListProjects.GetAllCheckedNodes.Count > 0 Then
                        e.Handled = False
                    Else
                        MessageBox.Show("Debe Seleccionar al menos un Entregable a Exportar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        e.Handled = True
                    End If
                Case WizExcuteExport.Text
                    ' Once this page is reached, cancel is disabled and the final page may finish.
                    WizExcuteExport.AllowCancel = False
                    WizardPage2.AllowFinish = True
                Case btn_Execute.Text
                    ' Both flags are read here, on the UI thread, before the export thread starts;
                    ' CBool turns an unset Nothing into False. The checked-node lists, by
                    ' contrast, are fetched inside the lambda, so they are read when the new
                    ' thread runs.
                    Dim flagComponentes = CBool(Me.prilazaComponentesExportarWizard.EditValue)
                    Dim flagCarpetas = CBool(Me.prilazaCarpetasAnexasExportarWizard.EditValue)
                    ' The export runs on its own thread through m_Background, so the wizard can advance
                    ' without waiting for it.
                    m_Background.RunMethod(New Thread(Sub() DoWork_Sabe(grvProjectsTreeList.GetAllCheckedNodes, grvTreeListProjects.GetAllCheckedNodes, flagComponentes, flagCarpetas)))
                    e.Handled = False
                Case WizardPage2.Text
                    WizardPage2.AllowFinish = True
            End Select

        Catch ex As Exception
            ' Only the formatted message carries over; the original exception is not attached as
            ' InnerException, so its stack trace does not reach callers.
            Dim mEx As New Exception(String.Format(msg_ErrorGeneral, ex.Message))
            Throw mEx
        End Try
    End Sub
    Private Sub OnWizard_CommandButtonBack(sender As Object, e As WizardCommandButtonClickEventArgs)

        Try

            ' Back is refused only from the WizExcuteExport page; every other page goes back
            ' normally.
            If e.Page.Text = WizExcuteExport.Text Then
                e.Handled = True
            End If

        Catch ex As Exception
            Throw New Exception(String.Format(msg_ErrorGeneral, ex.Message))
        End Try
    End Sub
#End Region

#Region "Eventos trlEntregables"
    ''' <summary>
    ''' Icon 0 marks a node with children and 1 marks a leaf. Only the node and its direct children
    ''' are updated; deeper nodes get their icons when their own parents expand.
    ''' </summary>
    Private Sub OnBeforeExpander_BeforeExpand(sender As Object, e As NodeEventArgs)
        If e.Node.HasChildren Then
            e.Node.ImageIndex = 0

            For Each tmp As TreeListNode In e.Node.Nodes
                If tmp.HasChildren Then
                    tmp.ImageIndex = 0
                Else
                    tmp.ImageIndex = 1
                End If
            Next
        Else
            e.Node.ImageIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Same icon rule as BeforeExpand, applied on collapse.
    ''' </summary>
    Private Sub OnBeforeExpander_BeforeCollapse(sender As Object, e As NodeEventArgs)
        If e.Node.HasChildren Then
            e.Node.ImageIndex = 0

            For Each tmp As TreeListNode In e.Node.Nodes
                If tmp.HasChildren Then
                    tmp.ImageIndex = 0
                Else
                    tmp.ImageIndex = 1
                End If
            Next
        Else
            e.Node.ImageIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Same icon rule, applied before a node is checked.
    ''' </summary>
    Private Sub OnBeforeExpander_BeforeCheckedNode(sender As Object, e As NodeEventArgs)
        If e.Node.HasChildren Then
            e.Node.ImageIndex = 0

            For Each tmp As TreeListNode In e.Node.Nodes
                If tmp.HasChildren Then
                    tmp.ImageIndex = 0
                Else
                    tmp.ImageIndex = 1
                End If
            Next
        Else
            e.Node.ImageIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Same rule before a node is unchecked, so icons stay correct whichever of these events
    ''' reaches a node first.
    ''' </summary>
    Private Sub OnBeforeExpander_BeforeUncheckedNode(sender As Object, e As NodeEventArgs)
        If e.Node.HasChildren Then
            e.Node.ImageIndex = 0

            For Each tmp As TreeListNode In e.Node.Nodes
                If tmp.HasChildren Then
                    tmp.ImageIndex = 0
                Else
                    tmp.ImageIndex = 1
                End If
            Next
        Else
            e.Node.ImageIndex = 1
        End If
    End Sub
#End Region

#Region "Métodos"

    Private Sub OnCargarComboProjects()
        Dim Atable As DataTable
        Try
            ' Reads back the list IsCloudActive stored. A Nothing or empty list leaves the combo's
            ' DataSource unchanged.
            Dim CloudProjectsList As List(Of CLS_ProjectInfo) = New CLS_Project().DeserializeProjects()
            If CloudProjectsList IsNot Nothing AndAlso CloudProjectsList.Count > 0 Then
                Atable = New DataTable
                With Atable.Columns
                    ' Column order must match the Rows.Add call below: Id, configuration name,
                    ' executable version.
                    .Add("ID_PROYECTO", GetType(Integer))
                    .Add(col_ProjectsConfig, String.Empty.GetType())
                    .Add(col_ProjectsVersion, String.Empty.GetType())
                End With

                For Each item As CLS_ProjectInfo In CloudProjectsList
                    Atable.Rows.Add(item.Id, item.ConfigurationName, item.Exe_Version)
                Next
                cmbListaProyectos.DataSource = Atable
            End If
        Catch ex As Exception
            ' Errors are shown rather than rethrown, so Load goes on to create m_Background.
            MessageBox.Show(String.Format(msg_ErrorProjectList, ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Always returns True, and Load ignores the result. What matters is the side effect of
    ''' fetching the licensed projects and storing them for OnCargarComboProjects. Errors from the
    ''' proxy are not caught here and reach Load's Catch.
    ''' </summary>
    Private Function IsCloudActive() As Boolean

        Dim _projectInfoList As List(Of CLS_ProjectInfo)
        Dim LicenseServiceProxy As New CLS_LicenseServiceProxy

        LicenseServiceProxy.LicenseServiceActive()

        Dim tmpProjects = LicenseServiceProxy.GetProjects(CONFIG.LicenseSerial)
        _projectInfoList = tmpProjects
        ' The fetched list is stored without any check on its contents, so the next
        ' deserialization reflects this query.
        Call New CLS_Project().SerializeProjects(_projectInfoList)

        Return True
    End Function
#End Region

End Class
