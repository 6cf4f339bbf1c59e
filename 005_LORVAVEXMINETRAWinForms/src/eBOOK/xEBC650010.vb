' A wizard form that copies a work from a chosen source work and lets the user move field entries
' between a source list and a destination list. On the first enable it sets its title and loads
' its controls once. Moving forward from the first page checks the two required inputs and, when
' the first entry is selected, confirms that the source work exists through CLS_Book. The two
' buttons move the focused field between the lists. The shared flag bEnableEvents stops a handler
' from running again while another guarded handler is still busy.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
Partial Public Class xEBC650010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents lciBottomDown As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eisTop As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents eisBottom As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents eisLeft As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents eisRight As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PrilazaDown As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PrilazaBootomUP As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents TxtLevelGroup As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' Fields move between this list and ucBookFieldsDestino only through the two button handlers
    ''' below. Each move adds a clone of the focused item to the other list and then removes the
    ''' original.
    ''' </summary>
    Private WithEvents ucBookFieldsOrigem As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Private ucBookFieldsDestino As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    ''' <summary>
    ''' Set during forward validation from CLS_Book.ChkifBookExists.
    ''' </summary>
    Private bBookExists As Boolean
    ''' <summary>
    ''' Holds the source work name read from lkeCopyDataFromBook during validation. It is reset to
    ''' "Selecione" each time the name checks run.
    ''' </summary>
    Private _NewBookNameToEdit As String

    Private this_TreeCfg As CLS_BookTreeStructCfgInfo
    ''' <summary>
    ''' Plain get and set over this_TreeCfg with no checks. Nothing in this file reads it.
    ''' </summary>
    Public Property TreeCfg As CLS_BookTreeStructCfgInfo
        Get
            Return this_TreeCfg
        End Get
        Set(value As CLS_BookTreeStructCfgInfo)
            this_TreeCfg = value
        End Set
    End Property

    Private Sub xEBC650010_EnabledChanged(sender As Object, e As EventArgs)
        ' bStart is cleared before any loading, so later enable changes do nothing, even if
        ' LoadControlsData fails.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                ' Turning bEnableEvents off keeps other guarded handlers idle while
                ' LoadControlsData fills the controls.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Me.Text = BpService.GetGeneralTaskDescription()
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    LoadControlsData()

                Catch ex As Exception
                    ' The error is logged and shown, not rethrown, so the form stays open with
                    ' whatever data had loaded.
                    Dim msg As String = String.Format("Ocorreu um erro ao carregar os dados: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(msg, MDL_Globals.System_ShowExceptionAlertCaption, EventLogEntryType.Error, MDL_Globals.System_ShowWarningAlertCaption)
                    System.Windows.Forms.MessageBox.Show(msg)
                Finally
                    ' The Finally block restores the flag and the cursor on both success and
                    ' failure, so later events are not blocked.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default

                End Try
            End If

        End If

    End Sub

    Private Sub WizardPage1_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                ' Only moving forward is validated; going back always passes.
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

                    ' Both required checks run. If both fail, ErrorText keeps the second message
                    ' and focus ends on lkeCopyDataFromBook.
                    If String.IsNullOrEmpty(PrilazaBookToCopy.Text) = True Then
                        e.Valid = False
                        e.ErrorText = "O Nome do Trabalho é preenchimento obrigatório."
                        PrilazaBookToCopy.Focus()
                    End If

                    If lkeCopyDataFromBook.EditValue Is Nothing Then
                        e.Valid = False
                        e.ErrorText = "O preenchimento do Trabalho de origem dos dados é obrigatória."
                        lkeCopyDataFromBook.Focus()
                    End If

                    ' The name checks below run only when the first entry of PrilazaBookToCopy is
                    ' selected.
                    If PrilazaBookToCopy.SelectedIndex = 0 Then
                        Dim BLL_Book As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        Dim emptyBK As New CLS_BookInfo

                        bBookExists = BLL_Book.ChkifBookExists("txtNewBookName.Text")

                        _NewBookNameToEdit = "Selecione"
                        ' "Selecione" is treated as no choice. For example, if the lookup still
                        ' shows "Selecione", the exception on the Else branch is thrown and the
                        ' page stays invalid.
                        If lkeCopyDataFromBook.Text <> "Selecione" Then
                            _NewBookNameToEdit = String.Format("{0}", lkeCopyDataFromBook.Text)
                            ' Formatting the lookup text gives an empty string when the lookup has
                            ' no text, which leads to the "inválido" exception.
                            If String.IsNullOrEmpty(_NewBookNameToEdit) = False Then
                                ' A name that does not exist as a work is rejected.
                                If BLL_Book.ChkifBookExists(_NewBookNameToEdit) = False Then
                                    Throw New Exception(String.Format("[{0}] não é um nome válido de trabalho. Por favor, tente outro.", _NewBookNameToEdit))
                                End If

                            Else
                                Throw New Exception(String.Format("[{0}] inválido. Tente outro por favor.", _NewBookNameToEdit))

                            End If

                        Else
                            Throw New Exception("O Trabalho que se pretende copiar, não foi preenchido. Tente outro por favor.")

                        End If

                    End If
                End If

            Catch ex As Exception
                ' Every exception, including the ones thrown on purpose above, ends here. It marks
                ' the page invalid, writes to the event log and shows a message box, so the wizard
                ' does not advance.
                e.Valid = False
                Dim msg As String = String.Format("Ocorreu um erro ao importar os dados: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(msg, MDL_Globals.System_ShowExceptionAlertCaption, EventLogEntryType.Error, MDL_Globals.System_ShowWarningAlertCaption)
                System.Windows.Forms.MessageBox.Show(msg)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    Private Sub xEBC650010_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Whatever the reason for closing, the dialog result is always set to OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub WizardControl1_PageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangedEventArgs)
        ' MarkActivityEndDone runs only when WizardPage2 is reached by moving forward, not when
        ' returning to it.
        If e.Page Is WizardPage2 Then
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                MarkActivityEndDone()
                Dim f As New Forms.xEBA110012
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler does not check bEnableEvents. It asks for confirmation whenever the destination
    ''' holds a positive multiple of 5 items. For example, with 5 or 10 items the user is asked;
    ''' with 0, 3 or 7 items the move happens without asking.
    ''' </summary>
    Private Sub btnDeleteFieldFromOriginBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If ucBookFieldsOrigem.lsvCampos.FocusedItem IsNot Nothing Then
                If ucBookFieldsDestino.lsvCampos.Items.Count > 0 Then
                    If ucBookFieldsDestino.lsvCampos.Items.Count Mod 5 = 0 Then
                        If MessageBox.Show("Deseja realmente mover este item de campos?", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

                ' SubItems(1) is the item's second column. Only items whose second column equals
                ' OK_Message may move. An item with fewer than two columns raises an exception,
                ' which the Catch block below reports.
                If ucBookFieldsOrigem.lsvCampos.FocusedItem.SubItems(1).Text = OK_Message Then
                    ' The clone is added before the original is removed, so the field is in the
                    ' destination before it leaves the origin.
                    ucBookFieldsDestino.lsvCampos.Items.Add(ucBookFieldsOrigem.lsvCampos.FocusedItem.Clone)
                    ucBookFieldsOrigem.lsvCampos.FocusedItem.Remove()

                Else
                    MessageBox.Show("O Campo seleccionado não pode ser movido para este trabalho!")

                    Exit Sub

                End If
            End If

        Catch ex As Exception
            ' Failures are only shown, not logged, unlike the opposite move.
            MessageBox.Show(String.Format("Não foi possível eliminar o item de campo escolhido: {0}!", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The reverse move has no OK_Message check and no confirmation; any focused destination item
    ''' goes back to the origin list.
    ''' </summary>
    Private Sub btnDeleteFieldFromDestinyBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If ucBookFieldsDestino.lsvCampos.FocusedItem IsNot Nothing Then
                    ucBookFieldsOrigem.lsvCampos.Items.Add(ucBookFieldsDestino.lsvCampos.FocusedItem.Clone)
                    ucBookFieldsDestino.lsvCampos.FocusedItem.Remove()
                End If

            Catch ex As Exception
                Dim ErrorMSg As String = String.Format("Não foi possível mover o item de campo escolhido: {0}!", ex.Message)
                ' The handler name is passed as the log caption in place of the shared exception
                ' caption.
                CLS_EventLog.WriteToEventLog(ErrorMSg, "btnDeleteFieldFromDestinyBook_Click()", EventLogEntryType.Error, MDL_Globals.System_ShowWarningAlertCaption)
                MessageBox.Show(ErrorMSg)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try

        End If
    End Sub

End Class

End Namespace
