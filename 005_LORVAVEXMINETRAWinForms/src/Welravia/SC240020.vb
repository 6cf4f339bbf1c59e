
Namespace Welravia
''' <summary>
''' Runner for one task list (CLS_TaskList), which xEBC110014 opens (with the
''' book's task list and the document's global variables). It lists the list's steps with their
''' run status; Ejecutar runs the steps in order from the list's current step, each through the
''' menu option it names (or, for a dynamic step, its type and parameter) as CLS_EXEC_MENU_OPTIONS
''' runs options, stores each step's status and the next step, and stops at the first step that
''' fails, so the next run starts again there. Reiniciar sets every step back to pending.
''' </summary>
Public Class SC240020
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    Private m_TaskListId As Integer
    Private m_TaskList As CLS_TaskList

    ''' <summary>
    ''' The values handed to the list's session (CLS_TaskList.InitTaskListExecution) when it runs.
    ''' </summary>
    Public Property Global_Variables As String()

    Public Sub New(ByVal TaskListId As Integer)
        MyBase.New()
        InitializeComponent()
        m_TaskListId = TaskListId
        m_TaskList = New CLS_TaskList(TaskListId)
    End Sub

    Private Sub SC240020_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowSteps()
    End Sub

    Private Sub ShowSteps()
        lblTitulo.Text = m_TaskList.Name
        lvwPasos.Items.Clear()
        For I As Integer = 0 To m_TaskList.NbrItems - 1
            Dim row As New ListViewItem(CStr(I + 1))
            row.SubItems.Add(m_TaskList.ItemDesc(I))
            row.SubItems.Add(m_TaskList.StringItemRunStatus(I))
            row.SubItems.Add(Format(m_TaskList.ItemLastRun(I), "dd-MM-yyyy HH:mm:ss"))
            lvwPasos.Items.Add(row)
        Next
        StbpnlMensaje.Text = String.Format("{0} / {1}", m_TaskList.currentStep, m_TaskList.NbrItems)
    End Sub

    Private Function StepOption(ByVal index As Integer) As CLS_MenuOptionInfo
        Dim item As CLS_TaskItemInfo = m_TaskList.ListDetail(index)
        If item.ItemId > 0 Then
            Return New CLS_MENU_FILE().GetEntityObject(item.ItemId, False)
        End If
        Return New CLS_MenuOptionInfo With {.ItemType = item.ItemTypeId, .Parameters = item.ItemParam, .ShortDescription = item.ItemDescription}
    End Function

    Private Sub btnEjecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEjecutar.Click
        Try
            Dim runner As New CLS_EXEC_MENU_OPTIONS With {.ParentForm = Me}
            m_TaskList.InitTaskListExecution(Global_Variables)
            For I As Integer = m_TaskList.currentStep To m_TaskList.NbrItems - 1
                Dim runStatus As Integer = 0
                Dim newStatus As String = String.Empty
                Dim newDate As DateTime
                Try
                    m_TaskList.Pre_ProcessTask_Item(I)
                    runner.ExecuteOptionMenu(StepOption(I), 0, m_TaskList.Id)
                Catch ex As Exception
                    runStatus = 1
                    StbpnlMensaje.Text = ex.Message
                End Try
                m_TaskList.Post_ProcessTask_Item(I, runStatus, newStatus, newDate, 0)
                lvwPasos.Items(I).SubItems(2).Text = newStatus
                lvwPasos.Items(I).SubItems(3).Text = Format(newDate, "dd-MM-yyyy HH:mm:ss")
                If runStatus <> 0 Then Exit For
                m_TaskList.currentStep = I + 1
                m_TaskList.UpdateNextStep(I + 1)
            Next
            If m_TaskList.currentStep >= m_TaskList.NbrItems Then
                m_TaskList.insertLogEntry(CLS_TaskList.LogEndExecuteListSeq, "Fin de Ejecucion Lista " & m_TaskList.Name, 0, String.Empty, 0, 0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            m_TaskList.CloseSession()
        End Try
    End Sub

    Private Sub btnReiniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReiniciar.Click
        Try
            m_TaskList.ResetList()
            m_TaskList = New CLS_TaskList(m_TaskListId)
            ShowSteps()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
