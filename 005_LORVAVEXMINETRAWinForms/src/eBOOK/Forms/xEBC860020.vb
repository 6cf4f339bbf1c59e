' xEBC860020: the viewer of an integrator configuration, opened by xEBC820020 (its AccionesMasivas button and a double
' click on its list), which sets
' CTRL_Integrator1.idConfigIntegrador and sizes the columns of its two views. A CTRL_Integrator fills it.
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
