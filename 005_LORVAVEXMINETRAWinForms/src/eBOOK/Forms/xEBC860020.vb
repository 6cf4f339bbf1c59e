' xEBC860020: the viewer of an integrator configuration, opened by xEBC820020 (its AccionesMasivas button and a double
' click on its list). It stood in no part; written for the build from its caller, which sets
' CTRL_Integrator1.idConfigIntegrador and sizes the columns of its two views, so it is the plainest form that caller
' can open: CTRL_Integrator filling it.
Namespace eBook.Forms
Public Class xEBC860020
    Inherits System.Windows.Forms.Form

    Friend WithEvents CTRL_Integrator1 As eBook.Controls.CTRL_Integrator

    Public Sub New()
        CTRL_Integrator1 = New eBook.Controls.CTRL_Integrator With {.Dock = DockStyle.Fill, .Name = "CTRL_Integrator1"}
        Controls.Add(CTRL_Integrator1)
        Name = "xEBC860020"
        ClientSize = New Size(800, 500)
    End Sub
End Class
End Namespace
