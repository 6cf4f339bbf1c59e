Namespace DORVOVIK.Forms

    ''' <summary>
    ''' Groups of one user (the user form xPWC100012 opens it when "Múltiple" is
    ''' chosen as the group): GroupsIds goes in with the user's groups and comes out with the groups ticked
    ''' when the dialog is accepted. The list shows every group of the Pass database (CLS_GROUP).
    ''' </summary>
    Public Class xPWC320010
        Inherits DevExpress.XtraEditors.XtraForm

        Public Property GroupsIds As New List(Of Integer)

        Friend WithEvents GroupsCheckedListBox As CheckedListBox
        Friend WithEvents AcceptButtonControl As Button
        Friend WithEvents CancelButtonControl As Button

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.GroupsCheckedListBox = New CheckedListBox With {.Name = "GroupsCheckedListBox", .Dock = DockStyle.Top, .Height = 260, .CheckOnClick = True}
            Me.AcceptButtonControl = New Button With {.Name = "AcceptButtonControl", .Text = "Aceptar", .Location = New Point(150, 270)}
            Me.CancelButtonControl = New Button With {.Name = "CancelButtonControl", .Text = "Cancelar", .Location = New Point(235, 270), .DialogResult = DialogResult.Cancel}
            Me.Controls.AddRange(New Control() {Me.GroupsCheckedListBox, Me.AcceptButtonControl, Me.CancelButtonControl})
            Me.AcceptButton = Me.AcceptButtonControl
            Me.CancelButton = Me.CancelButtonControl
            Me.ClientSize = New Size(320, 305)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Name = "xPWC320010"
            Me.Text = "Grupos del usuario"
        End Sub

        Private Sub xPWC320010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Dim groups As DataTable = CLS_GROUP.GetAllGroups_()
            If groups Is Nothing Then Exit Sub
            For Each r As DataRow In groups.Rows
                Dim item As New GroupItem With {.ID = CInt(r(0)), .Text = If(groups.Columns.Count > 2, CStr(r(2)), CStr(r(1)))}
                GroupsCheckedListBox.Items.Add(item, GroupsIds IsNot Nothing AndAlso GroupsIds.Contains(item.ID))
            Next
        End Sub

        Private Sub AcceptButtonControl_Click(sender As Object, e As EventArgs) Handles AcceptButtonControl.Click
            GroupsIds = GroupsCheckedListBox.CheckedItems.Cast(Of GroupItem)().Select(Function(g) g.ID).ToList()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

        Private Class GroupItem
            Public ID As Integer
            Public Text As String
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

    End Class

End Namespace
