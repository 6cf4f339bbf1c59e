' Form that puts its own Name into tslFormName each time it loads.
Imports LORVAVEX.MINETRA_XBOOK

Public Class frm_Fecha
    Inherits frm_eBook_Grl2

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm_Fecha_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.tslFormName.Text = Me.Name
    End Sub
End Class
