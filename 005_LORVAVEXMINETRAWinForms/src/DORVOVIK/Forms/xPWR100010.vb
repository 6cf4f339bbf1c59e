' Shows a grid of message records and lets the user open either a detail dialog or a scheduled
' activity for the focused row. The records arrive through the Flags property, which binds them to
' the grid via FlagsBindingSource. Moving the focused row fills two labels with the subject and
' time. Double-clicking the grid or clicking one hyperlink column opens the dialog. The other
' hyperlink column looks up a schedule configuration before opening the activity. The handlers
' share the bEnableEvents flag, so while one guarded action runs, any other is skipped.
Imports DevExpress.XtraGrid.Views.Base

Namespace DORVOVIK.Forms
Public Class xPWR100010
#Region "Properties"
    Public Property Flags As List(Of LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo)
        Get
            ' Returns Nothing when no list has been assigned yet. Any other kind of data source
            ' makes the cast throw.
            Return CType(FlagsBindingSource.DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo))
        End Get
        Set(ByVal value As List(Of LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo))
            Me.FlagsBindingSource.DataSource = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Although named for Shown, it runs on Load. The bStart check keeps the setup to the first
    ''' load only.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name
            ' The flag is cleared for the duration so other guarded handlers ignore events raised
            ' during loading. The Finally block restores it.
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    SetProgramMessage("Cargando información...")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub ViewMain_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles ViewMain.FocusedRowChanged
        Dim Item As LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo
        Dim HourString As Date
        Try
            Item = CType(ViewMain.GetFocusedRow, LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo)
            If Item IsNot Nothing Then
                LabelControl1.Text = Item.Asunto
                ' Copied into a Date so it can be formatted with ToLongDateString, whose output
                ' follows the current culture.
                HourString = Item.InitialDate
                LabelControl2.Text = String.Format("Hora: {0} - Fecha: {1}", Item.CreationHour, HourString.ToLongDateString)
            Else
                LabelControl1.Text = String.Empty
                LabelControl2.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Status and cursor are reset only when no guarded action is in progress. This keeps
            ' them from being cleared in the middle of that action.
            If bEnableEvents Then
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End If
        End Try
    End Sub

    Private Sub ShowEntireForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControlMain.DoubleClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo formulario...")
                ' The Using block disposes the modal dialog once it closes.
                Using FRM = New xPWC210010
                    ' The dialog receives this form's binding source rather than a new one.
                    FRM.FlagsBindingSource = Me.FlagsBindingSource
                    FRM.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ShowEntireFormByDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepositoryItemHyperLinkEdit2.Click
        ' Routes through the same guarded path as the grid double-click.
        Me.ShowEntireForm(sender, New EventArgs)
    End Sub

    Private Sub OpenActivity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepositoryItemHyperLinkEdit1.Click
        Dim ActivityID As String
        Dim ScheduleCode As String
        Dim ScheduleConfig As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo formulario...")

                ScheduleCode = CStr(ViewMain.GetFocusedRowCellValue(GridColumn2))
                ActivityID = CStr(ViewMain.GetFocusedRowCellValue(GridColumn3))

                ' When either the schedule code or the activity ID is empty, nothing is opened and
                ' no message is shown.
                If Not (String.IsNullOrEmpty(ScheduleCode) OrElse String.IsNullOrEmpty(ActivityID)) Then
                    ScheduleConfig = (New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL).GetScheduleConfig(ScheduleCode)

                    ' A configuration counts as valid only if it has a positive Id.
                    If ScheduleConfig IsNot Nothing AndAlso ScheduleConfig.Id > 0 Then
                        ' Any failure to open the activity simply ends the handler. The Return
                        ' statements still run the Finally block, so the flag and cursor are
                        ' restored.
                        If Not Schedule.Classes.CLS_Schedule.OpenActivity(CInt(ActivityID), Now, ScheduleConfig) Then Return
                    Else
                        MessageBox.Show(String.Format("No existe una configuración del flujo de trabajo para el documento: {0}", ScheduleCode))
                        Return
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

End Class
End Namespace
