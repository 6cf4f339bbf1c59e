' xEBT130010: the editor of one SQL trigger and its program parameters, which the trigger list (TriggersMinetra)
' opens for a new trigger and for the focused one. It
' takes the trigger (TriggersSQLInfo) and its parameters (ProgramParametersInfo), shows them, and its Save button
' stores the trigger through CLS_TriggersSQL_BAL, installs it in the database from its script (as the business
' layer's other callers do after saving one) and stores the parameters under the trigger's Id.
Namespace eBook.Forms

    Public Class xEBT130010
        Inherits System.Windows.Forms.Form

        Public Property TriggersSQLInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TriggersSQL_Info
        Public Property ProgramParametersInfo As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)

        Friend ReadOnly txtCode As New TextBox With {.Name = "txtCode"}, txtName As New TextBox With {.Name = "txtName"}, txtDescription As New TextBox With {.Name = "txtDescription"}, txtBookName As New TextBox With {.Name = "txtBookName"}
        Friend ReadOnly txtTriggerScript As New TextBox With {.Name = "txtTriggerScript", .Multiline = True, .Height = 100, .ScrollBars = ScrollBars.Both}
        Friend ReadOnly chkInserted As New CheckBox With {.Name = "chkInserted", .Text = "Insert", .AutoSize = True}
        Friend ReadOnly chkUpdated As New CheckBox With {.Name = "chkUpdated", .Text = "Update", .AutoSize = True}
        Friend ReadOnly chkDeleted As New CheckBox With {.Name = "chkDeleted", .Text = "Delete", .AutoSize = True}
        ' Unbound (EntityGridRows): Id and ProcedureId are the editor's to set.
        Friend ReadOnly gridParameters As New DataGridView With {.Name = "gridParameters", .Dock = DockStyle.Fill}
        Friend WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "Save"}
        Friend ReadOnly btnClose As New Button With {.Name = "btnClose", .Text = "Close", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "xEBT130010"
            Me.Text = Me.Name
            Me.Size = New Size(640, 560)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.CancelButton = btnClose
            Dim events As New FlowLayoutPanel With {.AutoSize = True, .Dock = DockStyle.Fill}
            events.Controls.AddRange({chkInserted, chkUpdated, chkDeleted})
            Dim fields As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .AutoSize = True}
            For Each f In {Tuple.Create("Code", CType(txtCode, Control)), Tuple.Create("Name", CType(txtName, Control)),
                           Tuple.Create("Description", CType(txtDescription, Control)), Tuple.Create("Book", CType(txtBookName, Control)),
                           Tuple.Create("Script", CType(txtTriggerScript, Control)), Tuple.Create("Fires on", CType(events, Control))}
                f.Item2.Dock = DockStyle.Fill
                fields.Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True})
                fields.Controls.Add(f.Item2)
            Next
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({btnClose, btnSave})
            Me.Controls.AddRange({gridParameters, fields, buttons})
        End Sub

        Private Sub xEBT130010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            If TriggersSQLInfo Is Nothing Then TriggersSQLInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TriggersSQL_Info
            If ProgramParametersInfo Is Nothing Then ProgramParametersInfo = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
            With TriggersSQLInfo
                txtCode.Text = .Code
                txtName.Text = .Name
                txtDescription.Text = .Description
                txtBookName.Text = .BookNameTrigger
                txtTriggerScript.Text = .TriggerScript
                chkInserted.Checked = .IsTriggerInserted <> 0
                chkUpdated.Checked = .IsTriggerUpdated <> 0
                chkDeleted.Checked = .IsTriggerDeleted <> 0
            End With
            EntityGridRows.ShowItems(gridParameters, ProgramParametersInfo, "Id", "ProcedureId")
        End Sub

        ''' <summary>Stores the trigger, installs it from its script, then stores each parameter under its Id.</summary>
        Public Sub SaveTrigger()
            With TriggersSQLInfo
                .Code = txtCode.Text
                .Name = txtName.Text
                .Description = txtDescription.Text
                .BookNameTrigger = txtBookName.Text
                .TriggerScript = txtTriggerScript.Text
                .IsTriggerInserted = If(chkInserted.Checked, 1, 0)
                .IsTriggerUpdated = If(chkUpdated.Checked, 1, 0)
                .IsTriggerDeleted = If(chkDeleted.Checked, 1, 0)
            End With
            Dim triggersBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TriggersSQL_BAL
            TriggersSQLInfo.Id = triggersBAL.Save(TriggersSQLInfo)
            If Not String.IsNullOrEmpty(TriggersSQLInfo.TriggerScript) Then triggersBAL.UpdateSQLBDD_Trigger(TriggersSQLInfo)
            EntityGridRows.ReadItems(gridParameters, ProgramParametersInfo, Function() New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo With {.Id = 0})
            Dim parametersBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
            For Each p In ProgramParametersInfo
                p.ProcedureId = TriggersSQLInfo.Id
                p.Id = parametersBAL.Save(p)
            Next
        End Sub

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            Try
                SaveTrigger()
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

    End Class

End Namespace
