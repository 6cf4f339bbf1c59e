' Hosts a form whose two buttons open modal dialogs: xEBR160011 from SMTPSettingsButton, and
' xEBC360011 with an Unknown tab from AutomaticActionsButton, which also passes on this form's
' advanced-mode flag. Each handler clears the shared bEnableEvents flag before it works and
' restores it in Finally. Clicks that arrive while a dialog is open are therefore ignored. Any
' exception ends in an information message box rather than escaping.
Namespace eBook.Forms
Public Class xEBC350011

#Region " Private Members "

    ''' <summary>
    ''' Backs AdvancedMode and is read only when the flag is forwarded to xEBC360011.
    ''' </summary>
    Private m_AdvancedMode As Boolean

#End Region

#Region " Public Properties "

    Public Property AdvancedMode As Boolean
        Get
            Return m_AdvancedMode
        End Get
        Set(ByVal value As Boolean)
            m_AdvancedMode = value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub xEBC350011_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Both bStart and bEnableEvents stay cleared during setup and are restored in Finally, so
        ' a nested Load or event raised meanwhile skips this block.
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then

                bEnableEvents = False
                SetProgramMessage(mo.a(183077100)) 'Cargando pantalla.
                Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name

                Try
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Buttons Events"

    Private Sub SMTPButton_Click(sender As Object, e As EventArgs) Handles SMTPSettingsButton.Click

        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                Using [oF] As New xEBR160011()
                    [oF].ShowDialog(Me)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, mo.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                ' Runs even when the dialog throws, so the buttons never stay disabled.
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    Private Sub LDAPButton_Click(sender As Object, e As EventArgs) Handles AutomaticActionsButton.Click
        If bEnableEvents = True Then

            bEnableEvents = False
            SetProgramMessage(mo.a(183077084)) 'Cargando pantalla.

            Try
                Using [oF] As New xEBC360011(xEBC360011.Tab.Unknown)
                    ' Set before ShowDialog so the dialog already has the mode when its own Load
                    ' runs.
                    [oF].AdvancedMode = m_AdvancedMode
                    With [oF]
                        .ShowDialog()
                        .Dispose()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, mo.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

#End Region


End Class
End Namespace
