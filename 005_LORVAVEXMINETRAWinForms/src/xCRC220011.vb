Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

''' <summary>
''' The editor of one client subset (a named view of clients), opened by the subset list xCRC220010:
''' empty to add one, or with ViewConfig set to change one. OK saves the subset and creates or
''' alters the view that bears its name from its statement. Its caller reads
''' ViewConfig and ButtonOK.
''' </summary>
Public Class xCRC220011
    Inherits System.Windows.Forms.Form

    Public Property ViewConfig As CLS_ClientSubsetInfo
    Friend WithEvents ButtonOK As New Button With {.Text = "Aceptar", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
    Friend WithEvents ButtonCancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
    Friend WithEvents txtNombre As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents txtDescripcion As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents txtSentencia As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}

    Public Sub New()
        Text = "Subconjunto de clientes"
        Size = New Drawing.Size(520, 360)
        StartPosition = FormStartPosition.CenterParent
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 4}
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        grid.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
        grid.Controls.Add(New Label With {.Text = "Nombre"}, 0, 0) : grid.Controls.Add(txtNombre, 1, 0)
        grid.Controls.Add(New Label With {.Text = "Descripción"}, 0, 1) : grid.Controls.Add(txtDescripcion, 1, 1)
        grid.Controls.Add(New Label With {.Text = "Sentencia"}, 0, 2) : grid.Controls.Add(txtSentencia, 1, 2)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(ButtonCancel) : buttons.Controls.Add(ButtonOK)
        grid.Controls.Add(buttons, 1, 3)
        Controls.Add(grid)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    Private loading As Boolean

    Private Sub xCRC220011_Load(sender As Object, e As EventArgs) Handles Me.Load
        If ViewConfig Is Nothing Then ViewConfig = New CLS_ClientSubsetInfo
        loading = True
        txtNombre.Text = ViewConfig.Nombre
        txtDescripcion.Text = ViewConfig.Descripcion
        txtSentencia.Text = ViewConfig.Sentencia
        loading = False
    End Sub

    ''' <summary>
    ''' Any change makes OK available again (the caller disables it when it opens a subset to change).
    ''' </summary>
    Private Sub Field_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged, txtDescripcion.TextChanged, txtSentencia.TextChanged
        If Not loading Then ButtonOK.Enabled = True
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            If String.IsNullOrWhiteSpace(txtNombre.Text) OrElse String.IsNullOrWhiteSpace(txtSentencia.Text) Then
                MessageBox.Show("El nombre y la sentencia del subconjunto son requeridos.")
                Return
            End If
            Dim oldName As String = ViewConfig.Nombre
            ViewConfig.Nombre = txtNombre.Text.Trim
            ViewConfig.Descripcion = txtDescripcion.Text.Trim
            ViewConfig.Sentencia = txtSentencia.Text.Trim
            If Not String.IsNullOrEmpty(oldName) AndAlso oldName <> ViewConfig.Nombre Then LORVAVEX.EVRERA.DataAccess.SqlHelper.DropView(oldName)
            If LORVAVEX.EVRERA.DataAccess.SqlHelper.CreateView(ViewConfig.Nombre, "AS " & ViewConfig.Sentencia) Then
                CLS_ClientSubsetBAL.Save(ViewConfig)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("[xCRC220011][ButtonOK_Click][Error: {0}]", ex.Message))
        End Try
    End Sub
End Class
