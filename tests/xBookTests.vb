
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

    Public Class RecalcFormStandIn
        Public Values As New Dictionary(Of String, String)
        Public Function GetTextBoxValue(ByVal name As String) As String
            Return If(Values.ContainsKey(name), Values(name), String.Empty)
        End Function
        Public Sub SetTextBoxValue(ByVal name As String, ByVal value As String)
            Values(name) = value
        End Sub
        Public Sub SetStaticTextBoxValue(ByVal name As String, ByVal locked As Boolean)
        End Sub
    End Class

    Public Class RecalcBookStandIn
        Public Property Form As New RecalcFormStandIn
    End Class

    <Fact>
    Public Sub ValidacionAvanzada_RecalculateRow_BlankDiscountValueStillTotals()
        Dim book As New RecalcBookStandIn
        book.Form.Values("TPRC") = "200"
        book.Form.Values("Flete") = "5"
        Dim verdict As Boolean
        Dim seen = ProgramRunner.Run(Sub() verdict = xBook.Validacion_Avanzada_(book, Nothing, "eFact.CBB.ReglasTimbre"))
        Assert.True(verdict)
        Assert.Empty(seen)
        Assert.Equal("205", book.Form.Values("TOT1"))
    End Sub

    Public Class RecordStandIn
        Public Property bs_datos As New BindingSource
    End Class

    ' A natural person's RUC (third digit 0 to 5) and a cedula from province 24 are valid Ecuadorian numbers.
    <Fact>
    Public Sub ValidacionAvanzada_RucAndCedula_AcceptValidNumbers()
        Dim verdicts As New List(Of Boolean)
        Dim seen = ProgramRunner.Run(Sub()
                                         For Each c In {({"Conekta_Clientes_NoInt", "ruc", "1701234567001"}), ({"Conekta_Clientes_CP", "cedula", "2401234568"})}
                                             Dim table As New DataTable
                                             table.Columns.Add("tipo_persona") : table.Columns.Add(c(1))
                                             table.Rows.Add("ECUATORIANA", c(2))
                                             Dim record As New RecordStandIn
                                             record.bs_datos.DataSource = table
                                             verdicts.Add(xBook.Validacion_Avanzada_(record, Nothing, c(0)))
                                         Next
                                     End Sub)
        Assert.Equal({True, True}, verdicts)
        Assert.Empty(seen)
    End Sub

    Public Class OrderEditorStandIn
        Public Order As String
        Public Function TextboxValue(ByVal name As String) As Object
            Return Order
        End Function
    End Class

    Public Class OrderFormStandIn
        Public Property Editor As New OrderEditorStandIn
    End Class

    ' Against the SQL Server stand-in: a receipt marks its purchase order (numdocto = the order typed) as received.
    <Fact>
    Public Sub InventariosAfectaOrdenCompra_MarksTheReceivedOrder()
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = New SqlServerFixture().ConfigFile
        config.Read()
        Dim cs = config.SystemConnectionString
        Dim order = "OC" & Guid.NewGuid().ToString("N").Substring(0, 8)
        For Each statement In {"IF OBJECT_ID('systemconfiguration') IS NULL CREATE TABLE systemconfiguration (systemkey nvarchar(50), systemvalue nvarchar(50))",
                         "IF OBJECT_ID('documentos') IS NULL CREATE TABLE documentos (prefijodoc nvarchar(5), numdocto nvarchar(50), observacion1 nvarchar(50), docota int, facturado nvarchar(50))",
                         "IF OBJECT_ID('SPartidasRecepcion') IS NULL CREATE TABLE SPartidasRecepcion (NumDocto nvarchar(50), cantidad int)",
                         "IF NOT EXISTS (SELECT 1 FROM systemconfiguration WHERE systemkey = 'enablepurchase') INSERT INTO systemconfiguration VALUES ('enablepurchase', '1')",
                         "INSERT INTO documentos VALUES ('PE', '" & order & "', '', 0, '')",
                         "INSERT INTO SPartidasRecepcion VALUES ('" & order & "', 3)",
                         "INSERT INTO SPartidasRecepcion VALUES ('" & order & "', 4)"}
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(statement, cs)
        Next
        Dim form As New OrderFormStandIn
        form.Editor.Order = order
        Dim seen = ProgramRunner.Run(Sub() BookEventHandlers.inventariosafectaordencompra(form))
        Assert.Empty(seen)
        Dim row = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT observacion1, docota FROM documentos WHERE numdocto = '" & order & "'", cs).Rows(0)
        Assert.Equal("7", row(0).ToString())
        Assert.Equal(100, CInt(row(1)))
    End Sub

    ' A bound grid on a form, its first row current, as a book's detail grid stands when a rule runs.
    Private Shared Function BoundGrid(ByVal columns As String(), ByVal ParamArray values As Object()) As DataGridView
        Dim table As New DataTable
        For Each c In columns : table.Columns.Add(c) : Next
        table.Rows.Add(values)
        Dim grid As New DataGridView
        Dim form As New Form
        form.Controls.Add(grid)
        grid.DataSource = table
        form.Show()
        grid.CurrentCell = grid.Rows(0).Cells(0)
        Return grid
    End Function

    ' A new row of a bound grid holds DBNull: the code check lets it pass as it does an empty code.
    <Fact>
    Public Sub ValidateItemCode_RowWithNoCodeYet_Passes()
        Dim verdict As Boolean
        Dim seen = ProgramRunner.Run(Sub()
                                         Dim grid = BoundGrid({"EXPORTREFDOCTO"}, DBNull.Value)
                                         verdict = xBook.Validacion_Avanzada_(Nothing, grid, "eFact.Monedas.Yen")
                                         grid.FindForm().Dispose()
                                     End Sub)
        Assert.True(verdict)
        Assert.Empty(seen)
    End Sub

    Public Class AmountCellsStandIn
        Public Function Values(ByVal name As String) As String()
            Return If(name = "Cantidad", {"$1234.75 MXN"}, Nothing)
        End Function
    End Class

    Public Class AmountRowStandIn
        Public Property Name As String = "C5"
        Public Property Cells As New AmountCellsStandIn
    End Class

    Public Class AmountSenderStandIn
        Public Property BI_xCurrentRow As New AmountRowStandIn
    End Class

    Public Class ValueSheetStandIn
        Inherits SheetStandIn
        Public Sub SetValue(ByVal name As String, ByVal text As Object)
            Cells(name) = text
        End Sub
    End Class

    <Fact>
    Public Sub FuncionAvanzada_NumeroALetra_WritesAmountInWords()
        Dim book As New BookStandIn With {.BI_xCurrentSheet = New ValueSheetStandIn}
        Assert.True(xBook.Funcion_Avanzada_(book, New AmountSenderStandIn, "NumeroALetra"))
        Assert.Equal(LORVAVEX.EVRERA.BusinessLayer.CLS_Numeric.Num2Text(1234), book.BI_xCurrentSheet.Cells("C5"))
    End Sub

    ' The CamBanq sheets: controls whose base type is Worksheet, known by their parent's name.
    Public Class Worksheet
    End Class

    Public Class CellStandIn
        Public Property Value As Object
    End Class

    Public Class SheetControlStandIn
        Inherits Worksheet
        Public Property Parent As New RowStandIn
        Public Property Cell As New CellStandIn
    End Class

    Public Class RentSheetStandIn
        Public Property Value As String = "Hoja1"
        Public Property Controls As New List(Of SheetControlStandIn)
    End Class

    Public Class RentBookStandIn
        Public Property Workbook As New RentSheetsStandIn
    End Class

    Public Class RentSheetsStandIn
        Public Property Sheets As New List(Of RentSheetStandIn) From {New RentSheetStandIn}
    End Class

    ' Ten days of a hall: the 5-8 day sum is the base and each day past 8 adds the additional-day sum, in pesos and dollars.
    <Fact>
    Public Sub CamBanqRentaSalon_TenDays_WritesBaseAndExtraDays()
        Dim fixture As New SqlServerFixture
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Try
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE CATALOGO_RENTA_SALON (TIPO_CONSULTA nvarchar(50), SUMA_DIARIA_RENTASALON int, SUMA_POR_DIA_RENTASALON int, SUMA_DIA_ADICIONAL_RENTASALON int)", cs)
        Catch ex As Exception
        End Try
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO CATALOGO_RENTA_SALON VALUES ('Salon G2', 100, 800, 50)", cs)
        Dim book As New RentBookStandIn
        Dim cells As New Dictionary(Of String, SheetControlStandIn)
        For Each n In {"TipoConsulta", "DiasDeDuracion", "PESOS:", "DOLARES:"}
            cells(n) = New SheetControlStandIn
            cells(n).Parent.Name = n
            book.Workbook.Sheets(0).Controls.Add(cells(n))
        Next
        cells("TipoConsulta").Cell.Value = New TextBoxStandIn With {.Text = "Salon G2"}
        cells("DiasDeDuracion").Cell.Value = New TextBoxStandIn With {.Text = "10"}
        Dim verdict As Boolean
        Dim seen = ProgramRunner.Run(Sub() verdict = xBook.CamBanqRentaSalon(book, Nothing))
        Assert.Empty(seen)
        Assert.True(verdict)
        Assert.Equal(900, cells("PESOS:").Cell.Value)
        Assert.Equal(900, cells("DOLARES:").Cell.Value)
    End Sub

End Class
