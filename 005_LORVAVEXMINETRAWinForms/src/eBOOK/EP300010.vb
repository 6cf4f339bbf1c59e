' Shows a progress dialog while a virtual book is created and updated for a book id. On its first
' activation, the form may replace the constructor's id with one read from a session. It then
' starts two foreground threads: one ticks a progress bar and an elapsed-time title once a second,
' and the other finds the book, builds and updates the virtual book, and reports the outcome. On
' success the worker aborts the ticker, and when it finishes it asks the UI thread to close the
' form; closing also aborts the ticker. Worker threads touch controls only through the
' Invoke-based setters at the end.
Imports System.Threading
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
Public Class EP300010

    Public Sub New(ByVal BookId As Integer)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        _BookId = BookId

    End Sub

#Region " Attributes & Properties "
    Private _BookId As Integer
    ''' <summary>
    ''' Holds the ticker thread running _ThreadRefreshMV, kept here so that both the worker and
    ''' Form_Closing can abort it.
    ''' </summary>
    Private _Session As Threading.Thread
    Private _Thread As Threading.Thread
    ''' <summary>
    ''' Tick counters for the title: this one counts loop passes and carries into _indicatorSeconds
    ''' after 60, which in turn carries into _indicatorMinutes after 60.
    ''' </summary>
    Private _indicatorMilliseconds As Integer
    Private _indicatorSeconds As Integer
    Private _indicatorMinutes As Integer
    Private _bFirstLoad As Boolean = True
    Private _bFirstActivation As Boolean = True
    ''' <summary>
    ''' Optional numeric session id; when it is set before activation, getParametersFromSession can
    ''' read the book id from that session.
    ''' </summary>
    Private _SessionId As String = String.Empty
    Public WriteOnly Property SessionId() As String
        Set(value As String)
            _SessionId = value
        End Set
    End Property

#End Region


