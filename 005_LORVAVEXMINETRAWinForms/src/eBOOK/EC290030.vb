' EC290030: the dialog that CLS_VirtualBook.CreateVirtualBook opens for an MS Access source:
' it asks for the Access database file that
' the virtual book reads, and hands the chosen path back in DatabasePath.
Namespace eBook
Public Class EC290030
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblArchivo As System.Windows.Forms.Label
    Friend WithEvents txtArchivo As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancela As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The Access database chosen, or String.Empty while none is.</summary>
    Public ReadOnly Property DatabasePath As String
        Get
            Return txtArchivo.Text.Trim
        End Get
    End Property

    Private Sub InitializeComponent()
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancela = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblArchivo.Location = New System.Drawing.Point(12, 15)
        Me.lblArchivo.Size = New System.Drawing.Size(90, 20)
        Me.lblArchivo.Text = "Base de datos:"
        Me.txtArchivo.Location = New System.Drawing.Point(105, 12)
        Me.txtArchivo.Size = New System.Drawing.Size(260, 20)
        Me.btnBuscar.Location = New System.Drawing.Point(370, 10)
        Me.btnBuscar.Size = New System.Drawing.Size(30, 23)
        Me.btnBuscar.Text = "..."
        Me.btnOk.Location = New System.Drawing.Point(244, 45)
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.Text = "&Aceptar"
        Me.btnCancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancela.Location = New System.Drawing.Point(325, 45)
        Me.btnCancela.Size = New System.Drawing.Size(75, 23)
        Me.btnCancela.Text = "&Cancelar"
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancela
        Me.ClientSize = New System.Drawing.Size(412, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblArchivo, Me.txtArchivo, Me.btnBuscar, Me.btnOk, Me.btnCancela})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EC290030"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Libro virtual - MS Access"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "MS Access (*.mdb;*.accdb)|*.mdb;*.accdb"
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtArchivo.Text = dlg.FileName
        End Using
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        If Not IO.File.Exists(DatabasePath) Then
            MessageBox.Show("Seleccione un archivo de MS Access existente.")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
