' Shows imported book headers in a grid and lets the user act on the focused row from ribbon
' buttons. The grid's data comes from CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable, and the
' grid is reloaded by assigning a new data source. The handlers that change data clear the
' bEnableEvents flag while they run and restore it in Finally, so they never overlap. Each handler
' also shows a wait cursor while it works.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks


'----------------------------------------------------------------------------
'xEBC550010 - Formulario para el mantenimiento de Control de libro
'----------------------------------------------------------------------------
Partial Public Class xEBC550010

    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Caption of the success message box.
    ''' </summary>
    Private Const msCaption As String = "Control de libro"
    Private Const msOk As String = "El libro se actualizó correctamente."
    ''' <summary>
    ''' Shown when ExecuteBookUpdate returns a negative value.
    ''' </summary>
    Private Const msFalla As String = "No se pudo actualizar el libro."

    Public Sub New()
        InitializeComponent()
    End Sub

    ' cEBC550010_Load MANEJA EL EVENTO LOAD DE LA FORMA.
    Private Sub cEBC550010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Puts the form's Name into the status bar item.
        FormNameBarStaticItem.Caption = Me.Name

        ' Assigning a new table replaces whatever rows the grid showed before.
        grdBook.DataSource = CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable
        '--------------------------------------------------------------------------'
    End Sub

    ''' <summary>
    ''' Runs when beEXCEL is clicked. It opens xEBC540011 modally and reloads the grid only when
    ''' that dialog returns OK.
    ''' </summary>
    Private Sub beINSERT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beEXCEL.ItemClick

        ' If another handler is still running, the click is ignored. Because the flag is restored
        ' in Finally, an exception cannot leave it cleared.
        If bEnableEvents = True Then
            Try

                bEnableEvents = False

                Cursor = Cursors.WaitCursor

                Dim aModalForm As xEBC540011 = New xEBC540011
                ' The dialog is disposed after it closes, whatever result it returned.
                Using (aModalForm)

                    If aModalForm.ShowDialog = DialogResult.OK Then
                        'Reload the header tabel
                        grdBook.DataSource = CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable
                        '--------------------------------------------------------------------------'
                    End If

                End Using

            Catch ex As Exception
                MessageBox.Show("Frm.Header , BEINSERTITEMCLICK: " & ex.Message)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs when beDELETE is clicked. It runs the book update for the focused row and does not
    ''' reload the grid.
    ''' </summary>
    Private Sub beUPDATE_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beDELETE.ItemClick

        If bEnableEvents = True Then

            Try

                bEnableEvents = False
                Cursor = Cursors.WaitCursor


                If grvBook.GetFocusedRow IsNot Nothing Then
                    ' Rows whose key is zero or negative, and clicks with no focused row, do
                    ' nothing and show no message.
                    If grvBook.GetFocusedRowCellValue(CLS_HEADERDETAILBOOKIMPORT.C_KEYFIELDNAME) > 0 Then

                        Dim aHeader As eBook.CLS_HEADERDETAIL_IMPORT = New eBook.CLS_HEADERDETAIL_IMPORT(grvBook.GetFocusedRowCellValue(CLS_HEADERDETAILBOOKIMPORT.C_KEYFIELDNAME))
                        ' Errors from the update show only their message here, and the outer Catch
                        ' handles the rest.
                        Try

                            ' Zero counts as success, so only a negative result reports failure.
                            If aHeader.ExecuteBookUpdate >= 0 Then
                                MessageBox.Show(msOk, msCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show(msFalla)
                            End If

                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs when beINSERT is clicked. It deletes the header of the focused row and then reloads the
    ''' grid.
    ''' </summary>
    Private Sub beREAD_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beINSERT.ItemClick

        If bEnableEvents = True Then

            Try

                bEnableEvents = False
                Cursor = Cursors.WaitCursor


                If grvBook.GetFocusedRow IsNot Nothing Then
                    If grvBook.GetFocusedRowCellValue(CLS_HEADERDETAILBOOKIMPORT.C_KEYFIELDNAME) > 0 Then
                        'CREA LA INSTANCIA DEL Header SELECCIONADO...
                        Dim aHeader As eBook.CLS_HEADERDETAIL_IMPORT = New eBook.CLS_HEADERDETAIL_IMPORT(grvBook.GetFocusedRowCellValue(CLS_HEADERDETAILBOOKIMPORT.C_KEYFIELDNAME))

                        Try
                            aHeader.Delete()
                            ' The reload happens only if Delete does not throw, so after a failed
                            ' delete the row stays visible.
                            grdBook.DataSource = CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable

                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                        '--------------------------------------------------------------------------'
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Frm.Header , MIDELETEITEMCLICK: " & ex.Message)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs when beREAD is clicked and opens a print preview of the grid.
    ''' </summary>
    Private Sub beEXCEL_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beREAD.ItemClick
        grdBook.ShowPrintPreview()

    End Sub

    Private Sub beREADING_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beUPDATE.ItemClick
        ' Runs when beUPDATE is clicked and exports the grid's contents to Excel.
        Common.Classes.CLS_Excel.ExportAndOpenExcelFile(grdBook)
    End Sub

    ''' <summary>
    ''' Runs when beFIND is clicked. It toggles the grid's find panel based on whether the panel is
    ''' visible now.
    ''' </summary>
    Private Sub beRelation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beFIND.ItemClick

        If grvBook.IsFindPanelVisible Then
            grvBook.HideFindPanel()
        Else
            grvBook.ShowFindPanel()
        End If


    End Sub

    ''' <summary>
    ''' Opens the same dialog as the beEXCEL handler but never reloads the grid, without the
    ''' bEnableEvents guard.
    ''' </summary>
    Private Sub beUNLOAD_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Using frm = New xEBC540011
            frm.ShowDialog()
        End Using

    End Sub

End Class
