Namespace eBook
    Public Class frmInputTemplateFilters
        Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
            ' Setting DialogResult closes the modal dialog, so ShowDialog returns OK to the
            ' caller.
            DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
