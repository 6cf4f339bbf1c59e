' Asks the user for a name to save under and accepts it only when it is not empty and does not
' match any entry of NotAllowedNames, ignoring case. The caller sets NotAllowedNames, Intructions,
' FieldPrompt and optionally SelectedName, shows the form, and then reads SelectedName when
' DialogResult is OK. The OK handler rejects an empty name itself and passes the list check to
' VerificaNombresNoPermitidos. Both handlers use bEnableEvents to ignore events while one is
' running, and restore the flag and cursor in Finally.
Imports LORVAVEX.MINETRA.WinForms.Common.Modules
Namespace Common.Forms
Public Class xSaveAs

#Region " Propietades"
    ''' <summary>
    ''' Names the user may not pick. If it is Nothing or empty, the list check is skipped.
    ''' </summary>
    Property NotAllowedNames As List(Of String)
    ''' <summary>
    ''' Reads and writes the text box directly, so a value set before showing becomes the editable
    ''' default.
    ''' </summary>
    Property SelectedName As String
        Get
            Return TextEdit.Text
        End Get
        Set(value As String)
            TextEdit.Text = value
        End Set
    End Property
    Public Property Intructions As String
        Get
            Return InstructionsLabelControl.Text
        End Get
        Set(value As String)
            InstructionsLabelControl.Text = value
        End Set
    End Property
    Public Property FieldPrompt As String
        Get
            Return PromptLayoutControlItem.Text
        End Get
        Set(value As String)
            PromptLayoutControlItem.Text = value
        End Set
    End Property

#End Region

#Region " Sucesos"
    Private Sub _SucesoCargado(sender As Object, e As EventArgs) Handles Me.Load
        ' bStart lets the setup run only on the first Load.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = GET_LANGUAJE_WORD("SaveHeader")
                Me.StatusMinetraXtraStatusBar.FormName = Me.Name
                Try
                    Me.TextEdit.Focus()
                Catch ex As Exception
                    MessageBox.Show(String.Format("SaveAs_Load" + vbNewLine + vbNewLine + "{0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub _Sucesos_Boton_Click(sender As Object, e As EventArgs) Handles OKButtonSimpleButton.Click

        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Only an empty string is caught here, so a name of just spaces goes on to the
                ' list check.
                If Not String.IsNullOrEmpty(TextEdit.Text) Then
                    If VerificaNombresNoPermitidos() Then
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                    Else
                        ' On a form shown with ShowDialog, any DialogResult other than None closes
                        ' it, so a disallowed name ends the dialog with Cancel after the message.
                        Me.DialogResult = DialogResult.Cancel
                    End If
                Else
                    MessageBox.Show(GET_LANGUAJE_WORD("SaveAsError5") & vbNewLine & vbNewLine &
                                    GET_LANGUAJE_WORD("SaveAsError6") & vbNewLine & vbNewLine &
                                    GET_LANGUAJE_WORD("SaveAsMessage5"), GET_LANGUAJE_WORD("ErrorHeader"),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' None keeps the dialog open so the user can type a name.
                    Me.DialogResult = DialogResult.None
                    Me.TextEdit.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveAs__Sucesos_Boton_Click" & vbNewLine & vbNewLine &
                                ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Metodos"
    Private Function VerificaNombresNoPermitidos() As Boolean
        Try
            If Not NotAllowedNames Is Nothing AndAlso NotAllowedNames.Count > 0 Then
                Dim item As String
                For Each item In NotAllowedNames
                    ' True makes the match ignore case, so with "Report" in the list, typing
                    ' "REPORT" is rejected.
                    If String.Compare(item, Me.TextEdit.Text, True) = 0 Then
                        MessageBox.Show(GET_LANGUAJE_WORD("Validation7"),
                                        GET_LANGUAJE_WORD("popUpInformation5"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            ' No Return follows, so after the message the function returns False, the Boolean
            ' default, and the name counts as not allowed.
            MessageBox.Show(String.Format("VerificaNombresNoPermitidos" & vbNewLine & vbNewLine & "{0}", ex.Message))
        End Try
    End Function
#End Region

End Class
End Namespace
