' Opens a dashboard as a modal form after resolving its id and up to nine parameter answers. With
' a positive session id, the id and answers come from that session's variables; otherwise the
' dashboard runs with no answers. Both routes end in the list-based PerformDashboard, which loads
' the dashboard and its questions, fills the answers through CLS_Report.LoadReportAnswers, writes
' a log entry and shows the form. Errors are reported by message box rather than thrown.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA

Namespace eBOOK
Public Class CLS_DashboardReal

#Region " ATTRIBUTES "

#End Region

#Region " PROPERTIES "

    Public Property Id As Integer
    ''' <summary>
    ''' Passed to CLS_Report.LoadReportAnswers when the answers are filled in.
    ''' </summary>
    Public Property MdiParent As Form
    Public Property UrlDocumentation As String
    Public Property connectionString As String = String.Empty

#End Region

#Region " FUNCTIONS / PROCEDURES "

    ''' <summary>
    ''' Returns the default 0 in every case, because neither branch returns a value and the called
    ''' methods' results are discarded.
    ''' </summary>
    Public Function PerformDashboard(ByVal DashboardId As Integer, ByVal SessionId As Integer) As Integer
        If SessionId > 0 Then
            SetParametersValueDashboard(DashboardId, SessionId)
        Else
            PerformDashboard(DashboardId, New ArrayList)
        End If
    End Function

    ''' <summary>
    ''' Also returns 0 in every path. DashboardId is overwritten locally when the session holds a
    ''' dashboard value, so the caller's value serves only as a fallback.
    ''' </summary>
    Public Function SetParametersValueDashboard(ByVal DashboardId As Integer, ByVal SessionId As Integer) As Integer
        Dim DashboardAnswers As New ArrayList
        Dim StrAnswer, _InternalParameter As String
        Dim oSessVars As CLS_SESS_VARS
        Dim NroParameter As Integer
        _InternalParameter = ""
        Try
            If SessionId > 0 Then
                oSessVars = New CLS_SESS_VARS(SessionId)
                ' If getSessionId is 0, no answers are collected, and the dashboard still runs
                ' with the passed-in id and an empty list.
                If oSessVars.getSessionId <> 0 Then
                    StrAnswer = oSessVars.getVar(String.Format("", _InternalParameter), False)
                    If StrAnswer.Length > 0 Then
                        Try
                            ' This uses an implicit String-to-Integer conversion. A non-numeric
                            ' value throws, the exception is swallowed, and DashboardId is left
                            ' unchanged.
                            DashboardId = StrAnswer
                        Catch ex As Exception
                        End Try
                    End If
                    ' An empty answer keeps its place as Nothing, which LoadReportAnswers reads as
                    ' unanswered, so answer 3 stays the third entry when answer 2 is empty.
                    For NroParameter = 1 To 9
                        StrAnswer = oSessVars.getVar(String.Format("", _InternalParameter, String.Format("", NroParameter)), False)
                        If StrAnswer.Length > 0 Then
                            Try
                                DashboardAnswers.Add(StrAnswer)
                            Catch ex As Exception
                            End Try
                        Else
                            DashboardAnswers.Add(Nothing)
                        End If
                    Next
                    StrAnswer = oSessVars.getVar(String.Format("", _InternalParameter), False)
                    If StrAnswer.Length > 0 Then
                        Try
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
            ' This is reached even when the session lookup found nothing, which makes that case
            ' behave like the SessionId = 0 route.
            PerformDashboard(DashboardId, DashboardAnswers)
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns -1 only when an exception is caught. Every other outcome returns 0, including a
    ''' missing dashboard or a failed parameter check.
    ''' </summary>
    Public Function PerformDashboard(ByVal DashboardId As Integer, ByVal DashboardAnswers As ArrayList) As Integer
        Try
            If DashboardId > 0 Then
                Dim _dashboardBAL As New CLS_DashboardBAL
                Dim _oDashboardInfo As CLS_DashboardInfo = _dashboardBAL.GetEntityObject(DashboardId)
                Dim _dsVariables As List(Of CLS_DashboardQuestionInfo) = _dashboardBAL.GetDashboardsVariables(DashboardId)
                If _oDashboardInfo IsNot Nothing AndAlso _oDashboardInfo.Id > 0 Then
                    ' When CheckParametersStatus is False, nothing is shown and no message
                    ' appears.
                    If _dashboardBAL.CheckParametersStatus(DashboardId) Then
                        ''SET PARAMETERS QUESTIONS....
                        Dim _listReportQuestion As New List(Of CLS_ReportQuestionInfo)
                        For Each _itemQuestion As CLS_DashboardQuestionInfo In _dsVariables
                            _listReportQuestion.Add(CLS_DashboardBAL.GetAsReportQuestion(_itemQuestion))
                        Next
                        Dim _Bitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                        Dim _frmDasboardReal As New Forms.xEBD460010
                        Try
                        _frmDasboardReal.Text = _oDashboardInfo.Name.Trim.ToUpper
                        _frmDasboardReal.DashboardInfo = _oDashboardInfo
                        Dim _result As Boolean = True
                        _frmDasboardReal.Questions = _listReportQuestion
                        ' _result starts as True. The log entry and the dialog happen only if it
                        ' is still True after the answers are loaded.
                        _frmDasboardReal.Answers = CLS_Report.LoadReportAnswers(MdiParent, _listReportQuestion, DashboardAnswers, _result)
                        If _result Then
                            _Bitacora.PushBitacora(gUsuario, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.DashboardReal, String.Format("", _frmDasboardReal.DashboardInfo.Name), CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.eBook)
                            _frmDasboardReal.ShowDialog()
                        End If
                        Finally
                            ' Disposing in Finally releases the form whether ShowDialog ran, was
                            ' skipped, or an assignment threw. Forms shown modally are not
                            ' disposed when they close.
                            _frmDasboardReal.Dispose()
                            _frmDasboardReal = Nothing
                        End Try
                    End If
                Else
                    ' Reached when the id is positive but no dashboard with an Id above zero was
                    ' loaded.
                    MessageBox.Show("" & DashboardId & "", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
            Return -1
        End Try
    End Function

#End Region

End Class
End Namespace
