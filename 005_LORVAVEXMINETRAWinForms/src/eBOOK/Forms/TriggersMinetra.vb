' Lists trigger records in a grid and lets the user open, edit or delete them from ribbon buttons.
' Each data-changing handler uses the same guard: it clears the shared bEnableEvents flag, does
' its work inside Try, shows any exception in a message box, and in Finally restores the flag and
' clears the status message. Records are read and deleted through CLS_TriggersSQL_BAL, and editing
' goes through the xEBT130010 dialog, which receives the record and its parameter list. After a
' dialog closes or a delete succeeds, CargarGrid reloads the whole grid from the data source.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes


Namespace eBook.Forms
Public Class TriggersMinetra
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Holds the record last loaded for editing; it is filled just before the edit dialog opens and
    ''' is handed to that dialog.
    ''' </summary>
    Public Property TriggersSQLInfo As CLS_TriggersSQL_Info

    ''' <summary>
    ''' Parameter rows fetched with the same Id as TriggersSQLInfo, passed to the dialog as its
    ''' ProgramParametersInfo.
    ''' </summary>
    Public Property ReportQuestionInfo As List(Of CLS_ProgramParametersInfo)

    ''' <summary>
    ''' bStart keeps a second load pass from running while one is in progress, and bEnableEvents
    ''' blocks the other handlers meanwhile; Finally sets both back to True even if loading throws.
    ''' </summary>
    Private Sub TriggersMinetra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If bStart Then

            bStart = False

            If bEnableEvents Then

                bEnableEvents = False

                Try
                    Me.Cursor = Cursors.WaitCursor

                    TriggersSQLGridView.ShowFindPanel()
                    SetProgramMessage("Lista de Disparadores")
                    'Etiqueta
                    FormNameBarStaticItem.Caption = MyBase.Name

                    CargarGrid()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, TITLE_TEXT, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try

            End If

        End If

    End Sub


    ''' <summary>
    ''' Opens xEBT130010 without passing any record, then reloads the grid once the dialog closes,
    ''' whatever result it returned.
    ''' </summary>
    Private Sub ConsultarRegistrosBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConsultarRegistrosBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            Try


                SetProgramMessage("Consultar.....")

                Using Forma = New xEBT130010
                    Forma.ShowDialog()
                    CargarGrid()
                End Using


            Catch ex As Exception
                MessageBox.Show(ex.Message, TITLE_TEXT, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try

        End If

    End Sub

    Private Sub AccesoRapidoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AccesoRapidoBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            Try

                SetProgramMessage("Actualizar.....")

                ' With no focused row nothing is opened, though Finally still restores the flag
                ' and clears the message.
                If TriggersSQLGridView.GetFocusedRow() IsNot Nothing Then

                    Using Forma = New xEBT130010

                        ' CInt throws on a DBNull cell, and the Catch below then shows the error
                        ' instead of opening the dialog.
                        Dim Id As Integer = CInt(TriggersSQLGridView.GetFocusedRowCellValue(COLUMN_ID_NAME))

                        ' Ids of zero or less are skipped silently, so no dialog is shown and the
                        ' grid is not reloaded.
                        If Id > 0 Then

                            Dim TriggersSQLBAL As New CLS_TriggersSQL_BAL
                            Dim ParametersTriggersSQLBAL As New CLS_ProgramParametersBAL

                            ' Both lookups use the same Id, so the dialog gets the record and its
                            ' parameters together.
                            TriggersSQLInfo = TriggersSQLBAL.GetEntityObjects(Id)
                            ReportQuestionInfo = ParametersTriggersSQLBAL.GetEntityObjectsList(Id)

                            Forma.TriggersSQLInfo = TriggersSQLInfo
                            Forma.ProgramParametersInfo = ReportQuestionInfo

                            Forma.ShowDialog()
                            CargarGrid()

                        End If

                    End Using

                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message, TITLE_TEXT, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Deletes the focused record after a Yes/No prompt built from MENSAJE_ELIMINAR with the Id
    ''' filled in.
    ''' </summary>
    Private Sub VisorReportesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VisorReportesBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            Try

                If TriggersSQLGridView.GetFocusedRow() IsNot Nothing Then

                    SetProgramMessage("Eliminar.....")

                    Dim TriggersSQLBAL As New CLS_TriggersSQL_BAL
                    Dim ParametersTriggersSQLBAL As New CLS_ProgramParametersBAL
                    Dim Id As Integer = CInt(TriggersSQLGridView.GetFocusedRowCellValue(COLUMN_ID_NAME))

                    If Id > 0 Then

                        If MessageBox.Show(String.Format(MENSAJE_ELIMINAR, Id), TITLE_TEXT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            ' The return value of Delete is treated as a row count; zero gives no
                            ' message and leaves the grid as it was.
                            If TriggersSQLBAL.Delete(Id) > 0 Then
                                MessageBox.Show(MENSAJE_ELIMINAR_OK)
                                CargarGrid()
                            End If

                        End If
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, TITLE_TEXT, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try

        End If

    End Sub


    Private Sub ImprimirVistaPreliminarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ImprimirVistaPreliminarBarButtonItem.ItemClick
        TriggersSQLGridControl.ShowPrintPreview()
    End Sub


    Private Sub ExportarAExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportarAExcelBarButtonItem.ItemClick
        ' The export is taken from the grid control itself, not from the DataTable behind it.
        Dim fileName As String = CLS_Excel.ExportAndOpenExcelFile(TriggersSQLGridControl)
    End Sub


    Private Sub BuscarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BuscarBarButtonItem.ItemClick
        TriggersSQLGridView.ShowFindPanel()
    End Sub

    Private Sub AyudaBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AyudaBarButtonItem.ItemClick
        Using Help = New TriggersBDD
            Help.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh DataTable on every call instead of updating rows in place; every
    ''' editing path calls it after a change so the grid matches stored data.
    ''' </summary>
    Private Sub CargarGrid()
        Dim dtDefinitions As DataTable
        Dim TriggersSQLBAL As New CLS_TriggersSQL_BAL

        dtDefinitions = TriggersSQLBAL.GetSimpleHelpTable()
        TriggersSQLGridControl.DataSource = dtDefinitions
    End Sub

End Class
End Namespace
