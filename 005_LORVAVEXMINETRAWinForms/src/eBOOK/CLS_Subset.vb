' CLS_Subset: the subset business object as the WinForms part names it (eBOOK.CLS_Subset, held by
' xEBC580013 and xEBD420010). It is the business layer's CLS_SubSet,
' joined here by inheritance so that both names reach one class.
' It is also the viewer that the subset's window xEBC560013 drives (its W): the window hands it the subset
' and its grid (the names xEBC580013.ParentChildRelations.vb gives them, Subset and SubsetGridView), and calls
' LoadDataSource, LoadDataSourceDetail, AddBarButton, EditObject, DeleteObject and CallBack.
' The rows it shows are the subset's processes, the detail of the subset's book.
Namespace eBOOK
    Public Class CLS_Subset
        Inherits Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet

        Public Property Subset As CLS_SubsetInfo
        Public Property SubsetGridView As DevExpress.XtraGrid.Views.Grid.GridView
        ''' <summary>The background task the window stops when it closes.</summary>
        Public Property CallBack As New LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundCallBack

        ''' <summary>Reads the subset's processes (the detail rows of its book) again.</summary>
        Public Sub LoadDataSourceDetail()
            Subset.Processes = GetSubsetProcessList(Subset.Id)
        End Sub

        ''' <summary>
        ''' Lays the subset's processes on the grid as a table, one row a process; Id is the row's
        ''' number (from 1), which DeleteObject takes.
        ''' </summary>
        Public Sub LoadDataSource()
            If Subset.Processes Is Nothing Then LoadDataSourceDetail()
            Dim table As New DataTable
            table.Columns.Add("Id", GetType(Integer))
            table.Columns.Add("ProcessName", GetType(String))
            table.Columns.Add("FullPath", GetType(String))
            table.Columns.Add("Parameters", GetType(String))
            table.Columns.Add("UpdateAfterExecution", GetType(Boolean))
            table.Columns.Add("Visible", GetType(Boolean))
            For Each process As CLS_SubsetProcessInfo In Subset.Processes
                table.Rows.Add(table.Rows.Count + 1, process.ProcessName, process.FullPath, process.Parameters, process.UpdateAfterExecution, process.Visible)
            Next
            table.AcceptChanges()
            SubsetGridView.GridControl.DataSource = table
        End Sub

        ''' <summary>A process is added in the subset's editor (xEBC580013), opened on this subset.</summary>
        Public Sub AddBarButton()
            EditObject()
        End Sub

        ''' <summary>Opens the subset's editor (xEBC580013) on this subset; the processes are read again after it.</summary>
        Public Sub EditObject()
            Using editor As New Forms.xEBC580013
                editor.Subset = Subset
                editor.ShowDialog()
            End Using
            LoadDataSourceDetail()
        End Sub

        ''' <summary>Takes out the process of row Id (from 1) and saves the subset without it.</summary>
        Public Sub DeleteObject(ByVal Id As Integer)
            Subset.Processes.RemoveAt(Id - 1)
            Save(Subset)
        End Sub

    End Class
End Namespace
