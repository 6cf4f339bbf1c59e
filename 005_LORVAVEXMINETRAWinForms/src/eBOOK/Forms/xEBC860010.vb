' xEBC860010: the window of an integrator configuration's company follow-up, opened by xEBC820010 and kept by
' xEBC850010 as its ManagementForm; a CTRL_SeguimientoEmpresas fills it.
Namespace eBook.Forms
Public Class xEBC860010
    Inherits System.Windows.Forms.Form

    Friend WithEvents CtrL_SeguimientoEmpresas1 As eBook.Controls.CTRL_SeguimientoEmpresas

    Public Sub New()
        CtrL_SeguimientoEmpresas1 = New eBook.Controls.CTRL_SeguimientoEmpresas With {.Dock = DockStyle.Fill, .Name = "CtrL_SeguimientoEmpresas1"}
        Controls.Add(CtrL_SeguimientoEmpresas1)
        Name = "xEBC860010"
        ClientSize = New Size(800, 500)
    End Sub

    Private Sub xEBC860010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CtrL_SeguimientoEmpresas1.LoadData(False)
    End Sub
End Class
End Namespace
