' Prompts the user for one date. Callers set the instruction text and field caption, show the
' form, then read SelectedDate once DialogResult is OK. Each property reads and writes its control
' directly, so values set before showing appear on load. bEnableEvents blocks re-entrant handling
' while the load or OK logic runs.
Imports LORVAVEX.MINETRA.Core.Extensions

Namespace Common.Forms
Public Class SimpleDateSelection
    ''' <summary>
    ''' Returns the editor's raw EditValue as Object, so it is Nothing when no date is chosen and
    ''' callers must cast it.
    ''' </summary>
    Public Property SelectedDate() As Object
        Get
            Return DateDateEdit.EditValue
        End Get
        Set(ByVal value As Object)
            DateDateEdit.EditValue = value
        End Set
    End Property

    Public Property Intructions() As String
        Get
            Return InstructionsLabelControl.Text
        End Get
        Set(ByVal value As String)
            InstructionsLabelControl.Text = value
        End Set
    End Property

    Public Property FieldPrompt() As String
        Get
            ' The caption is the layout item wrapping the date editor.
            Return LayoutControlItem4.Text
        End Get
        Set(ByVal Value As String)
            LayoutControlItem4.Text = Value
        End Set
    End Property

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' bStart limits this setup to the first Load event.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.str_WFGM_MinetraUserAuditForm.CapSelection()
                Me.StatusMinetraXtraStatusBar.FormName = Me.Name
                Try
                    DateDateEdit.Focus()

                Catch ex As Exception
                    MessageBox.Show(String.Format(My.Resources.str_WFGM_FormException, ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' Only Nothing counts as empty; otherwise focus returns to the editor and the form
                ' stays open.
                If Me.DateDateEdit.EditValue IsNot Nothing Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show(My.Resources.str_WFGM_ValueMayNotBeEmpty, My.Resources.cap_WFGM_InvalidValue, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.DateDateEdit.Focus()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.str_WFGM_FormException, ex.Message))
            Finally
                ' The Finally block restores the flag and cursor even when Close or the message
                ' box throws.
                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
End Namespace
