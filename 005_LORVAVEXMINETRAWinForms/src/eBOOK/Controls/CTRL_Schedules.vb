Namespace eBOOK.Controls
    ''' <summary>
    ''' The scheduled tasks (task lists) of xEBD600010. That
    ''' form loads it and forwards its ribbon's Agregar, Editar, Borrar and Ejecutar to it. It lists
    ''' the task lists (CLS_TaskList.FindBy) and joins the forms that already serve them: xEBC770010 adds
    ''' or edits a list, SC240020 runs one.
    ''' </summary>
    Public Class CTRL_Schedules
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents grdTareas As New System.Windows.Forms.DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
            .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}

        Public Sub New()
            Me.Controls.Add(grdTareas)
        End Sub

        ''' <summary>The task list of the current row, Nothing when there is none.</summary>
        Public ReadOnly Property SelectedTask As CLS_TaskListInfo
            Get
                If grdTareas.CurrentRow Is Nothing Then Return Nothing
                Return TryCast(grdTareas.CurrentRow.DataBoundItem, CLS_TaskListInfo)
            End Get
        End Property

        Public Sub LoadData()
            grdTareas.DataSource = New CLS_TaskList().FindBy(New CLS_TaskListInfo)
        End Sub

        Public Sub Agregar()
            Using Frm As New eBook.xEBC770010
                If Frm.ShowDialog(Me) = DialogResult.OK Then LoadData()
            End Using
        End Sub

        Public Sub Editar()
            If SelectedTask Is Nothing Then Return
            Using Frm As New eBook.xEBC770010
                Frm.TaskListId = SelectedTask.Id
                If Frm.ShowDialog(Me) = DialogResult.OK Then LoadData()
            End Using
        End Sub

        Public Sub Borrar()
            If SelectedTask Is Nothing Then Return
            If MessageBox.Show(SelectedTask.Name, "Borrar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call New CLS_TaskList().DeleteTaskList(SelectedTask.Id)
                LoadData()
            End If
        End Sub

        Public Sub Ejecutar()
            If SelectedTask Is Nothing Then Return
            Using Frm As New Welravia.SC240020(SelectedTask.Id)
                Frm.ShowDialog(Me)
            End Using
            LoadData()
        End Sub

    End Class
End Namespace
