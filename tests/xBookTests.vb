
''' <summary>
''' Jobs of the book-scripting library LORVAVEX.MINETRA.xBook (part 009) that need no database.
''' The routines reach their book and sender late-bound, so small public stand-ins play the book's
''' sheet, row, text box and form. A rejection shows a message box; DialogCloser closes it and counts it.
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

    ''' <summary>Closes every message box the code under test opens and counts them.</summary>
    Private NotInheritable Class DialogCloser
        Implements IDisposable
        Private ReadOnly _timer As New System.Windows.Forms.Timer With {.Interval = 200}
        Public Shown As Integer
        Public Sub New()
            AddHandler _timer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If f.GetType().Name.Contains("MessageBox") Then Shown += 1 : f.Close()
                                        Next
                                    End Sub
            _timer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub ValidacionAvanzada_RfcRule_AcceptsValidRejectsInvalid()
        Dim control As New RfcControl
        Using closer As New DialogCloser
            control.TextBoxElement.Text = " GODE561231GR8 "
            Assert.True(xBook.Validacion_Avanzada_(Nothing, control, "DGI_Existencia"))
            Assert.Equal(0, closer.Shown)

            control.TextBoxElement.Text = "GOD561231GR8"
            Assert.False(xBook.Validacion_Avanzada_(Nothing, control, "DGI_Existencia"))
            Assert.Equal(1, closer.Shown)
        End Using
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
