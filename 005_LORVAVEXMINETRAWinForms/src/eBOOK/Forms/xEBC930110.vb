' xEBC930110: the editor of one contact directory configuration, which the directories list (xEBC930010) opens
' for a new directory and for the focused one. It takes
' the configuration (ContactDirectoryConfigInfo), shows its code, name, description, contacts book (by name)
' and whether it is public, and its Save button stores it through CLS_ContactDirectoryConfigBAL.
Namespace eBook.Forms

    Public Class xEBC930110
        Inherits System.Windows.Forms.Form

        Public Property ContactDirectoryConfigInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo

        Friend ReadOnly txtCode As New TextBox With {.Name = "txtCode"}, txtName As New TextBox With {.Name = "txtName"}
        Friend ReadOnly txtDescription As New TextBox With {.Name = "txtDescription"}, txtBookName As New TextBox With {.Name = "txtBookName"}
        Friend ReadOnly chkIsPublic As New CheckBox With {.Name = "chkIsPublic", .Text = "Public", .AutoSize = True}
        Friend WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "Save"}
        Friend ReadOnly btnClose As New Button With {.Name = "btnClose", .Text = "Close", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "xEBC930110"
            Me.Text = Me.Name
            Me.Size = New Size(480, 260)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.CancelButton = btnClose
            Dim fields As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .AutoSize = True}
            For Each f In {Tuple.Create("Code", CType(txtCode, Control)), Tuple.Create("Name", CType(txtName, Control)),
                           Tuple.Create("Description", CType(txtDescription, Control)), Tuple.Create("Contacts book", CType(txtBookName, Control)),
                           Tuple.Create(String.Empty, CType(chkIsPublic, Control))}
                f.Item2.Dock = DockStyle.Fill
                fields.Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True})
                fields.Controls.Add(f.Item2)
            Next
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({btnClose, btnSave})
            Me.Controls.AddRange({fields, buttons})
        End Sub

        Private Sub xEBC930110_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            If ContactDirectoryConfigInfo Is Nothing Then ContactDirectoryConfigInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo
            With ContactDirectoryConfigInfo
                txtCode.Text = .Code
                txtName.Text = .Name
                txtDescription.Text = .Description
                chkIsPublic.Checked = .IsPublic
                If .BookId > 0 Then txtBookName.Text = New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBookName(.BookId)
            End With
        End Sub

        ''' <summary>Stores the configuration; its book is the one named in the contacts book box.</summary>
        Public Sub SaveDirectory()
            With ContactDirectoryConfigInfo
                .Code = txtCode.Text
                .Name = txtName.Text
                .Description = txtDescription.Text
                .IsPublic = chkIsPublic.Checked
                .BookId = New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetId(txtBookName.Text)
            End With
            Dim id As Integer = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL().Save(ContactDirectoryConfigInfo)
            If ContactDirectoryConfigInfo.Id = 0 Then ContactDirectoryConfigInfo.Id = id
        End Sub

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            Try
                SaveDirectory()
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

    End Class

End Namespace
