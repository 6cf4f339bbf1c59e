' Holds part of a ribbon form that edits a user's schedule-like settings: day checkboxes, start
' and ending hour and minute combos, a period range and code lookups. CargarCombos runs once to
' fill the range combos, pick default selections and bind the position and group lookups. It then
' clears and disables the fields and, when UserInitialsParm is set, loads that user's data.
' Control_KeyDown lets Enter move focus forward like Tab. The bStart and bEnableEvents flags are
' shared with the rest of the class and decide whether setup runs and whether other event handlers
' react.
Namespace DORVOVIK.Forms
Partial Public Class xPWC100011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents ComboEndingHour As System.Windows.Forms.ComboBox
    Friend WithEvents ckMonday As System.Windows.Forms.CheckBox
    Friend WithEvents ckTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents lblPUES_CODIGO_Destino As System.Windows.Forms.Label
    Friend WithEvents CboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents ckWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents lblPersonaCodigo As System.Windows.Forms.Label
    Friend WithEvents ckThursday As System.Windows.Forms.CheckBox
    Friend WithEvents lblEndingDate As System.Windows.Forms.Label
    Friend WithEvents lblEndingHour As System.Windows.Forms.Label
    Friend WithEvents ComboStartMinute As System.Windows.Forms.ComboBox
    Friend WithEvents ckFriday As System.Windows.Forms.CheckBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblPERS_CODIGO As System.Windows.Forms.Label
    Friend WithEvents lblStartHour As System.Windows.Forms.Label
    Friend WithEvents ComboEndingMinute As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPeriod2 As System.Windows.Forms.ComboBox
    Friend WithEvents ckSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents lblStartMinute As System.Windows.Forms.Label
    Friend WithEvents lblEndingMinute As System.Windows.Forms.Label
    Friend WithEvents ckSunday As System.Windows.Forms.CheckBox
    Friend WithEvents ComboPeriod1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonImageCollectionLarge As DevExpress.Utils.ImageCollection
    Friend WithEvents btnClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnRibbonSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtCodigoWfc As DevExpress.XtraEditors.TextEdit

#Region " Funciones y Subs "

    ''' <summary>
    ''' One-shot form setup; its signature matches an event handler, so it can be wired to a form
    ''' event, and later calls do nothing.
    ''' </summary>
    Private Sub CargarCombos(sender As Object, e As System.EventArgs)

        ' bStart is cleared before anything else, so even if setup fails or is skipped below, it
        ' is not retried.
        If Me.bStart Then
            Me.bStart = False

            ' If events are already suppressed, setup is skipped entirely, and because bStart is
            ' now False it will not run later either.
            If Me.bEnableEvents Then
                ' Turning bEnableEvents off keeps other handlers from reacting to the
                ' SelectedIndex and DataSource changes made below.
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' *********************************************************************************
                ' Status Bar
                ' *********************************************************************************

                Me.FormNameBarStaticItem.Caption = Me.Name

                Try
                    ' *********************************************************************************
                    ' Combos 
                    ' *********************************************************************************

                    Me.llenarcombo(Me.ComboPeriod1, 1, 31)
                    ' The same bounds are passed for both period combos, and the same for each
                    ' hour and minute pair, so each pair offers matching choices.
                    Me.llenarcombo(Me.ComboPeriod2, 1, 31)
                    Me.llenarcombo(Me.CboStartHour, 0, 23)
                    Me.llenarcombo(Me.ComboEndingHour, 0, 23)
                    Me.llenarcombo(Me.ComboStartMinute, 0, 59)
                    Me.llenarcombo(Me.ComboEndingMinute, 0, 59)

                    ' Defaults select the first entry for the period start and the last entry for
                    ' its end, giving the widest range the lists allow.
                    Me.ComboPeriod1.SelectedIndex = 0
                    Me.ComboPeriod2.SelectedIndex = Me.ComboPeriod2.Items.Count - 1

                    Me.CboStartHour.SelectedIndex = 0
                    Me.ComboStartMinute.SelectedIndex = 0

                    ' The ending time defaults to the last hour and last minute entries, the
                    ' latest time the lists offer, while the start time takes the first entries.
                    Me.ComboEndingHour.SelectedIndex = Me.ComboEndingHour.Items.Count - 1
                    Me.ComboEndingMinute.SelectedIndex = Me.ComboEndingMinute.Items.Count - 1

                    ' *********************************************************************************

                    ' Positions
                    Dim sData As DataTable = LORVAVEX.EVRERA.Classes.CLS_PUESTO.GetAllPuestos_

                    If sData IsNot Nothing Then
                        ' A DataTable bound as DataSource is shown through its DefaultView, so
                        ' setting this sort orders the dropdown by description.
                        sData.DefaultView.Sort = FieldPuesDescripcion
                        Me.cboPERS_DESCRIPCION_Destino.DataSource = sData
                        Me.cboPERS_DESCRIPCION_Destino.DisplayMember = FieldPuesDescripcion
                        Me.cboPERS_DESCRIPCION_Destino.ValueMember = FieldPuesCodigo
                    End If

                    ' Group
                    Dim mData As DataTable = LORVAVEX.EVRERA.Classes.CLS_GROUP.GetAllGroups_

                    ' If the lookup returns Nothing, the group combo is left unbound and setup
                    ' continues.
                    If mData IsNot Nothing Then
                        mData.DefaultView.Sort = FieldGrupDescripcion
                        Me.cboPERS_DESCRIPCION.DataSource = mData
                        Me.cboPERS_DESCRIPCION.DisplayMember = FieldGrupDescripcion
                        Me.cboPERS_DESCRIPCION.ValueMember = FieldPuesCodigo
                    End If

                    ' Clearing and disabling happen after binding, so the fields start empty and
                    ' read-only until a user is loaded.
                    Me.LimpiezaDatos()
                    Me.EnableFields(False)

                    ' A user is loaded on open only when initials were supplied and the lookup by
                    ' those initials finds a user.
                    If UserInitialsParm.Length > 0 Then
                        Try
                            Me.txtCodigoWfc.Text = UserInitialsParm

                            If LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(Me.txtCodigoWfc.Text) IsNot Nothing Then
                                ' Calls the LostFocus handler directly with Nothing as its event
                                ' args to run the same logic as leaving the code box, before
                                ' LoadUserData.
                                Me.txtCodigoWfc_LostFocus(Me.txtCodigoWfc, Nothing)
                                Me.LoadUserData()
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    ' *********************************************************************************

                Catch ex As Exception
                    ' On any failure in the setup above, the message is shown and the form stays
                    ' open with whatever was already loaded.
                    MessageBox.Show(String.Format("Error on loading form data: {0}", ex.Message))
                Finally

                    ' The Finally block runs on success or error, so the cursor is always restored
                    ' and events are re-enabled.
                    SetProgramMessage(String.Empty)

                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True

                End Try
            End If
        End If

    End Sub

#End Region

#Region " Objetos controles func "

    Private Sub Control_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)

        ' Enter moves focus to the next control in tab order, as Tab does.
        If e.KeyCode = Keys.Return Then
            Me.ProcessTabKey(True)
        End If

    End Sub

#End Region

End Class
End Namespace
