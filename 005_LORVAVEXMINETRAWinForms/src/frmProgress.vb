' Shows a progress form for long work that runs on the UI thread. The caller sets the bar maximum,
' updates the action label, and calls PerformProgressStep once per unit of work. It also holds
' action and error log text, which the view buttons pass to ShowLog when the caller makes them
' visible.
Imports LORVAVEX.MINETRA.WinForms.Common

Public Class frmProgress

#Region "Private Variables"

    Private m_strAction As String = String.Empty 'Action Log Portion
    Private m_strError As String = String.Empty  'Error Log Portion

#End Region

#Region "Public Methods"

    Public WriteOnly Property ActualAction() As String
        Set(ByVal Value As String)
            Me.lblAction.Text = Value
            ' DoEvents repaints the label while the caller's work blocks the thread, but queued
            ' clicks can also run here.
            Application.DoEvents()
        End Set
    End Property

    Public WriteOnly Property MaximumProgressValue() As Integer
        Set(ByVal value As Integer)
            Me.pbAction.Maximum = value
            ' A step of 1 means a maximum of 10 fills the bar after ten PerformProgressStep calls.
            Me.pbAction.Step = 1
        End Set
    End Property


    ''' <summary>
    ''' Only stored here and empty by default; it is read when the action log button is clicked.
    ''' </summary>
    Public Property ActionLog() As String
        Set(ByVal Value As String)
            m_strAction = Value
        End Set
        Get
            Return m_strAction
        End Get
    End Property

    Public Property ErrorLog() As String
        Set(ByVal Value As String)
            m_strError = Value
        End Set
        Get
            Return m_strError
        End Get
    End Property


    Public WriteOnly Property DisplayActionLog() As Boolean
        Set(ByVal value As Boolean)
            ' The button and its label always show or hide together.
            Me.btnViewActionLog.Visible = value
            Me.lblViewActionLog.Visible = value
        End Set
    End Property

    Public WriteOnly Property DisplayErrorLog() As Boolean
        Set(ByVal value As Boolean)
            Me.btnViewErrorLog.Visible = value
            Me.lblViewErrorLog.Visible = value
        End Set
    End Property

    Public Sub PerformProgressStep()
        Me.pbAction.PerformStep()
        Application.DoEvents()
    End Sub

#End Region

#Region "Private Methods"
    Private Sub btnViewActionLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewActionLog.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The log text passed is whatever it holds at click time.
            ShowLog(y.a(182724419), m_strAction)
        Catch ex As Exception
            MessageBox.Show(y.a(182724446) & ex.Message)
        Finally
            ' Finally restores the cursor even when ShowLog throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnViewErrorLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewErrorLog.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ShowLog(y.a(182724540), m_strError)
        Catch ex As Exception
            MessageBox.Show(y.a(182724504) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