#Region " Handle Functionalities "
    ''' <summary>
    ''' Delegate signatures used to Invoke the string and integer setters on the UI thread from
    ''' worker threads.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal t As String)
    Public Delegate Sub SetTextCallback2(ByVal val1 As Integer)

#Region " Form "
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires every time the form regains focus, so this flag limits setup and thread
        ' start to the first activation.
        If _bFirstActivation Then
            _bFirstActivation = False
            If _bFirstLoad Then

                Try
                    _bFirstLoad = False
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Must run before the worker starts, because _ThreadLoadBooks reads _BookId
                    ' and this call may overwrite it.
                    getParametersFromSession()

                    ' ----------------------------------
                    _Session = New Thread(AddressOf _ThreadRefreshMV)
                    ' This is a foreground thread with no exit of its own. It is stopped by the
                    ' Abort in _ThreadLoadBooks after a successful update, or when the form closes.
                    _Session.IsBackground = False
                    _Session.Name = "AutoUpdateLoadVirtualBooks"
                    _Session.Start()

                    ' ----------------------------------
                    _Thread = New Thread(AddressOf _ThreadLoadBooks)
                    _Thread.IsBackground = False
                    _Thread.Name = "DoAutoUpdateLoadVirtualBooks"
                    _Thread.Start()

                Catch ex As Exception
                    MessageBox.Show("Error while executing the __Form_Activated() method on EP300010 Form: " & _
                      ex.TargetSite.Name & "(): " & ex.Message(), _
                      "Exception !", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    ' _bFirstLoad is set back here, but _bFirstActivation already blocks any later
                    ' pass through this block.
                    _bFirstLoad = True
                End Try


            End If
        End If
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If _Session IsNot Nothing AndAlso _Session.IsAlive Then
            ' Stops the endless ticker; as a foreground thread it would otherwise keep running
            ' after the form closes.
            _Session.Abort()
        End If
    End Sub
#End Region

#Region " Thread "
    Private Sub _ThreadLoadBooks()
        Try
            Call Me.setText_Message(My.Resources.pml_strProcessing & "...")
            Application.DoEvents()

            ' Ids of zero or below are rejected with a warning before any lookup is made.
            If _BookId > 0 Then
                Dim _BookInfo As New CLS_BookInfo()
                _BookInfo.Id = _BookId
                _BookInfo.IsVirtualBook = True
                ' Looks the id up as a virtual book; only the first match's Name is used, and only
                ' in the status message.
                Dim books As List(Of CLS_BookInfo) = (New CLS_Book).SimpleHelp_FindBy(_BookInfo)
                If books IsNot Nothing AndAlso books.Count > 0 Then
                    Call Me.setText_Message(My.Resources.pmsg_CreatingVirtualBook)
                    Application.DoEvents()

                    Dim bookv As New CLS_BookVirtual(_BookId)
                    Call Me.setText_Message(My.Resources.pmsg_VirtualBook & books(0).Name & My.Resources.pmsg_WasCreatedPlsReloadDesktop)
                    Application.DoEvents()
                    ' A non-negative return counts as success; a negative value shows the update
                    ' error instead.
                    If CLS_BookVirtual.UpdateVirtualBook(_BookId) >= 0 Then
                        MyBase.DialogResult = DialogResult.OK
                        Application.DoEvents()

                        ' The ticker is stopped before the blocking success message box appears.
                        If _Session IsNot Nothing AndAlso _Session.IsAlive Then
                            _Session.Abort()
                        End If

                        ' ----------------------------------
                        MessageBox.Show(My.Resources.pmsg_catalogloadedsuccessfuly, My.Resources.pmsg_aplicationonerror, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Application.DoEvents()
                    Else
                        MessageBox.Show(My.Resources.pmsg_errorwhileUpdatingNewCataloginfo, My.Resources.pmsg_aplicationonerror, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(My.Resources.pmsg_CatalogIdDoesNotExit, My.Resources.pmsg_aplicationonerror, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show(My.Resources.pmsg_NoBookIdProvidedPleaseReportSolmelioIT, My.Resources.pmsg_aplicationstatuserror, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            Me.setText_Message(ex.Message)

            MessageBox.Show(My.Resources.pmsg_ErrorOnThreadRoutine & ex.TargetSite.Name & "(): " & ex.Message, _
                            "Exception !", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every outcome, including exceptions, so the dialog is asked to close; the
            ' check skips Invoke when the handle was never created or the form is already
            ' disposed.
            If Me.IsHandleCreated AndAlso Not Me.IsDisposed Then
                Me.Invoke(New MethodInvoker(AddressOf closeForm))
            End If
        End Try
    End Sub

    Private Sub closeForm()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loops until aborted, once a second: it advances the bar by a fiftieth of Maximum (or by 200
    ''' when Maximum is 0 or less) and wraps to 0 past Maximum; for example, Maximum 100 and Value
    ''' 98 give 100, then 102 wraps to 0.
    ''' </summary>
    Private Sub _ThreadRefreshMV()
        Dim thrValue As Integer

        While True
            If Me.pbIndicator.Maximum > 0 Then
                thrValue = CInt(Me.pbIndicator.Maximum / 50)
            Else
                thrValue = 200
            End If

            Dim ctrValue As Integer = Me.pbIndicator.Value + thrValue
            If ctrValue > Me.pbIndicator.Maximum Then ctrValue = 0
            Call Me.setValue_Progress(ctrValue)
            Me._indicatorMilliseconds += 1

            If Me._indicatorMilliseconds >= 60 Then
                _indicatorMilliseconds = 0
                Me._indicatorSeconds += 1

                If Me._indicatorSeconds >= 60 Then
                    Me._indicatorSeconds = 0
                    Me._indicatorMinutes += 1
                End If
            End If

            ' The title shows the three counters as two-digit fields, for example 00:01:05 after
            ' 65 passes.
            Call Me.setText_Me(Format(Me._indicatorMinutes, "00") & ":" & Format(Me._indicatorSeconds, "00") & ":" & Format(Me._indicatorMilliseconds, "00"))

            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

        End While

    End Sub

    Private Sub getParametersFromSession()
        Try
            ' Each nested guard leaves the constructor's _BookId unchanged when the session id is
            ' absent, blank, non-numeric or not positive, or when the session lookup returns 0.
            If _SessionId IsNot Nothing Then
                If _SessionId.Trim() <> String.Empty Then
                    If IsNumeric(_SessionId) Then
                        If CInt(_SessionId) > 0 Then
                            Dim SessionVars As CLS_SESS_VARS = New CLS_SESS_VARS(_SessionId)
                            If SessionVars.getSessionId <> 0 Then
                                Dim isThere As Boolean
                                Dim BookId As String = SessionVars.getVar(My.Resources.pml_strBookIdSessionKey, isThere)
                                ' An empty value leaves _BookId as it was; a non-numeric value
                                ' makes CInt throw, which lands in the Catch below.
                                If BookId.Length > 0 Then
                                    _BookId = CInt(BookId)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.pmsg_errwhilegettingsessionparams & ex.TargetSite.Name & "(): " & ex.Message, _
                            "Exception !", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Common Functions "
    Private Sub setText_lbTitle(ByVal t As String)
        Me.lbTitle.Text = t
    End Sub

    Private Sub setText_lbMessage(ByVal t As String)
        Me.lbMessage.Text = t
    End Sub

    Private Sub setValue_pbIndicator(ByVal val As Integer)
        Me.pbIndicator.Value = val
    End Sub

    ''' <summary>
    ''' setText_Me, setText_Message and setValue_Progress are the entry points for worker threads:
    ''' from another thread they run the plain setter on the UI thread through a synchronous Invoke,
    ''' and otherwise they call it directly.
    ''' </summary>
    Private Sub setText_Me(ByVal t As String)
        If Me.lbTitle.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setText_lbTitle)
            Me.Invoke(d, New Object() {t})
        Else
            Me.setText_lbTitle(t)
        End If
    End Sub

    Private Sub setText_Message(ByVal t As String)
        If Me.lbMessage.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setText_lbMessage)
            Me.Invoke(d, New Object() {t})
        Else
            Me.setText_lbMessage(t)
        End If
    End Sub

    Private Sub setValue_Progress(ByVal val As Integer)
        If Me.pbIndicator.InvokeRequired Then
            Dim d As New SetTextCallback2(AddressOf setValue_pbIndicator)
            Me.Invoke(d, New Object() {val})
        Else
            Me.setValue_pbIndicator(val)
        End If
    End Sub

#End Region
#End Region

End Class
End Namespace
