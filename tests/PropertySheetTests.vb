
''' <summary>
''' The field property sheet of the template designer (part 005, eBook FrmPropiedades), opened for a field of a
''' designer panel as xEBC100013 opens it. The field-type codes are hidden strings (CLS_Controles.eTipoCampo is
''' String.Empty), so a field of an empty type takes the sheet's text-field piece.
''' </summary>
Public Class PropertySheetTests

    ' The sheet shows the field's description; closing it writes the edited description and length back to the field.
    <Fact>
    Public Sub FieldSheet_ShowsTheFieldAndClosingWritesTheEditsBack()
        Dim campo As New eBook.CLS_Controles(False) With {.Nombre = "Campo_1", .Descripcion = "Nombre", .ActualizaChecka = "Falso"}
        Dim mensajes As List(Of String) = ProgramRunner.Run(
            Sub()
                Dim panel As New Panel()
                panel.Controls.Add(campo)
                Using hoja As New eBook.FrmPropiedades(campo, panel, New DataGrid())
                    hoja.Show()
                    Dim descripcion As Control = hoja.Controls.Find("txtDescripcionBNG", True).Single()
                    Assert.Equal("Nombre", descripcion.Text)
                    descripcion.Text = "Apellido"
                    hoja.Controls.Find("txtLongitud", True).Single().Text = "80"
                    hoja.Close()
                End Using
            End Sub)
        Assert.Empty(mensajes)
        Assert.Equal("Apellido", campo.Descripcion)
        Assert.Equal(80, campo.Longitud)
    End Sub
End Class
