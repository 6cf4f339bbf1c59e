' The dialog that xEBC110014's field list button opens: it lists a book's template
' fields (header and detail) with their name, description, type and page.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Namespace eBook
Public Class xEBC400011
    Inherits System.Windows.Forms.Form

    Private ReadOnly dgvFields As System.Windows.Forms.DataGridView

    Public Property Fields As CLS_Template_Field_Collection

    Public Sub New()
        dgvFields = New System.Windows.Forms.DataGridView With {.Name = "dgvFields", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Controls.Add(dgvFields)
        ClientSize = New Size(600, 400)
        StartPosition = FormStartPosition.CenterParent
        Name = "xEBC400011"
        Text = "Campos del libro"
    End Sub

    Private Sub xEBC400011_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable("Campos")
        dt.Columns.Add("Campo", GetType(String))
        dt.Columns.Add("Descripción", GetType(String))
        dt.Columns.Add("Tipo", GetType(String))
        dt.Columns.Add("Página", GetType(Integer))
        If Fields IsNot Nothing Then
            For Each fi As CLS_Template_Fields In Fields
                If fi IsNot Nothing Then dt.Rows.Add(fi.FieldName, fi.Description, fi.FieldType, fi.PageIndex)
            Next
        End If
        dgvFields.DataSource = dt
    End Sub
End Class
End Namespace
