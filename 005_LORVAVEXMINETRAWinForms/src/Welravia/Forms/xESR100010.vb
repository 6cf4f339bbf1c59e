' Shows log entries between two dates in a grid, with print preview, Excel export, refresh and a
' find panel. The first Load creates the log manager, sets both date bounds to the current time,
' fills the type lookup and loads the grid. The print, export and refresh handlers share one
' pattern: they clear bEnableEvents while working so other guarded handlers do nothing, and the
' Finally block clears the status message, resets the cursor and sets the flag again, even after
' an error.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.Forms
Public Class xESR100010
    Inherits eBookGeneralRibbonForm
    ''' <summary>
    ''' Created only in Load; LoadData uses it, so calling LoadData before the form has loaded would
    ''' fail on a null reference.
    ''' </summary>
    Private clsBitacora As CLS_Bitacora 'Gestor de Bitacora

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xESR100010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' bStart is cleared at once, so the setup below runs only on the first Load of this
        ' instance.
        If Me.bStart = True Then
            Me.bStart = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.FormNameBarStaticItem.Caption = Me.Name

            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Call SetProgramMessage("Inicializando el formulario de Bitacora...")
                    Me.clsBitacora = New CLS_Bitacora
                    ' Both bounds start at the same moment, so the first query covers an almost
                    ' empty range until the user widens it.
                    Me.BarEditItem1.EditValue = Now
                    Me.BarEditItem2.EditValue = Now
                    Call Me.LoadTipos()
                    Call Me.LoadData()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Call SetProgramMessage(String.Empty)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the grid's print preview, so it prints the rows as currently displayed.
    ''' </summary>
    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Call SetProgramMessage("Imprimiendo la Bitacora ...")
                GridControl1.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage(String.Empty)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BarButtonItem6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Call SetProgramMessage("Exportando a EXCEL ..")
                CLS_Excel.ExportAndOpenExcelFile(GridControl1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage(String.Empty)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the log using whatever dates are in the two editors at the moment of the click.
    ''' </summary>
    Private Sub _UpdateProcess(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Call SetProgramMessage("Actualizando movimientos de Bitacora...")
                Call Me.LoadData()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage(String.Empty)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' CDate throws if either editor is empty or holds a non-date; the calling handlers catch this
    ''' and show the message. The new list replaces the grid source, and the columns are then
    ''' resized to fit it. The status message set here is cleared by the caller's Finally.
    ''' </summary>
    Public Sub LoadData()
        Call SetProgramMessage("Actualizando movimientos de Bitacora...")

        Me.GridControl1.DataSource = Me.clsBitacora.GetSimpleReport(CDate(Me.BarEditItem1.EditValue), CDate(Me.BarEditItem2.EditValue))
        Me.GridControl1.RefreshDataSource()
        Me.GridView1.BestFitColumns()
    End Sub


    ''' <summary>
    ''' Builds a Value/Text table from the eType enum so the grid's type column shows names instead
    ''' of numbers. GetNames and GetValues are both ordered by value, so index i pairs each name
    ''' with its value; an empty enum yields an empty lookup.
    ''' </summary>
    Private Sub LoadTipos()
        Dim Tipos() As String = [Enum].GetNames(GetType(CLS_BitacoraInfo.eType))
        Dim row As DataRow
        Dim Indices As Array = [Enum].GetValues(GetType(CLS_BitacoraInfo.eType))

        Dim ddt As New DataTable("tbTipos")
        ddt.Columns.Add("Value", GetType(Integer))
        ddt.Columns.Add("Text", GetType(String))

        If Tipos IsNot Nothing Then
            If Tipos.Count > 0 Then
                For i As Integer = 0 To Tipos.Count - 1
                    row = ddt.NewRow
                    row("Value") = Indices(i)
                    row("Text") = Tipos(i)
                    ddt.Rows.Add(row)
                Next
            End If
        End If

        Me.RepositoryItemLookUpEdit1.ValueMember = ddt.Columns(0).ColumnName
        Me.RepositoryItemLookUpEdit1.DisplayMember = ddt.Columns(1).ColumnName
        Me.RepositoryItemLookUpEdit1.DataSource = ddt

    End Sub

    ''' <summary>
    ''' Not guarded by bEnableEvents, so it works even while another operation is running.
    ''' </summary>
    Private Sub _ShowFindPanel(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Me.GridView1.ShowFindPanel()
    End Sub
End Class
End Namespace
