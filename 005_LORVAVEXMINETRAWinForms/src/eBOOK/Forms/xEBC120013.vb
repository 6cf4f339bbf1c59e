Namespace eBook.Forms
''' <summary>
''' Chart of accounts (router key EBC120010).
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it. Built on CoreFoundation's CLS_CuentaContableBAL: a grid over
''' the accounts that EstructuraCatalago gives, and Guardar, which hands the edited set to SaveCatalogo.
''' </summary>
Public Class xEBC120013
    Inherits DevExpress.XtraEditors.XtraForm

    Private Catalogo As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL
    Private Cuentas As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Friend WithEvents CuentasGrid As DataGridView
    Friend WithEvents GuardarButton As Button

    Public Sub New()
        MyBase.New()
        Me.CuentasGrid = New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Me.GuardarButton = New Button With {.Text = "Guardar", .Dock = DockStyle.Bottom}
        Me.Controls.Add(Me.CuentasGrid)
        Me.Controls.Add(Me.GuardarButton)
        Me.Name = "xEBC120013"
        Me.Text = "Catálogo de Cuentas Contables"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

    Private Sub xEBC120013_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Catalogo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL
            Cuentas = Catalogo.EstructuraCatalago()
            CuentasGrid.DataSource = Cuentas.HeaderTable
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GuardarButton_Click(sender As Object, e As EventArgs) Handles GuardarButton.Click
        If Cuentas Is Nothing Then Return
        Try
            CuentasGrid.EndEdit()
            Me.BindingContext(Cuentas.HeaderTable).EndCurrentEdit()
            Catalogo.SaveCatalogo(Cuentas)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
