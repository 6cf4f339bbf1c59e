' Provides a ribbon form that lists the objects of a configured subset in a grid, with toolbar
' handlers that load, add, edit and delete them and a closing handler that guards unsaved grid
' edits and saves the grid layout. Every toolbar handler clears bEnableEvents while it runs and
' restores it in Finally, so a second click during a running action is ignored. The data work is
' delegated to calls on W, and each change is followed by W.LoadDataSource so the grid is
' refilled. Set SubSetId before using the form, because it is what fills SubSet, which the
' handlers read.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Threading
Imports DevExpress.XtraBars.Docking2010.Customization
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.Foundation.Actions
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Gui.BehaviorContainer
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Gui.PresentationContainer
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Lib

Namespace eBOOK.Forms
Partial Public Class xEBC560013
    Inherits eBookGeneralRibbonForm

    Friend WithEvents BarBtnObjectAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RVPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarBtnObjectEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarBtnObjectDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SplashScreenMgr As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents tmrShow As System.Windows.Forms.Timer
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarBtnRecuperarDatosFinancieros As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RVPageGroupCostok As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BackgroundWorkerRefreshData As BackgroundWorker
    Friend WithEvents BarBtnCrystalReports As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarBtnDatosFinancierosPGC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarBtnSearchData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarBtnEstadosFuncionales As DevExpress.XtraBars.BarButtonItem
#Region "Propiedades"
    ''' <summary>
    ''' m_SubSetId is only the key; the configuration the handlers consult lives in m_SubSet and is
    ''' replaced whenever SubSetId is assigned.
    ''' </summary>
    Dim m_SubSetId As Integer
    Private m_FilterParameters As Hashtable
    Private m_AllowEditLayout As Boolean
    Private m_SessionId As Integer
    Private m_TipoFirma As Integer
    Dim m_CicloFirmasInfo As CLS_CicloDeFirmasInfo
    Public Property SubSetId As Integer
        Get
            Return m_SubSetId
        End Get
        Set(value As Integer)
            m_SubSetId = Value
            ' The configuration is looked up again on every assignment, even when the same id is
            ' set twice.
            m_SubSet = V.GetSubSetConfiguration(m_SubSetId)
        End Set
    End Property
    Public Property SubSet As CLS_SubsetInfo
        Get
            Return m_SubSet
        End Get
        Set(value As CLS_SubsetInfo)
            ' Assigning SubSet directly skips the lookup and leaves m_SubSetId untouched, so the
            ' two properties can then disagree.
            m_SubSet = Value
        End Set
    End Property
    Public Property FilterParameters As Hashtable
        Get
            Return m_FilterParameters
        End Get
        Set(value As Hashtable)
            m_FilterParameters = Value
        End Set
    End Property
    ''' <summary>
    ''' When False, the closing handler skips stopping the background task, removing the "Foco"
    ''' column and saving the layout.
    ''' </summary>
    Public Property AllowEditLayout As Boolean
        Get
            Return m_AllowEditLayout
        End Get
        Set(value As Boolean)
            m_AllowEditLayout = Value
        End Set
    End Property

    Public Property SessionId As Integer
        Get
            Return m_SessionId
        End Get
        Set(value As Integer)
            m_SessionId = Value
        End Set
    End Property


    Public Property TipoFirma() As Integer
        Get
            Return m_TipoFirma
        End Get
        Set(ByVal Value As Integer)
            m_TipoFirma = Value
        End Set
    End Property


    Public Property CicloFirmasInfo As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloFirmasInfo
        End Get
        Set(value As CLS_CicloDeFirmasInfo)
            m_CicloFirmasInfo = Value
        End Set
    End Property

    Private m_GrupoFirmanteId As Integer
    Public Property GrupoFirmanteId() As Integer
        Get
            Return m_GrupoFirmanteId
        End Get
        Set(ByVal Value As Integer)
            m_GrupoFirmanteId = Value
        End Set
    End Property

#End Region

#Region "Eventos"

