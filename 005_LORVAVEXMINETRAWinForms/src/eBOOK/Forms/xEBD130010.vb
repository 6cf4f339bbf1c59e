' xEBD130010: the editor of one database procedure and its program parameters, which the procedure list
' (xEBD140010) opens for a new procedure and for the focused one. It takes the
' procedure (ProceduresDbInfo) and its parameters (ProgramParametersInfo), shows
' them, and its Save button stores both through CLS_ProceduresDbBAL and CLS_ProgramParametersBAL.
Namespace eBook.Forms

    Public Class xEBD130010
        Inherits System.Windows.Forms.Form

        Public Property ProceduresDbInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
        Public Property ProgramParametersInfo As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)

        Friend ReadOnly txtCode As New TextBox With {.Name = "txtCode"}, txtName As New TextBox With {.Name = "txtName"}, txtDescription As New TextBox With {.Name = "txtDescription"}
        Friend ReadOnly txtStoredProcedure As New TextBox With {.Name = "txtStoredProcedure", .Multiline = True, .Height = 80, .ScrollBars = ScrollBars.Vertical}
        Friend ReadOnly chkInteractiveMode As New CheckBox With {.Name = "chkInteractiveMode", .Text = "Interactive mode", .AutoSize = True}
        Friend ReadOnly txtConfirmationMessage As New TextBox With {.Name = "txtConfirmationMessage"}
        ' Unbound (EntityGridRows): Id and ProcedureId are the editor's to set.
        Friend ReadOnly gridParameters As New DataGridView With {.Name = "gridParameters", .Dock = DockStyle.Fill}
        Friend WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "Save", .DialogResult = DialogResult.None}
        Friend ReadOnly btnClose As New Button With {.Name = "btnClose", .Text = "Close", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "xEBD130010"
            Me.Text = Me.Name
            Me.Size = New Size(640, 520)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.CancelButton = btnClose
            Dim fields As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .AutoSize = True}
            For Each f In {Tuple.Create("Code", CType(txtCode, Control)), Tuple.Create("Name", CType(txtName, Control)),
                           Tuple.Create("Description", CType(txtDescription, Control)), Tuple.Create("Stored procedure", CType(txtStoredProcedure, Control)),
                           Tuple.Create("Confirmation message", CType(txtConfirmationMessage, Control)), Tuple.Create(String.Empty, CType(chkInteractiveMode, Control))}
                f.Item2.Dock = DockStyle.Fill
                fields.Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True})
                fields.Controls.Add(f.Item2)
            Next
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({btnClose, btnSave})
            Me.Controls.AddRange({gridParameters, fields, buttons})
        End Sub

        Private Sub xEBD130010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            If ProceduresDbInfo Is Nothing Then ProceduresDbInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
            If ProgramParametersInfo Is Nothing Then ProgramParametersInfo = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
            With ProceduresDbInfo
                txtCode.Text = .Code
                txtName.Text = .Name
                txtDescription.Text = .Description
                txtStoredProcedure.Text = .StoredProcedure
                chkInteractiveMode.Checked = .InteractiveMode
                txtConfirmationMessage.Text = .ConfirmationMenssage
            End With
            EntityGridRows.ShowItems(gridParameters, ProgramParametersInfo, "Id", "ProcedureId")
        End Sub

        ''' <summary>Stores the procedure, then each parameter under the procedure's Id: the grid's rows are read back into
        ''' the parameters, a row past them is a new parameter (Id 0, inserted; the entity starts at -1).</summary>
        Public Sub SaveProcedure()
            With ProceduresDbInfo
                .Code = txtCode.Text
                .Name = txtName.Text
                .Description = txtDescription.Text
                .StoredProcedure = txtStoredProcedure.Text
                .InteractiveMode = chkInteractiveMode.Checked
                .ConfirmationMenssage = txtConfirmationMessage.Text
            End With
            ProceduresDbInfo.Id = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL().Save(ProceduresDbInfo)
            EntityGridRows.ReadItems(gridParameters, ProgramParametersInfo, Function() New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo With {.Id = 0})
            Dim parametersBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
            For Each p In ProgramParametersInfo
                p.ProcedureId = ProceduresDbInfo.Id
                p.Id = parametersBAL.Save(p)
            Next
        End Sub

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            Try
                SaveProcedure()
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

    End Class

End Namespace
