' About form that, on load and on each change to the system-name label, forces itself visible and
' processes pending window messages so repainting happens immediately.
Option Strict Off
Option Explicit On

Public NotInheritable Class AboutDialog
    Private ContadorAvanzado As Integer = 0

#Region "Eventos"

    Private Sub AboutDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Application.DoEvents()
    End Sub
    Private Sub lblNombreSistema_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNombreSistema.TextChanged
        Application.DoEvents()
    End Sub
#End Region
End Class
