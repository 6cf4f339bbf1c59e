' Lists campaigns in a grid and lets the user add, edit or annul them. The list is loaded on the
' first activation and reloaded with the same FindBy call after each change that succeeds. Adding
' and editing both go through the xCRC140010 dialog; they differ only in whether it gets a new
' empty object or the focused row. The shared bEnableEvents flag keeps the handlers from
' overlapping: each clears it on entry and restores it in Finally.
Imports MinetraGeneralUtilities.g
Imports DevExpress.Data
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.GEN.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.GEN.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.BusinessFacade
Imports LORVAVEX.MINETRA.Resources
Imports DevExpress.XtraBars

''' <summary>
''' Campaign catalogue screen: Adicionar adds a campaign, Editar edits the focused row and Eliminar annuls it.
''' </summary>
Public Class xCRC130010
    Inherits MinetraGeneralXtraForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, so bStart limits the loading to the first
    ''' activation.
    ''' </summary>
    Private Sub Me_xForm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                ' Clearing the flag while loading makes any toolbar click during the load fall
                ' through its handler's check and do nothing.
                bEnableEvents = False
                Me.Text = Text_CRC130010
                StatusMinetraXtraStatusBar.FormName = Me.Name
                Me.Cursor = Cursors.WaitCursor

                Try
                    SetProgramMessage(Message_Loading)
                    ' An empty CLS_CampainInfo is the filter passed to FindBy. The same call
                    ' reloads the grid after every successful add, edit or annul.
                    GridControl1.DataSource = CLS_CampainBAL.FindBy(New CLS_CampainInfo)
                Catch ex As Exception
                    ' A load failure is written to the event log and also shown to the user. The
                    ' grid keeps whatever data source it had before.
                    LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(String.Format(MessageEventLogCombo, ex.Message), EventLogToProcesoWinEvent_ProcesoWing20CRM, Diagnostics.EventLogEntryType.Error, EventLogNameWingMBM)
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form; no toolbar button is bound to it.
    ''' </summary>
    Private Sub btnCloseClient_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Bound to btnInsert. It opens the editor with a new, empty CLS_CampainInfo, which makes it an
    ''' add.
    ''' </summary>
    Private Sub btnInsert_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInsert.ItemClick
        ' The flag check makes a second click while the dialog is open, or while a save runs, do
        ' nothing. Every path resets the flag in Finally.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Using xForm As New xCRC140010
                    xForm.BaseObject = New CLS_CampainInfo
                    ' Only an OK result reloads the grid. Cancelling leaves the list as it was
                    ' shown.
                    If xForm.ShowDialog = DialogResult.OK Then
                        GridControl1.DataSource = CLS_CampainBAL.FindBy(New CLS_CampainInfo)
                    End If
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("Se presentó el siguiente error al adicionar el registro:" & Chr(13) & "{0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Bound to btnEdit, and double-click also runs it. It edits the focused row.
    ''' </summary>
    Private Sub btnChange_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEdit.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Using xForm As New xCRC140010
                    xForm.BaseObject = GridView1.GetFocusedRow
                    ' The grid is reloaded only when the dialog returns OK, so it then shows what
                    ' was stored rather than the edited row object.
                    If xForm.ShowDialog = DialogResult.OK Then
                        GridControl1.DataSource = CLS_CampainBAL.FindBy(New CLS_CampainInfo)
                    End If
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("Se presentó el siguiente error al cambiar el registro:" & Chr(13) & "{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Bound to btnDelete. It annuls the focused row after confirmation.
    ''' </summary>
    Private Sub btnDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDelete.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim _TmpInfo As CLS_CampainInfo = GridView1.GetFocusedRow
                With _TmpInfo
                    ' When the user cancels the confirmation, nothing is changed or saved.
                    If MessageBox.Show("Esta seguro(a) de anular el registro," & _
                                       Chr(13) & "Esta acción no se podrá reversar.", _
                                       "Quitar registro", _
                                       MessageBoxButtons.OKCancel) = DialogResult.OK Then

                        ' Annulling means saving the same record with the sign of its Id flipped.
                        ' For example, Id 42 is passed to Save as -42.
                        .Id = -.Id
                        Try
                            CLS_CampainBAL.Save(_TmpInfo)
                        Catch
                            .Id = -.Id
                            Throw
                        End Try
                        ' After a successful annul, the list is fetched again with the same empty
                        ' filter.
                        GridControl1.DataSource = CLS_CampainBAL.FindBy(New CLS_CampainInfo)
                    End If
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format("Se presentó el siguiente error al anular el registro:" & Chr(13) & "{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub GridControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl1.DoubleClick
        ' Runs the handler bound to btnEdit, which edits the focused row.
        btnEdit.PerformClick()
    End Sub
End Class
