Namespace Welravia.Forms
''' <summary>
''' Existing menu items dialog of the menu builder xESC100013 ("organize"): lists the
''' menu items that already exist; OK moves the checked ones under ParentNode (their parent becomes the item
''' ParentNode stands for) through CLS_MENU, and returns DialogResult.OK so the caller renumbers the children.
''' </summary>
Public Class xESC220032
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property ParentNode As System.Windows.Forms.TreeNode

    Public Sub New()
        InitializeComponent()
    End Sub

    Private ReadOnly Property ParentId As Integer
        Get
            If ParentNode Is Nothing OrElse ParentNode.Tag Is Nothing OrElse Not IsNumeric(ParentNode.Tag) Then Return 0
            Return CInt(ParentNode.Tag)
        End Get
    End Property

    Private Sub xESC220032_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' GetTreeMenuTable gives Id, Parent, Text and ProgramCode of the active items.
            Dim Items As DataTable = New CLS_MENU().GetTreeMenuTable()
            MenuItemsList.Items.Clear()
            If Items Is Nothing Then Exit Sub
            For Each Row As DataRow In Items.Rows
                ' The parent itself and the items already under it are left out.
                If CInt(Row("Id")) = ParentId OrElse CInt(Row("Parent")) = ParentId Then Continue For
                MenuItemsList.Items.Add(New MenuItemEntry With {.Id = CInt(Row("Id")), .Text = Convert.ToString(Row("Text"))})
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub AcceptButtonControl_Click(sender As Object, e As EventArgs) Handles AcceptButtonControl.Click
        Try
            Dim actMENU As New CLS_MENU
            For Each Entry As MenuItemEntry In MenuItemsList.CheckedItems
                Dim Item As CLS_MenuInfo = actMENU.GetEntityObject(Entry.Id)
                Item.ParentId = ParentId
                actMENU.Save(Item, Nothing)
            Next
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al organizar el menú.{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>One listed menu item: its Id, shown by its text.</summary>
    Private Class MenuItemEntry
        Public Property Id As Integer
        Public Property Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Private Sub InitializeComponent()
        Me.MenuItemsList = New System.Windows.Forms.CheckedListBox()
        Me.AcceptButtonControl = New System.Windows.Forms.Button()
        Me.CancelButtonControl = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.MenuItemsList.Location = New System.Drawing.Point(12, 12)
        Me.MenuItemsList.Size = New System.Drawing.Size(360, 260)
        Me.MenuItemsList.CheckOnClick = True
        Me.MenuItemsList.Name = "MenuItemsList"
        Me.AcceptButtonControl.Location = New System.Drawing.Point(216, 282)
        Me.AcceptButtonControl.Text = "Aceptar"
        Me.AcceptButtonControl.Name = "AcceptButtonControl"
        Me.CancelButtonControl.Location = New System.Drawing.Point(297, 282)
        Me.CancelButtonControl.Text = "Cancelar"
        Me.CancelButtonControl.DialogResult = DialogResult.Cancel
        Me.CancelButtonControl.Name = "CancelButtonControl"
        Me.ClientSize = New System.Drawing.Size(384, 317)
        Me.Controls.Add(Me.MenuItemsList)
        Me.Controls.Add(Me.AcceptButtonControl)
        Me.Controls.Add(Me.CancelButtonControl)
        Me.AcceptButton = Me.AcceptButtonControl
        Me.CancelButton = Me.CancelButtonControl
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "xESC220032"
        Me.Text = "Organizar el menú con elementos existentes"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents MenuItemsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents AcceptButtonControl As System.Windows.Forms.Button
    Friend WithEvents CancelButtonControl As System.Windows.Forms.Button
End Class
End Namespace
