Namespace eBook
Public Class CLS_CamposReservadosxx

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Hidden; callers read reserved keywords from the public lstCamposReservados.
        Me.Visible = False
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

End Class
End Namespace
