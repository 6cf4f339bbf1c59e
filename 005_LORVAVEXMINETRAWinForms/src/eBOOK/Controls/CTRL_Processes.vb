' CTRL_Processes: the process buttons of one program, section and configuration (ProcessInfo), as a control. Used
' by xEBC870020 (ProcessInfo, ShowGeneralInfoGroup, bStart, LoadData, Add, Edit,
' Delete). Like the window that does the same (xEBC750010), it is a grid of
' CLS_Button.FindBy(ProcessInfo), whose buttons xEBC750011 adds and edits.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Namespace eBOOK.Controls
Public Class CTRL_Processes
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>The filter of the buttons shown (program, section, configuration Id).</summary>
    Public Property ProcessInfo As CLS_ButtonInfo
    Public Property ShowGeneralInfoGroup As Boolean
    ''' <summary>Set by the caller before LoadData, as on the forms of the suite.</summary>
    Public bStart As Boolean = True

    Friend ReadOnly ProcessButtonsView As New DevExpress.XtraGrid.Views.Grid.GridView()
    Private ReadOnly ProcessButtonsGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        ProcessButtonsGrid.MainView = ProcessButtonsView
        Controls.Add(ProcessButtonsGrid)
    End Sub

    Public Sub LoadData()
        bStart = False
        ProcessButtonsGrid.DataSource = If(ProcessInfo Is Nothing, Nothing, New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().FindBy(ProcessInfo))
    End Sub

    ''' <summary>A new button of ProcessInfo's program, section and configuration.</summary>
    Public Sub Add(ByVal EnableProgramName As Boolean)
        If ProcessInfo Is Nothing Then Exit Sub
        Using windowForm As New eBook.Forms.xEBC750011
            windowForm.ProcessInfo = DirectCast(LORVAVEX.EVRERA.BusinessLayer.CLS_Reflection.CopyPropertyValues(ProcessInfo), CLS_ButtonInfo)
            windowForm.ProcessInfo.Id = 0
            windowForm.ShowGeneralInfoGroup = ShowGeneralInfoGroup
            windowForm.EnableProgramName = EnableProgramName
            If windowForm.ShowDialog() = DialogResult.OK Then LoadData()
        End Using
    End Sub

    Public Sub Edit(ByVal EnableProgramName As Boolean)
        Dim Focused As CLS_ButtonInfo = TryCast(ProcessButtonsView.GetFocusedRow(), CLS_ButtonInfo)
        If Focused Is Nothing Then Exit Sub
        Using windowForm As New eBook.Forms.xEBC750011
            windowForm.ProcessInfo = Focused
            windowForm.ShowGeneralInfoGroup = ShowGeneralInfoGroup
            windowForm.EnableProgramName = EnableProgramName
            If windowForm.ShowDialog() = DialogResult.OK Then LoadData()
        End Using
    End Sub

    Public Sub Delete()
        Dim Focused As CLS_ButtonInfo = TryCast(ProcessButtonsView.GetFocusedRow(), CLS_ButtonInfo)
        If Focused Is Nothing Then Exit Sub
        Call New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().Delete(Focused.Id)
        LoadData()
    End Sub
End Class
End Namespace
