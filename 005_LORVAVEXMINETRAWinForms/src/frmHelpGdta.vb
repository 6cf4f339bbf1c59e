' A modal lookup dialog that finds document rows in the header table of the book named PLANTILLA
' and returns one of them through its public fields. The caller sets GuardataStringConexion,
' CuentaContable and FolioFactura before showing the form, because Load already uses them. On
' load, the account key picks the module text. The module then decides the document type, and
' whether the search is narrowed by the RFCs of clients or of suppliers linked to that account.
' Both search buttons first get the table name through CLS_Book and query it with SqlHelper. They
' pass the rows to AyudaF4x__CxC and, if it returns a row, copy its columns into the fields and
' close with DialogResult OK. A third button starts the external ManagerCFDI tool and waits for it
' to exit.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Public Class frmHelpGdta

#Region " V A R I A B L E S - G L O B A L E S "
    ''' <summary>
    ''' Connection string for the book lookup, both document queries and the ManagerCFDI arguments.
    ''' The module lookup in DeterminarModulo uses CONFIG.SystemConnectionString instead.
    ''' </summary>
    Property GuardataStringConexion() As String
        Get
            Return _guardataStringConexion
        End Get
        Set(ByVal value As String)
            _guardataStringConexion = value
        End Set
    End Property
    Private _guardataStringConexion As String


    ''' <summary>
    ''' Register id that narrows the main search. Load copies it into TextBox1, and the search
    ''' copies TextBox1 back, so an edit in that box replaces the caller's value. An empty value
    ''' adds no register_id condition.
    ''' </summary>
    Property FolioFactura() As String
        Get
            Return _folioFactura
        End Get
        Set(ByVal value As String)
            _folioFactura = value
        End Set
    End Property
    Private _folioFactura As String


    ''' <summary>
    ''' Account key. It selects the module row in ModulosCuentaContable on load, and it selects the
    ''' linked clients or suppliers in the main search. The main search filters by this property,
    ''' not by txtCveCtaContable.
    ''' </summary>
    Property CuentaContable() As String
        Get
            Return _cuentaContable
        End Get
        Set(ByVal value As String)
            _cuentaContable = value
        End Set
    End Property
    Private _cuentaContable As String

#End Region
#Region " V A R I A B L E S - P U B L I C A S "
    ''' <summary>
    ''' Results the caller reads after the form closes. Their meaning depends on the button. The
    ''' main search fills ID, RFC emisor, Serie and SubTotal. The second search puts the row ID into
    ''' valueUUID and valueIdGrupoXMLs. Cancel resets them all. A numeric 0 assigned to one of the
    ''' String fields becomes the text "0".
    ''' </summary>
    Public valueID As String = String.Empty
    Public valueRFCEmisor As String = String.Empty
    Public valueUUID As String = String.Empty
    Public valueTotal As String = String.Empty
    Public valueIdGrupoXMLs As Integer = 0
