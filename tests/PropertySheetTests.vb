
''' <summary>
''' The field property sheet of the template designer (part 005, eBook FrmPropiedades), opened for a field of a
''' designer panel as xEBC100013 opens it. The field-type codes are hidden strings (CLS_Controles.eTipoCampo is
''' String.Empty), so a field of an empty type takes the sheet's text-field piece.
''' </summary>
Public Class PropertySheetTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ' A text field linked to a column of its book's detail table gets its link record (TCB) when the sheet closes.
    <Fact>
    Public Sub FieldSheet_DetailColumnGetsItsLink()
        Dim run As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE PropEnc{0} (CVE_ENC INT, Cliente VARCHAR(50))", run), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE PropDet{0} (CVE_ENC INT, Importe FLOAT)", run), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('TCB') IS NULL CREATE TABLE TCB (CCONFIGURACION INT IDENTITY PRIMARY KEY, CODIGO VARCHAR(100), COLUMNAS VARCHAR(100), TABLABASE VARCHAR(100), CTABLABASE VARCHAR(100), CACTUAL VARCHAR(100), CANTERIOR VARCHAR(100), [MAX] VARCHAR(50), [MIN] VARCHAR(50), [DEFAULT] VARCHAR(50), CONFIGURACION VARCHAR(50), TOTALBNG VARCHAR(50))", _cs)
        Dim bookId = SqlServerFixture.Book(_cs, "PropEnc" & run, "PropDet" & run)
        Dim campo As New eBook.CLS_Controles(False) With {.Nombre = "Campo_1", .Descripcion = "Importe", .ActualizaChecka = "Falso"}
        Dim mensajes As List(Of String) = ProgramRunner.Run(
            Sub()
                Dim panel As New Panel()
                panel.Controls.Add(campo)
                Using hoja As New eBook.FrmPropiedades(campo, panel, New DataGrid())
                    hoja.Show()
                    Dim libro As Control = hoja.Controls.Find("txtEtaBNG", True).Single()
                    libro.Text = "Ventas" : libro.Tag = bookId
                    Dim columna As Control = hoja.Controls.Find("txtEta", True).Single()
                    columna.Text = "Importe" : columna.Tag = "Importe"
                    hoja.Close()
                End Using
            End Sub)
        Dim enlace As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT CCONFIGURACION FROM TCB WHERE TABLABASE = 'PropDet{0}'", run), _cs)
        Assert.Empty(mensajes)
        Assert.Equal({CStr(enlace), "Importe"}, {CStr(campo.Tabla_BNG), campo.Nombre_Campo_BNG})
    End Sub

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

    ' The parent field picked on the sheet is the field's Campo_Padre after closing; a mouse wheel over the sheet neither
    ' reloads the field over the pick nor adds its lists' items again.
    <Fact>
    Public Sub FieldSheet_KeepsThePickedParentAndItsListsOnAMouseWheel()
        Dim campo As New eBook.CLS_Controles(False) With {.Nombre = "Campo_1", .Descripcion = "Importe", .ActualizaChecka = "Falso"}
        Dim padre As New eBook.CLS_Controles(False) With {.Nombre = "Campo_2", .Descripcion = "Cliente", .ActualizaChecka = "Falso"}
        Dim variables As New List(Of Integer)
        Dim mensajes As List(Of String) = ProgramRunner.Run(
            Sub()
                Dim panel As New Panel()
                panel.Controls.AddRange({campo, padre})
                Using hoja As New eBook.FrmPropiedades(campo, panel, New DataGrid())
                    hoja.Show()
                    Dim lista = CType(hoja.Controls.Find("NavBarGroupItem1", True).Single(), DevExpress.XtraEditors.ComboBoxEdit)
                    variables.Add(lista.Properties.Items.Count)
                    CType(hoja.Controls.Find("NPCombo1m", True).Single(), ComboBox).SelectedValue = "Campo_2"
                    GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(hoja, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)})
                    variables.Add(lista.Properties.Items.Count)
                    hoja.Close()
                End Using
            End Sub)
        Assert.Empty(mensajes)
        Assert.Equal(variables(0), variables(1))
        Assert.Equal("Campo_2", campo.Campo_Padre)
    End Sub

    ' The validation-rule dialog (eBook/Forms/xEBC210012) that the sheet opens for a field.
    ' A range whose a is a lone period (its key filter lets one through) gets the dialog's warning and no rule, where
    ' it crashed; a pattern's trailing asterisks are dropped, where they stayed as NUL characters.
    <Theory>
    <InlineData(2, ".", "5", Nothing, 1)>
    <InlineData(3, "", "12**", "12", 0)>
    Public Sub ValidationDialog_WarnsOnALonePeriod_DropsTrailingAsterisks(operador As Integer, a As String, b As String, regla As String, avisos As Integer)
        Dim dialogo As eBook.Forms.xEBC210012 = Nothing
        Dim mensajes As List(Of String) = ProgramRunner.Run(
            Sub()
                dialogo = New eBook.Forms.xEBC210012()
                dialogo.Show()
                SubsetScreensTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(dialogo, "cmbOperadores").SelectedIndex = operador
                SubsetScreensTests.Member(Of Control)(dialogo, "TextEdit1").Text = a
                SubsetScreensTests.Member(Of Control)(dialogo, "TextEdit2").Text = b
                SubsetScreensTests.Member(Of Button)(dialogo, "SimpleButton1").PerformClick()
                If Not dialogo.IsDisposed Then dialogo.Dispose()
            End Sub)
        Assert.Equal(avisos, mensajes.Count)
        Assert.Equal(regla, dialogo.Validacion)
    End Sub

    ' Reemplazar with no value b shows its warning and leaves the dialog open for the value, where the button's own
    ' result closed it as OK with no rule.
    <Fact>
    Public Sub ValidationDialog_WarningKeepsTheDialogOpen()
        Dim resultado As DialogResult = DialogResult.None
        Dim mensajes As List(Of String) = ProgramRunner.Run(
            Sub()
                Using dialogo As New eBook.Forms.xEBC210012()
                    dialogo.Show()
                    SubsetScreensTests.Member(Of Button)(dialogo, "SimpleButton1").PerformClick()
                    resultado = dialogo.DialogResult
                End Using
            End Sub)
        Assert.Equal({"Falta el valor de b: "}, mensajes)
        Assert.Equal(DialogResult.None, resultado)
    End Sub
End Class
