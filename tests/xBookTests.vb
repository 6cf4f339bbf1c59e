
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

End Class