#End Region

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub frmBuscarCFDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FormNameBarStaticItem.Caption = Me.Text
            txtSearchText.Text = "Cliente_Deudores_Diversos"
            txtRFCEmisor.Focus()
            ' Shows the caller's register id so the user can change it before searching.
            TextBox1.Text = FolioFactura.ToString
            ' If the lookup fails, DeterminarModulo shows the message and returns "". That empty
            ' value replaces the default above.
            txtSearchText.Text = DeterminarModulo()
        Catch ex As Exception
            MessageBox.Show("Ocurrio un error cargando el formulario." & ex.Message)
        End Try
    End Sub
    Private Sub btnEscogerReportFinanc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEscogerReportFinanc.ItemClick
        Dim dtCuentas As DataTable = Nothing
        Dim folio As DataRow = Nothing
        Dim cliente As CLS_ClientInfo
        Dim proveedor As CLS_SupplierInfo
        Dim tableName As String = String.Empty
        Try
            ' Validaciones throws on each failure, so its message reaches the user through the
            ' Catch at the end of this method, after the generic prefix.
            If Not Validaciones() Then
                Exit Try
            End If
            Dim tipoFiltro = DeterminarFiltro(txtRFCEmisor.Text)
            Dim numFolio As String = txtCveCtaContable.Text
            ' Turns the module into the TipoDocumento text stored in the table. For example,
            ' "Proveedor_Acreedor" gives "Documento de Proveedor". Validaciones has already
            ' limited the module to the three names objetobbit knows, so serie is not empty here.
            Dim serie = objetobbit(txtSearchText.Text)
            Dim objBook As New CLS_Book With {.ConnectionString = GuardataStringConexion}
            Dim nombreLibro As String = "PLANTILLA"
            ' If the book is missing or has an empty HeaderTableName, tableName stays empty and
            ' the final Else shows the config message.
            Dim book As CLS_BookInfo = objBook.GetBook(nombreLibro)

            If book IsNot Nothing Then
                tableName = book.HeaderTableName
            End If

            If tableName <> String.Empty Then
                FolioFactura = TextBox1.Text

                Dim qryDescriptionXML As String = "SELECT * FROM " + tableName + " CSPD WITH (NOLOCK)"

                qryDescriptionXML += " WHERE CSPD.TipoDocumento = '" + serie + "'"

                ' Single quotes are doubled so that a value such as O'Hara stays inside the SQL
                ' literal. An empty folio adds no condition.
                qryDescriptionXML &= IIf(FolioFactura = String.Empty, String.Empty, " AND cspd.register_id = '" + Replace(FolioFactura, "'", "''") + "'")

                ' Collects an OR list of RFC equality tests from each client or supplier linked to
                ' CuentaContable. Blank RFCs add nothing. The OR prefix depends on whether
                ' anything has been written yet, so RFCs "", "AAA" and "BBB" give "
                ' CSPD.RFCReceptor = 'AAA' OR CSPD.RFCReceptor = 'BBB'". The agents module builds
                ' no list.
                Dim extraCondCliente = String.Empty
                If txtSearchText.Text = "Cliente_Deudores_Diversos" Then
                    Dim dao As New Client
                    Dim cte As New CLS_ClientInfo With {.CveCtaContable = CuentaContable}

                    Dim lstClients As List(Of CLS_ClientInfo) = dao.FindBy(cte)
                    If Not IsNothing(lstClients) Then
                        For Each cliente In lstClients
                            If extraCondCliente = String.Empty Then
                                extraCondCliente &= IIf(cliente.RFC.Trim = String.Empty, String.Empty, " CSPD.RFCReceptor = '" + Replace(cliente.RFC, "'", "''") + "'")
                            Else
                                extraCondCliente &= IIf(cliente.RFC.Trim = String.Empty, String.Empty, " OR CSPD.RFCReceptor = '" + Replace(cliente.RFC, "'", "''") + "'")
                            End If
                        Next
                    End If
                ElseIf txtSearchText.Text = "Proveedor_Acreedor" Then
                    ' Suppliers are matched on the issuer column RFCEmisor, whereas clients are
                    ' matched on the receiver column RFCReceptor.
                    Dim dao As New CLS_SupplierBAL
                    Dim prov As New CLS_SupplierInfo With {.CveCtaContable = CuentaContable}
                    Dim lstProvs As List(Of CLS_SupplierInfo) = dao.FindBy(prov)
                    If Not IsNothing(lstProvs) Then
                        For Each proveedor In lstProvs
                            If extraCondCliente = String.Empty Then
                                extraCondCliente &= IIf(proveedor.RFC.Trim = String.Empty, String.Empty, " CSPD.RFCEmisor = '" + Replace(proveedor.RFC, "'", "''") + "'")
                            Else
                                extraCondCliente &= IIf(proveedor.RFC.Trim = String.Empty, String.Empty, " OR CSPD.RFCEmisor = '" + Replace(proveedor.RFC, "'", "''") + "'")
                            End If
                        Next
                    End If
                End If

                ' The parentheses make the OR list act as one condition after the TipoDocumento
                ' and register_id tests. If nothing was collected (no linked records, all RFCs
                ' blank, or the agents module), the documents of that type are not narrowed by
                ' RFC.
                qryDescriptionXML &= IIf(extraCondCliente = String.Empty, String.Empty, " AND (" + extraCondCliente + ")")
                dtCuentas = SqlHelper.ExecuteDatatable(qryDescriptionXML, GuardataStringConexion)
                If dtCuentas IsNot Nothing AndAlso dtCuentas.Rows.Count > 0 Then
                    ' Clients and agents share one column set that shows RFCReceptor, and
                    ' suppliers get the same set with RFCEmisor. String.Compare with True makes
                    ' the agents test ignore case.
                    If txtSearchText.Text = "Cliente_Deudores_Diversos" OrElse (String.Compare(txtSearchText.Text, "Agentes_Comisionistas", True) = 0) Then
                        folio = AyudaF4x__CxC(dtCuentas, String.Empty, "Folio Documento", False, "Todos los Documentos del Cliente", "Tipo Doc", "Fecha_Emision", "Beneficiario", _
                     "RFCReceptor", "RFC Receptor", "Serie", "Serie", _
                     "SubTotal", "TIPOCAMBIO", "Factura", "Factura")
                    ElseIf txtSearchText.Text = "Proveedor_Acreedor" Then
                        folio = AyudaF4x__CxC(dtCuentas, String.Empty, "Folio Documento", False, "Todos los Documentos del Cliente", "Tipo Doc", "Fecha_Emision", "Beneficiario", _
                     "RFCEmisor", "RFC Emisor", "Serie", "Serie", _
                     "SubTotal", "TIPOCAMBIO", "Factura", "Factura")
                    End If

                    ' If the result is Nothing, the form stays open and the fields keep their
                    ' values. Note that valueUUID receives the Serie column and valueTotal the
                    ' SubTotal column.
                    If Not folio Is Nothing Then
                        valueID = folio("ID").ToString.Trim
                        valueRFCEmisor = folio("RFCEmisor").ToString.Trim
                        valueUUID = folio("Serie").ToString.Trim
                        valueTotal = folio("SubTotal").ToString.Trim
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                Else
                    ' Also shown when SqlHelper returns Nothing instead of a table.
                    MessageBox.Show("No se encontraron registro", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No esta definido el libro PLANTILLA en el archivo config.ini que apunte a la tabla" + nombreLibro, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al buscar el XML entre otras causas porque: " & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Second search: it reads the RFC and the account key straight from the text boxes without
    ''' calling Validaciones. An empty box therefore produces a test against an empty value, not an
    ''' error.
    ''' </summary>
    Private Sub btnHerramienta_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHerramienta.ItemClick
        Dim qry As String
        Dim xmlTemp As DataTable = Nothing
        Dim folio As DataRow = Nothing
        Dim descripcion As String = String.Empty
        Try
            Dim RFCEMISOR As String = txtRFCEmisor.Text
            Dim cveCtaContable As String = txtCveCtaContable.Text

            Dim objBook As New CLS_Book With {.ConnectionString = GuardataStringConexion}
            Dim nombreLibro As String = "PLANTILLA"
            Dim book As CLS_BookInfo = objBook.GetBook(nombreLibro)

            If book IsNot Nothing Then
                descripcion = book.HeaderTableName
            End If

            If descripcion <> String.Empty Then
                qry = "SELECT * FROM " & descripcion & " CSPD WITH (NOLOCK)"
                qry = qry & " WHERE CSPD.RFCEmisor = '" & Replace(RFCEMISOR, "'", "''") & "' AND CSPD.CveCtaContable = '" & Replace(cveCtaContable, "'", "''") & "'"

                xmlTemp = SqlHelper.ExecuteDatatable(qry, GuardataStringConexion)

                If xmlTemp IsNot Nothing AndAlso xmlTemp.Rows.Count > 0 Then
                    folio = AyudaF4x__CxC(xmlTemp, String.Empty, "Folio Interno", False, "", "Serie", "RFC", "RFC", _
                   "SERIE", "SERIE", "RFCEMISOR", "RFCEMISOR", "CLAVEGRUPOXML", "CLAVEGRUPOXML", String.Empty, String.Empty)

                    ' The row ID goes into both valueUUID and valueIdGrupoXMLs, and valueID and
                    ' valueTotal become "0". valueIdGrupoXMLs is an Integer, so a non-numeric ID
                    ' throws after the first three fields are already set. The Catch then reports
                    ' it and the form stays open.
                    If folio IsNot Nothing Then
                        valueID = 0
                        valueRFCEmisor = String.Empty
                        valueUUID = folio("ID").ToString.Trim
                        valueTotal = 0
                        valueIdGrupoXMLs = folio("ID").ToString.Trim
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                Else
                    MessageBox.Show("No se encontraron registro", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No esta definido el libro PLANTILLA en el archivo config.ini que apunte a la tabla" + nombreLibro, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrio un error al buscar la EdoCta entre otras causas porque: " & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' After the user confirms, the fields are reset, yet the form still closes with DialogResult
    ''' OK. The caller can only tell a cancel from a pick by the values, for example valueID "0" and
    ''' an empty valueUUID. Answering No changes nothing.
    ''' </summary>
    Private Sub btnCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCancel.ItemClick
        Try
            If MessageBox.Show("¿Esta seguro de querer cancelar?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                valueID = 0
                valueRFCEmisor = String.Empty
                valueUUID = String.Empty
                valueTotal = 0
                valueIdGrupoXMLs = 0
                MessageBox.Show("Captura Cancelada", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#Region "Functions"
    ''' <summary>
    ''' Looks up the module for CuentaContable, matching it either as the account itself or as its
    ''' parent, and takes the first column of the first row when several rows match. The PLANTILLA
    ''' book only gates the query; its table is not used. This function writes txtSearchText itself
    ''' and also returns the same text. No book, no match or an error returns an empty string.
    ''' </summary>
    Private Function DeterminarModulo() As String
        Dim modulo As String = String.Empty
        Dim descripcion As String = String.Empty
        Try
            Dim objBook As New CLS_Book With {.ConnectionString = GuardataStringConexion}
            Dim book As CLS_BookInfo = objBook.GetBook("PLANTILLA")

            If Not book Is Nothing Then
                descripcion = book.HeaderTableName
            End If

            If descripcion <> String.Empty Then
                Dim qry As String = "SELECT Modulo FROM ModulosCuentaContable WHERE CveCtaContable = '" & Replace(CuentaContable, "'", "''") & "' OR CveCtaContablePadre = '" & Replace(CuentaContable, "'", "''") & "'"
                Dim dtModulo As New DataTable
                dtModulo = SqlHelper.ExecuteDatatable(qry, CONFIG.SystemConnectionString)
                If dtModulo IsNot Nothing AndAlso dtModulo.Rows.Count > 0 Then
                    txtSearchText.Text = dtModulo.Rows(0)(0).ToString
                    modulo = dtModulo.Rows(0)(0).ToString
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & "", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return modulo
    End Function
    ''' <summary>
    ''' Returns True or throws; there is no path that returns False. Each check throws with a
    ''' message that the calling Catch displays. The last check rejects any module text other than
    ''' the three known names, and its message is a single space.
    ''' </summary>
    Private Function Validaciones() As Boolean
        If String.IsNullOrEmpty(txtRFCEmisor.Text) Then
            Throw New Exception("Favor de capturar el RFC emisor a buscar su factura")
        End If

        If String.IsNullOrEmpty(txtCveCtaContable.Text) Then
            Throw New Exception("Favor de capturar la cveCtaContable")
        End If

        If String.IsNullOrEmpty(txtSearchText.Text) Then
            Throw New Exception("Favor de Seleccionar el modulo de su documento facturarion")
        End If

        If txtSearchText.Text <> "Proveedor_Acreedor" And txtSearchText.Text <> "Cliente_Deudores_Diversos" And txtSearchText.Text <> "Agentes_Comisionistas" Then
            Throw New Exception(" ")
        End If

        Return True
    End Function
    ''' <summary>
    ''' Any module text other than the three cases gives an empty string.
    ''' </summary>
    Private Function objetobbit(valueMod As String) As String
        Dim valueResult As String = String.Empty
        Select Case valueMod
            Case "Proveedor_Acreedor"
                valueResult = "Documento de Proveedor"
            Case "Cliente_Deudores_Diversos"
                valueResult = "Documento de Factura de Cliente"
            Case "Agentes_Comisionistas"
                valueResult = "Documento de Factura de Agentes"
        End Select

        Return valueResult
    End Function
    ''' <summary>
    ''' Maps a search-field label to its CSPD column expression; for example, "Uuid" gives
    ''' "cspd.Folio". The "Cliente" and "Total Factura" results end with a space, and an unknown
    ''' label gives an empty string.
    ''' </summary>
    Private Function DeterminarFiltro(ByVal filterSearch As String) As String

        Dim tipofiltro As String = String.Empty

        Select Case filterSearch
            Case "Cliente"
                tipofiltro = "CSPD.Cliente "
            Case "Total Factura"
                tipofiltro = "CSPD.Total "
            Case "Version Pac"
                tipofiltro = "CSPD.VersionPac"
            Case "Serie"
                tipofiltro = "CSPD.Serie"
            Case "Uuid"
                tipofiltro = "cspd.Folio"
            Case "Serie SAT"
                tipofiltro = "CSPD.NoSerieSAT"
            Case "Cadena Original SAT"
                tipofiltro = "CSPD.CadenaOriginalSAT"
            Case "Sello Emisor"
                tipofiltro = "CSPD.SelloEmisor"
            Case "Serie Emisor"
                tipofiltro = "CSPD.NoSerieEmisor"
            Case "Forma Pago"
                tipofiltro = "CSPD.FormaPago"
            Case "Metodo Pago"
                tipofiltro = "CSPD.MetodoPago"
            Case "Concepto"
                tipofiltro = "CSPD.DatoCartaPorte"
        End Select
        Return tipofiltro
    End Function
#End Region

    ''' <summary>
    ''' Only letters, digits and control keys such as Backspace get through. Pasted text does not raise
    ''' KeyPress, so it is not filtered here.
    ''' </summary>
    Private Sub txtRFCEmisor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRFCEmisor.KeyPress
        ' Setting Handled to True drops the character before it reaches the box.
        If Char.IsControl(e.KeyChar) OrElse Char.IsLetterOrDigit(e.KeyChar) Then
        Else : e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles Leave and clears the status message that GotFocus set.
    ''' </summary>
    Private Sub txtRFCEmisor_Lostfocus(sender As Object, e As EventArgs) Handles txtRFCEmisor.Leave
        Try
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("No se pudo cargar la lista por la siguiente razón: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The single-argument call goes to the empty overload further down, not to the GotFocus
    ''' handler, so a double-click changes nothing.
    ''' </summary>
    Private Sub txtRFCEmisor_DoubleClick(sender As Object, e As EventArgs) Handles txtRFCEmisor.DoubleClick
        txtRFCEmisor_GotFocus(sender)
    End Sub

    Private Sub txtRFCEmisor_GotFocus(sender As Object, e As EventArgs) Handles txtRFCEmisor.GotFocus
        SetProgramMessage("Capture el RFC emisor")
    End Sub

    Private Sub txtRFCEmisor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRFCEmisor.KeyDown
        ' F4 also goes to the empty single-argument overload.
        If e.KeyCode = Keys.F4 Then
            txtRFCEmisor_GotFocus(sender)
        End If
    End Sub

    ''' <summary>
    ''' Has an empty body; the DoubleClick and F4 handlers for this box call this overload.
    ''' </summary>
    Private Sub txtRFCEmisor_GotFocus(sender As Object)
    End Sub

    Private Sub txtCveCtaContable_DoubleClick(sender As Object, e As EventArgs) Handles txtCveCtaContable.DoubleClick
        ' Goes to the empty single-argument overload, not to the GotFocus handler.
        txtCveCtaContable_GotFocus(sender)
    End Sub

    Private Sub txtCveCtaContable_GotFocus(sender As Object, e As EventArgs) Handles txtCveCtaContable.GotFocus
        SetProgramMessage("Capture la cuenta contable")
    End Sub

    Private Sub txtCveCtaContable_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCveCtaContable.KeyDown
        If e.KeyCode = Keys.F4 Then
            txtCveCtaContable_GotFocus(sender)
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace get through.
    ''' </summary>
    Private Sub txtCveCtaContable_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCveCtaContable.KeyPress
        ' Char.IsNumber accepts any Unicode number, such as superscript or fraction characters,
        ' not just 0 to 9.
        If Char.IsControl(e.KeyChar) OrElse Char.IsNumber(e.KeyChar) Then
        Else : e.Handled = True
        End If
    End Sub

    Private Sub txtCveCtaContable_Lostfocus(sender As Object, e As EventArgs) Handles txtCveCtaContable.Leave
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Has an empty body; the DoubleClick and F4 handlers for the account box call this overload.
    ''' </summary>
    Private Sub txtCveCtaContable_GotFocus(sender As Object)

    End Sub

    Private Sub txtSearchText_GotFocus(sender As Object, e As EventArgs) Handles txtSearchText.GotFocus
        SetProgramMessage("Capture el módulo del documento")
    End Sub

    Private Sub txtSearchText_Lostfocus(sender As Object, e As EventArgs) Handles txtSearchText.Leave
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Has no filter: any character can be typed into the module box, and Validaciones checks the
    ''' final text.
    ''' </summary>
    Private Sub txtSearchText_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchText.KeyPress

    End Sub

    Private Sub txtSearchText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchText.KeyDown
        If e.KeyCode = Keys.F4 Then
            ' Goes to the empty single-argument overload, not to the GotFocus handler.
            txtSearchText_GotFocus(sender)
        End If
    End Sub

    Private Sub txtSearchText_DoubleClick(sender As Object, e As EventArgs) Handles txtSearchText.DoubleClick
        txtSearchText_GotFocus(sender)
    End Sub

    ''' <summary>
    ''' Has an empty body; the DoubleClick and F4 handlers for the module box call this overload.
    ''' </summary>
    Private Sub txtSearchText_GotFocus(sender As Object)
    End Sub

    ''' <summary>
    ''' Starts ManagerCFDI.exe from the ManagerCFDI folder under the application's startup path. Its
    ''' working directory is the process's current directory, not the application folder.
    ''' WaitForExit blocks this form's UI thread until the tool exits. If the executable is missing,
    ''' Start throws and the Catch shows the error.
    ''' </summary>
    Private Sub btnHerramientas_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCrearManualmenteCFDI.ItemClick
        Try
            Dim appPath As String = Application.StartupPath

            Dim strDistEXE As String = appPath
            ' The arguments are login, password and connection string, each in double quotes and
            ' separated by single spaces. The tool receives them by position.
            Dim strDistFiles As String = """" & gUsuario.Login & """ """ & gUsuario.Password & """ """ & GuardataStringConexion & """"

            Using p As New Process
            p.StartInfo = New ProcessStartInfo(strDistEXE + "\ManagerCFDI\ManagerCFDI.exe", strDistFiles)
            p.StartInfo.WorkingDirectory = Environment.CurrentDirectory

            p.Start()
            p.WaitForExit()
            End Using
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al tratar de llamar la utilería para el manager de baseCFD-I: " & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
