' A dialog that hosts a button-configuration control, hands it a button-info object on first
' activation, and closes with an OK result after a successful save. The wrapper properties pass
' straight through to the embedded control, so callers can set them before showing the form. The
' flags bStart and bEnableEvents limit setup to one run and stop the handlers from re-entering
' while work is under way.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBook.Forms
    Public Class xEBC750011

        ''' <summary>
        ''' Set before showing to edit an existing object; if it is left Nothing, activation creates
        ''' an empty CLS_ButtonInfo.
        ''' </summary>
        Public Property ProcessInfo As CLS_ButtonInfo

        Public Property ShowGeneralInfoGroup As Boolean
            Get
                Return CtrlButtonConfig.ShowGeneralInfoGroup
            End Get
            Set(value As Boolean)
                CtrlButtonConfig.ShowGeneralInfoGroup = value
            End Set
        End Property

        Public Property EnableProgramName As Boolean
            Get
                Return CtrlButtonConfig.LayoutControlItemProgramName.Enabled
            End Get
            Set(value As Boolean)
                CtrlButtonConfig.LayoutControlItemProgramName.Enabled = value
            End Set
        End Property

        Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
            ' Activated fires each time the form regains focus, so bStart limits this setup to the
            ' first activation.
            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.Text = i18n.Translate("Window Title")
                    FormNameBarStaticItem.Caption = Me.Name
                    Try
                        If ProcessInfo Is Nothing Then
                            ProcessInfo = New CLS_ButtonInfo
                        End If
                        CtrlButtonConfig.ProcessInfo = ProcessInfo
                    Catch ex As Exception
                        MessageBox.Show(String.Format("Error al mostrar el formulario: {0}", ex.Message))
                    Finally
                        ' Finally restores the flag and cursor even when setup throws, so later
                        ' handlers are not left blocked.
                        SetProgramMessage(String.Empty)
                        bEnableEvents = True
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub


        Private Sub BarButtonItemSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSave.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Only a positive result from Save confirms, sets OK and disposes the form;
                    ' zero leaves the dialog open without a message.
                    If CtrlButtonConfig.Save() > 0 Then
                        MessageBox.Show("GUARDADO", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Dispose()
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrio un error z guardar: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub
    End Class
End Namespace
