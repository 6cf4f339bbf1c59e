' Hosts CTRL_Schedules1 and forwards toolbar clicks to it: on load it shows the form's Name in a
' bar caption and calls LoadData, and the four bar buttons call Agregar, Editar, Borrar and
' Ejecutar.
Imports DevExpress.XtraBars
Namespace eBOOK.Forms
Public Class xEBD600010
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent.
    End Sub

    Private Sub xEBD600010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' A failure in either step is reported as a warning with the exception text, and the form
        ' still opens.
        Try

            FormNameBarStaticItem.Caption = Me.Name
            CTRL_Schedules1.LoadData()

        Catch ex As Exception
            MessageBox.Show($"No fue posible cargar el objeto principal del formulario, inténtelo de nuevo {ex.Message}", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Load, these handlers catch nothing, so control exceptions propagate.
    ''' </summary>
    Private Sub AgregarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles AgregarBarButtonItem.ItemClick
        CTRL_Schedules1.Agregar()
    End Sub

    Private Sub EditarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles EditarBarButtonItem.ItemClick
        CTRL_Schedules1.Editar()
    End Sub

    Private Sub BorrarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BorrarBarButtonItem.ItemClick
        CTRL_Schedules1.Borrar()
    End Sub

    Private Sub EjecutarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
        CTRL_Schedules1.Ejecutar()
    End Sub
End Class
End Namespace