#Region "Fomulario"
    ''' <summary>
    ''' Runs in this order: warn about unsaved edits, stop the background task, drop the "Foco"
    ''' column, then save the layout. When closing is cancelled at that warning, nothing else is
    ''' done.
    ''' </summary>
    Private Sub xEBC560013_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' The unsaved-changes prompt is reached only when the grid is bound to a table with at
        ' least one row and the subset allows editing in the grid.
        Dim dtbObjetos As DataTable = Me.GridControl1.DataSource
        If dtbObjetos IsNot Nothing Then
            If dtbObjetos.Rows.Count > 0 Then
                If Me.m_SubSet.AllowEditOnGrid Then
                    ' GetChanges returns Nothing when no row was added, modified or deleted, so
                    ' the null check stands for "no pending edits".
                    Dim dtbCambios = dtbObjetos.GetChanges
                    If dtbCambios IsNot Nothing Then
                        If dtbCambios.Rows.Count > 0 Then
                            Dim dr As DialogResult = MessageBox.Show(lc(m_Literal, 14577), "Cambios Realizados", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            ' Only No cancels the close; with Yes the form goes on closing and
                            ' this handler does not save the pending edits.
                            If dr = Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If Me.m_AllowEditLayout Then
            Me.SetProgramMessage(lc(m_Literal, 14538))

            Dim oControlLayout As New CLS_xtraGridControl
            ' The task is cancelled and aborted only if its thread exists and is still running, so
            ' a finished or never-started task is left alone.
            If W.CallBack.ThreadToRun IsNot Nothing Then
                If W.CallBack.ThreadToRun.IsAlive Then
                    W.CallBack.CancelTask()
                    W.CallBack.Abort()
                End If
            End If
            If GridView1 IsNot Nothing AndAlso GridView1.Columns IsNot Nothing AndAlso GridView1.Columns.Count > 0 Then
                Dim oColFocus As DevExpress.XtraGrid.Columns.GridColumn = Nothing
                ' The loop only records the match and exits, because removing from
                ' GridView1.Columns while enumerating it would break the For Each; only the first
                ' column captioned "Foco" is removed.
                For Each oCol As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns

                    Dim o As DevExpress.XtraGrid.Columns.GridColumn
                    o = oCol
                    If o.Caption = "Foco" Then
                        oColFocus = o
                        Exit For
                    End If
                Next
                If oColFocus IsNot Nothing Then
                    ' Removal happens before SaveLayout, so the stored layout never contains this
                    ' column.
                    GridView1.Columns.Remove(oColFocus)
                End If
            End If
            ' The layout is stored under "Grid", the grid view name and the subset Id, and only
            ' when GenerateFile is nonzero, the form is not in commission mode and the program is
            ' not in design mode.
            If Me.SubSet.GenerateFile <> 0 AndAlso Not Me.m_bIsComission Then
                If GridControl1 IsNot Nothing Then
                    If GridView1.Columns.Count > 0 Then
                        If Not ModFunciones.DesignMode Then
                            CLS_ControlsLayouts.SaveLayout("Grid", GridView1.Name, Me.SubSet.Id, Me.GridView1)
                        End If
                    End If
                End If
            End If
        End If
        ' The closing message is shown and then cleared, leaving the status line empty after the
        ' form closes.
        Me.SetProgramMessage(lc(m_Literal, 14540))
        Me.SetProgramMessage(String.Empty)
    End Sub

#End Region

#Region "Barra de Opciones"

    Private Sub BarButtonLoad_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                ' Clearing the flag here and restoring it in Finally keeps re-entrant clicks out
                ' even when the action throws.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage(lc(m_Literal, 14576))
                If Me.SubSet.SourceDetail Then
                    ' The detail source is loaded before the required-filter check, so it is
                    ' loaded even when the main load is then refused.
                    W.LoadDataSourceDetail()
                End If
                Dim iCantFields As Integer = 0
                Dim sName As String = String.Empty
                For Each o As Object In Me.Rv_Group_page_two.ItemLinks
                    ' The exact type comparison means subclasses of SelectFilterBarEditItem are
                    ' not checked.
                    If GetType(SelectFilterBarEditItem).Equals(o.Item.GetType()) Then
                        Dim oControl As SelectFilterBarEditItem = o.Item
                        ' The loop stops at the first required filter with no value, so
                        ' iCantFields is either 0 or 1; with two empty required filters, only the
                        ' first one's Description is reported.
                        If oControl.Obligatorio And String.IsNullOrEmpty(oControl.EditValue) Then
                            iCantFields += 1
                            sName = oControl.Description
                            Exit For
                        End If
                        oControl = Nothing
                    End If
                Next
                ' The main data source is loaded only when no required filter is empty; otherwise
                ' a message naming the missing filter is shown and the grid keeps its previous
                ' data.
                If iCantFields = 0 Then
                    W.LoadDataSource()
                Else
                    MessageBox.Show(String.Format(lc(m_Literal, 14438), sName), "Informacion Requerida", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Catch ex As Exception
                ' Any failure from either load is shown as a message, and Finally still clears the
                ' status text and restores the cursor and the flag.
                MessageBox.Show(String.Format(lc(m_Literal, 14425), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BarBtnObjectAdd_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' If AddBarButton throws, the reload is skipped and the grid keeps its previous
                ' contents.
                W.AddBarButton()
                W.LoadDataSource()
            Catch ex As Exception
                MessageBox.Show(String.Format(lc(m_Literal, 14555), ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BarBtnObjectEdit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' Reloading after the edit refreshes the grid; an exception from EditObject skips
                ' the reload.
                W.EditObject()
                W.LoadDataSource()
            Catch ex As Exception
                MessageBox.Show(String.Format(lc(m_Literal, 14556), ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BarBtnObjectDelete_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The object to delete is taken from the "Id" cell of the focused row; an Id of 0
                ' or below ends the action silently, with no prompt.
                Dim iObjectId As Integer = GridView1.GetFocusedRowCellValue("Id")
                If iObjectId > 0 Then
                    Dim dr As DialogResult = MessageBox.Show(String.Format(lc(m_Literal, 14579), iObjectId), lc(m_Literal, 895), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' Only an explicit Yes deletes the object and reloads the grid; No leaves the
                    ' data unchanged.
                    If dr = Windows.Forms.DialogResult.Yes Then
                        W.DeleteObject(iObjectId)
                        W.LoadDataSource()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(lc(m_Literal, 14556), ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
