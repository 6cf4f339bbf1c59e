' Loads the table returned by CLS_TriggersSQL_BAL into a grid and lets the user search,
' print-preview or export it to Excel. The load handler works only when both bStart and
' bEnableEvents are true, clears both while loading and restores them in Finally, so a failed load
' still leaves the flags set.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.Common
Namespace eBook.Forms
Public Class TriggersBDD

#Region " - - - - - Constructors - - - - - "
    Sub New()
        Me.InitializeComponent()
    End Sub
#End Region

#Region " Métodos privados "
    ''' <summary>
    ''' Carga los datos
    ''' </summary>
    Private Sub LoadData()
        Dim dtA As DataTable
        Dim LvManagerBAL As New CLS_TriggersSQL_BAL
        dtA = LvManagerBAL.GetSimpleHelpTable_TriggersBDDSQL
        ' Binding the table replaces whatever the grid showed before.
        GridControl1.DataSource = dtA
    End Sub
#End Region

#Region " Manejadores de eventos "
    Private Sub TriggersBDD_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clearing both flags before the work keeps a reentrant Load from loading the data twice.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Cursor = Cursors.WaitCursor
                    GridView1.ShowFindPanel()
                    Me.SetProgramMessage("Cargando información...")
                    FormNameBarStaticItem.Caption = Me.Name
                    LoadData()
                Catch ex As Exception
                    ' The error is only shown, not rethrown, so the form still opens with an empty
                    ' grid.
                    MessageBox.Show(ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    Me.SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                End Try

            End If
        End If
    End Sub
    Private Sub BtnPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnPrintPreview.ItemClick
        GridControl1.ShowPrintPreview()
    End Sub
    Private Sub BtnExportToDisk_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnExportToDisk.ItemClick
        ' The export takes the grid control itself, so it reflects the grid's current contents.
        Classes.CLS_Excel.ExportAndOpenExcelFile(GridControl1)
    End Sub
    Private Sub bBtn_FindAt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bBtn_FindAt.ItemClick
        GridView1.ShowFindPanel()
    End Sub
#End Region
End Class
End Namespace
