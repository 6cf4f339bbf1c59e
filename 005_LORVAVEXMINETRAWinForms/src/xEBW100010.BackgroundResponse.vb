' Applies progress messages from a background task to this form, choosing the action by the step
' tag in each response. The steps fill the plan and group tree lists, show or hide the loading
' splash, write per-row results into the summary grid, append failures to a log file, and report
' the outcome. "lchkPlans_0" turns off events and the wizard's Next button, and among the handled
' steps only "END-WAY" turns them back on. Any exception raised while handling a step is caught
' and shown as a warning.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Controls

Partial Public Class xEBW100010
    Inherits eBookGeneralRibbonForm

    Private memoDetail As MemoEdit
    Private layoutItemDetail As LayoutControlItem
    Private prilazaDetail As CheckEdit
    Private wAlertInfo As CTRL_LoadingSplash
    Private dtTable As DataTable
    ''' <summary>
    ''' Replaced with empty lists at step "lchkPlans_0", before any tree list is filled.
    ''' </summary>
    Private planIds As List(Of Integer)
    Private groupIds As List(Of Integer)

    Private Sub Response(ByVal sender As Object, ByVal e As CLS_BackgroundResponse)

        Try
            Select Case e.Response.StepCustom
                Case "lchkPlans_0"
                    Me.bEnableEvents = False
                    Me.WizExcuteExport.AllowNext = False
                    Me.planIds = New List(Of Integer)
                    Me.groupIds = New List(Of Integer)
                ' One step tag can arrive more than once, and StrValue decides which tree gets the
                ' table; only the workplan tree is checked in full after binding.
                Case "lchkPlans_1"
                    If e.Response.StrValue = "GetWorkplans" Then
                        Me.grvProjectsTreeList.DataSource = e.Response.TableValue
                        Me.grvProjectsTreeList.CheckAll()
                    End If

                    If e.Response.StrValue = "GetGroups" Then
                        Me.grvProjectsTreeList_des.DataSource = e.Response.TableValue
                    End If

                Case "lchkGroups_1"
                    If e.Response.StrValue = "GetWorkplans" Then
                        Me.grvTreeListProjects.DataSource = e.Response.TableValue
                        Me.grvTreeListProjects.CheckAll()
                    End If
                    If e.Response.StrValue = "GetGroups" Then
                        Me.grvTreeListProjects_des.DataSource = e.Response.TableValue
                    End If

                Case "ShowSplash"
                    If Not Me.wAlertInfo.Visible Then
                        Me.wAlertInfo.Show()
                    End If
                    Me.wAlertInfo.SetCaption(e.Response.MssgGral)
                    Me.wAlertInfo.SetDescription(e.Response.MssgDet)

                ' Passes caption and description to Show in one call, unlike "ShowSplash", which
                ' shows the splash only when hidden and then sets each text.
                Case "ShowSplashFix"
                    Me.wAlertInfo.Show(e.Response.MssgGral, e.Response.MssgDet)

                Case "HideSplash"
                    If Me.wAlertInfo.Visible Then
                        Me.wAlertInfo.Hide()
                    End If

                Case "END"
                    ' Finds the result row by both PROYECTO and ID. If nothing matches, the
                    ' index is -1, the row lookup throws, and the Catch reports it.
                    Dim index As String = Me.m_TableSummary.Select().ToList().FindIndex(Function(row) row("PROYECTO") = e.Response.IntValue AndAlso row("ID") = e.Response.StrValue)
                    ' A zero or negative amount leaves column 4 as it was, and column 5 changes
                    ' only for a non-empty message; the String index is converted back with CInt.
                    If e.Response.DecimalValue > 0 Then _
                        Me.m_TableSummary.Rows(CInt(index))(4) = e.Response.DecimalValue

                    If Not String.IsNullOrEmpty(e.Response.MssgGral) Then _
                        Me.m_TableSummary.Rows(CInt(index))(5) = e.Response.MssgGral

                    ' Binds the grid to m_TableSummary again so the edited cells appear.
                    Me.grdReportResume.DataSource = Me.m_TableSummary
                    Me.grdReportResume.Refresh()

                ' Binds the task's own table, so m_TableSummary stays unbound from the grid until
                ' the next "END" step.
                Case "END-OK"
                    Me.grdReportResume.DataSource = e.Response.TableValue
                    Me.grdReportResume.Refresh()

                Case "failed-identifi"
                    ' Appends by reading the whole log and writing it back with the new line
                    ' added; when the file is absent it is created holding only this line.
                    If System.IO.File.Exists(My.Resources.ResManager.GetString("log10")) Then
                        CLS_FileAccess.WriteTextFile(My.Resources.ResManager.GetString("log10"), CLS_FileAccess.ReadTextFile(My.Resources.ResManager.GetString("log10")) & e.Response.MssgError & vbNewLine)
                    Else
                        CLS_FileAccess.WriteTextFile(My.Resources.ResManager.GetString("log10"), e.Response.MssgError & vbNewLine)
                    End If

                ' Hides the splash before the modal message box so it does not stay over it.
                Case "END-ROLLBACK"
                    If Me.wAlertInfo.Visible Then _
                        Me.wAlertInfo.Hide()

                    MessageBox.Show(e.Response.MssgError, My.Resources.FORMS.error251, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case "END-WAY"
                    Me.WizExcuteExport.AllowNext = True
                    MessageBox.Show(My.Resources.ResManager.GetString("Msg_346"), My.Resources.FORMS.info179, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.bEnableEvents = True
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.Mssgs.error061, ex.Message), My.Resources.FORMS.info179, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without setting Cancel on the event arguments.
    ''' </summary>
    Private Sub OnFormClosing_Event(ByVal sender As Object, ByVal e As CancelEventArgs)
        MyBase.Close()
    End Sub

    Private Sub xtpl_010_Info_CommitCompleted(sender As Object, e As CancelEventArgs)
        MyBase.Close()
    End Sub

End Class
