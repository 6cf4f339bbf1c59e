Namespace Forms.Generic
Public Class FRM_EBook_Grl1
    Public bInicio As Boolean = True
    Public bContinua As Boolean = True 'Sirve para la validacion de la precondiciones del formulario
#Region "Botones y Elementos de pantalla"
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes modeless windows too; modal ones already close through DialogResult Cancel.
        Me.Close()
    End Sub
#End Region
End Class
End Namespace
