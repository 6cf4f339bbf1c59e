Namespace eBook.Forms
    ''' <summary>
    ''' Creates or edits one database connection for its caller
    ''' (xEBC730011: "create" hands it a new CLS_DatabaseConnectionInfo, "edit" the focused one, and the
    ''' list reloads on OK), over CLS_DatabaseConnectionInfo's fields; OK saves through CLS_DatabaseConnection.
    ''' </summary>
    Public Class xEBC740011
        Inherits System.Windows.Forms.Form

        Public Property ConnectionInfo As CLS_DatabaseConnectionInfo

        Friend txtProgramName As New TextBox
        Friend txtProgramSectionName As New TextBox
        Friend cmbDatabaseType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend txtServer As New TextBox
        Friend txtDatabase As New TextBox
        Friend txtUserName As New TextBox
        Friend txtPassword As New TextBox With {.UseSystemPasswordChar = True}
        Friend WithEvents btnAceptar As New Button With {.Text = "Aceptar"}
        Friend btnCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "xEBC740011"
            Me.StartPosition = FormStartPosition.CenterParent
            Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
            Dim fields As Control() = {txtProgramName, txtProgramSectionName, cmbDatabaseType, txtServer, txtDatabase, txtUserName, txtPassword}
            Dim names As String() = {"ProgramName", "ProgramSectionName", "DatabaseType", "Server", "Database", "UserName", "Password"}
            For i As Integer = 0 To fields.Length - 1
                grid.Controls.Add(New Label With {.Text = names(i), .AutoSize = True}, 0, i)
                fields(i).Width = 220
                grid.Controls.Add(fields(i), 1, i)
            Next
            grid.Controls.Add(btnAceptar, 0, fields.Length)
            grid.Controls.Add(btnCancelar, 1, fields.Length)
            cmbDatabaseType.Items.AddRange({CLS_DatabaseConnectionInfo.eDatabaseType.SQL, CLS_DatabaseConnectionInfo.eDatabaseType.MySQL})
            Me.ClientSize = New Size(360, 260)
            Me.Controls.Add(grid)
            Me.AcceptButton = btnAceptar
            Me.CancelButton = btnCancelar
        End Sub

        Private Sub xEBC740011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If ConnectionInfo Is Nothing Then ConnectionInfo = New CLS_DatabaseConnectionInfo
            With ConnectionInfo
                txtProgramName.Text = .ProgramName
                txtProgramSectionName.Text = .ProgramSectionName
                cmbDatabaseType.SelectedItem = .DatabaseType
                txtServer.Text = .Server
                txtDatabase.Text = .Database
                txtUserName.Text = .UserName
                txtPassword.Text = .Password
            End With
        End Sub

        Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
            Try
                With ConnectionInfo
                    .ProgramName = txtProgramName.Text
                    .ProgramSectionName = txtProgramSectionName.Text
                    If cmbDatabaseType.SelectedItem IsNot Nothing Then .DatabaseType = CType(cmbDatabaseType.SelectedItem, CLS_DatabaseConnectionInfo.eDatabaseType)
                    .Server = txtServer.Text
                    .Database = txtDatabase.Text
                    .UserName = txtUserName.Text
                    .Password = txtPassword.Text
                End With
                Call New CoreFoundation.eBook.DataLayer.InternalBooks.CLS_DatabaseConnection().Save(ConnectionInfo)
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

    End Class
End Namespace
