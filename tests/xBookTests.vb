
''' <summary>
''' Jobs of the book-scripting library LORVAVEX.MINETRA.xBook (part 009) that need no database.
''' The routines reach their book and sender late-bound, so small public stand-ins play the book's
''' sheet, row, text box and form. A rejection shows a message box; ProgramRunner reads and closes it.
''' </summary>
Public Class xBookTests

    Public Class TextBoxStandIn
        Public Property Text As String
    End Class

    Public Class RfcControl
        Public Property TextBoxElement As New TextBoxStandIn
    End Class

    Public Class SheetStandIn
        Public Cells As New Dictionary(Of String, Object)
        Public Function CellValue(ByVal name As String) As Object
            Return Cells(name)
        End Function
        Public Sub SetCellText(ByVal name As String, ByVal text As Object)
            Cells(name) = text
        End Sub
    End Class

    Public Class BookStandIn
        Public Property BI_xCurrentSheet As New SheetStandIn
    End Class

    Public Class RowStandIn
        Public Property Name As String = "B19"
    End Class

    Public Class SenderStandIn
        Public Property BI_xCurrentRow As New RowStandIn
    End Class

    Public Class ToolBarStandIn
        Public Disabled As Boolean
        Public Sub DisableEditControls()
            Disabled = True
        End Sub
    End Class

    Public Class BookFormStandIn
        Inherits Form
        Public ReadOnly Property ToolBar As New ToolBarStandIn
    End Class

    <Fact>
    Public Sub ValidacionAvanzada_RfcRule_AcceptsValidRejectsInvalid()
        Dim control As New RfcControl
        Dim verdicts As New List(Of Boolean)
        ' On a thread of its own, as the programs run: nothing that another test left on the test thread closes the box unread.
        Dim seen = ProgramRunner.Run(Sub()
                                         control.TextBoxElement.Text = " GODE561231GR8 "
                                         verdicts.Add(xBook.Validacion_Avanzada_(Nothing, control, "DGI_Existencia"))
                                         control.TextBoxElement.Text = "GOD561231GR8"
                                         verdicts.Add(xBook.Validacion_Avanzada_(Nothing, control, "DGI_Existencia"))
                                     End Sub)
        Assert.Equal({True, False}, verdicts)
        Assert.Equal({"El RFC (Empresa) no existe o no esta en la estructura correcta ."}, seen)
    End Sub

    <Fact>
    Public Sub ValidacionAvanzada_UnknownName_AcceptsWithoutChecking()
        Assert.True(xBook.Validacion_Avanzada_(Nothing, New RfcControl, "NoSuchRule"))
    End Sub

    <Fact>
    Public Sub FuncionAvanzada_TotalAPagar_WritesAmountInWords()
        Dim book As New BookStandIn
        book.BI_xCurrentSheet.Cells("B18") = "1234.50"
        Assert.True(xBook.Funcion_Avanzada_(book, New SenderStandIn, "TotalAPagar"))
        Assert.Equal(LORVAVEX.EVRERA.BusinessLayer.CLS_Numeric.Num2Text(1234) & " PESOS 50/100 M.N.", book.BI_xCurrentSheet.Cells("B19"))
    End Sub

    <Fact>
    Public Sub FuncionAvanzada_UnknownName_RunsNothing()
        Dim book As New BookStandIn
        Assert.True(xBook.Funcion_Avanzada_(book, New SenderStandIn, "NoSuchFunction"))
        Assert.Empty(book.BI_xCurrentSheet.Cells)
    End Sub

    <Fact>
    Public Sub ExecuteHandler_DisableEditControls_LocksTheToolBar()
        Using form As New BookFormStandIn
            Assert.True(BookEventHandlers.ExecuteHandler(form, " DisableEditControls ", String.Empty, String.Empty))
            Assert.True(form.ToolBar.Disabled)
        End Using
    End Sub

    Public Class ControlTextStandIn
        Public Texts As New Dictionary(Of String, String)
        Public Function GetControlText(ByVal name As String) As String
            Return Texts(name)
        End Function
    End Class

    Public Class BookItemsDetailStandIn
        Public Property Detail As String = String.Empty
    End Class

    Public Class AdditionalEntitiesStandIn
        Public Property BookItemsDetail As New BookItemsDetailStandIn
    End Class

    Public Class EditBookStandIn
        Public Property eBookTabControl As New ControlTextStandIn
        Public Property AdditionalEntities As New AdditionalEntitiesStandIn
    End Class

    <Fact>
    Public Sub ValidarImporteContraPagos_EmptyAmount_ShowsTheMismatch()
        Dim book As New EditBookStandIn
        book.eBookTabControl.Texts("txtUIgrid_Contrapagos") = "150.00"
        book.eBookTabControl.Texts("txtUINImporte") = String.Empty
        Dim verdict As Boolean = True
        Dim seen = ProgramRunner.Run(Sub() verdict = BookEventHandlers.ValidarImporteContraPagos(book))
        Assert.False(verdict)
        Assert.Equal({"El importe total de liquidos no coincide con la suma de los pagos"}, seen)
    End Sub

    <Fact>
    Public Sub UpdateMatriculaFol_BookWithDetail_Passes()
        Dim book As New EditBookStandIn
        book.AdditionalEntities.BookItemsDetail.Detail = "42"
        Assert.True(BookEventHandlers.UpdateMatriculaFol(book, String.Empty, String.Empty))
    End Sub

    Public Class EditorPropertiesStandIn
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class EditorStandIn
        Inherits Control
        Public Property Properties As New EditorPropertiesStandIn
    End Class

    Public Class ServiceBookStandIn
        Public Property grdProductos As New DataGridView
        Public Property tpa As New ServicePageStandIn
    End Class

    Public Class ServicePageStandIn
        Public Property Controls As New Panel
    End Class

    <Fact>
    Public Sub AldeviaDisableServiceControls_LocksAllButTheListedControls()
        Dim book As New ServiceBookStandIn
        Dim products As New DataTable
        products.Columns.Add("Name")
        products.Rows.Add("5")
        book.grdProductos.DataSource = products
        Dim precio As New EditorStandIn With {.Name = "Precio"}
        Dim comentarios As New EditorStandIn With {.Name = "Comentarios"}
        book.tpa.Controls.Controls.AddRange({precio, comentarios})
        BookEventHandlers.AldeviaDisableServiceControls(book)
        Assert.True(precio.Properties.ReadOnly)
        Assert.False(comentarios.Properties.ReadOnly)
    End Sub

End Class
