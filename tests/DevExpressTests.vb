' Tests of 010's DevExpress-built dialogs, driven through their own code on the DevExpress stand-in (stubs/DevExpress).
Public Class DevExpressTests

    Public Class BookRow
        Public Property Id As Integer
        Public Property Name As String
        Public Property Description As String
    End Class

    ' As 005 xEBD100010 does: the caller fills the lookup with books (ValueMember Id, DisplayMember Name), the user
    ' picks one and clicks the save button; ShowDialog returns OK and EditValue is the chosen book's Id.
    <Fact>
    Public Sub LookUpSelector_ChosenRowAndSaveClick_ReturnOkAndTheRowsId()
        Dim books As New List(Of BookRow) From {
            New BookRow With {.Id = 7, .Name = "Diario", .Description = "Libro diario"},
            New BookRow With {.Id = 9, .Name = "Mayor", .Description = "Libro mayor"}}
        Using frm As New LORVAVEX.EVRERA.Forms.Generic.xFrmSimpleLookUpSelector
            frm.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"))
            frm.LookUpEdit.Properties.DisplayMember = "Name"
            frm.LookUpEdit.Properties.ValueMember = "Id"
            frm.LookUpEdit.Properties.DataSource = books
            AddHandler frm.Shown, Sub(s, e)
                                      Try
                                          ' The user opens the list, picks the second book and clicks "Guardar".
                                          Dim combo As ComboBox = frm.LookUpEdit.Controls.OfType(Of ComboBox)().Single()
                                          combo.SelectedIndex = 1
                                          DirectCast(frm.Controls.Find("btnSing", True).Single(), Button).PerformClick()
                                      Finally
                                          If frm.Visible Then frm.Close()
                                      End Try
                                  End Sub
            Dim result As DialogResult = frm.ShowDialog()
            Assert.Equal(DialogResult.OK, result)
            Assert.Equal(9, CInt(frm.LookUpEdit.EditValue))
            Assert.Equal("Mayor", frm.LookUpEdit.Text)
        End Using
    End Sub

End Class
