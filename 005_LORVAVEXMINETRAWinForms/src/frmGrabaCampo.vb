' Writes one typed or picked value into a header column of one or more invoice records, then
' closes. On load, the caller's semicolon-separated series and invoice lists are split and a book
' is chosen. The book is the fixed id if set, otherwise the prefactura book for the first series,
' otherwise the first prefactura book with status Emitida or Borrador. The chosen book's template
' field supplies a help id that opens a picker on txtCampo. UpdateData then pairs each invoice
' number with its book and runs UpdateStatus for it. Serie, IdFactura and IDFacturaFija must be
' set before the form loads.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Public Class frmGrabaCampo

    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    Private _book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo

    Private _document As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    Private _helpid As Integer = 0

    ''' <summary>
    ''' Split forms of Serie and IdFactura, filled in Load. The same index in both arrays refers to
    ''' the same invoice.
    ''' </summary>
    Private _Serie() As String
    Private _IdFactura() As String

    Private _idbook As Integer
    Private _Fieldname As String
    Private _IdNumDoc As Integer
    ''' <summary>
    ''' Zero means no fixed book. Any other value is used directly as the book id, and the field
    ''' written becomes Num_Doc.
    ''' </summary>
    Private _IDFacturaFija As Integer
    Private _Serie2 As String
    Private _IdFactura2 As String
    Public Sub New()
        MyBase.New()


        ' Starting at zero makes Load and UpdateData pick the book by series unless the caller
        ' sets a fixed id.
        Me.IDFacturaFija = 0

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub
    Public Property IdBook() As System.Int32
        Get
            Return _idbook
        End Get
        Set(ByVal value As System.Int32)
            _idbook = value
        End Set
    End Property
    Public Property FieldName() As System.String
        Get
            Return _Fieldname
        End Get
        Set(ByVal value As System.String)
            _Fieldname = value
        End Set
    End Property
    Public Property IdNumDoc() As System.Int32
        Get
            Return _IdNumDoc
        End Get
        Set(ByVal value As System.Int32)
            _IdNumDoc = value
        End Set
    End Property
    Public Property IDFacturaFija() As System.Int32
        Get

            Return _IDFacturaFija
        End Get
        Set(ByVal value As System.Int32)

            _IDFacturaFija = value
        End Set
    End Property
    Public Property Serie() As System.String
        Get

            Return _Serie2
        End Get
        Set(ByVal value As System.String)

            _Serie2 = value
        End Set
    End Property
    Public Property IdFactura() As System.String
        Get

            Return _IdFactura2
        End Get
        Set(ByVal value As System.String)

            _IdFactura2 = value
        End Set
    End Property
    Private Sub frmGrabaCampo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            FormNameBarStaticItem.Caption = Name

            ' Splitting "A;B" and "10;11" gives the pairs (A,10) and (B,11). An unset or empty
            ' string splits to a single empty element, so the arrays are never empty.
            _Serie = Split(Serie, ";")
            _IdFactura = Split(IdFactura, ";")

            ' This is the default column. The fixed-id branch below replaces it.
            FieldName = "Nro_Ser_Prov"

            Dim CampoFiscal As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields
            If IDFacturaFija <> 0 And IdFactura IsNot Nothing Then

                IdBook = IDFacturaFija
                FieldName = "Num_Doc"
            ElseIf Serie = String.Empty Then
                IdBook = GetIdBookPreFacturas()
            Else
                ' Only the first series picks the book whose template and help id are used for the
                ' picker. UpdateData resolves the book again for each series.
                IdBook = GetIdBookPreFacturas(_Serie(0))
            End If

            If IdBook = 0 Then
                MessageBox.Show("Libro de Ventas No Encontrado Para la Serie: " + Serie + ". Verificar la Serie o Cargar el Libro de Facturas Correspondiente", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' With no book there is no template to read, so the form is discarded before any
                ' lookup that would fail.
                Me.Dispose()
                Exit Sub
            End If

            _book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(IdBook)
            ' Looks up FieldName in the book's template. Its HelpId decides whether UpdateHelpID
            ' can open a picker.
            CampoFiscal = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(_book.TemplateId, "E").GetField(FieldName, "E"c)
            _helpid = CampoFiscal.HelpId
            _document = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(_book)

            ' The picker runs first so it can fill txtCampo. UpdateData then writes that value and
            ' closes the form, so the form does not stay open after Load.
            UpdateHelpID()
            UpdateData()
        Catch exc As Exception

            MessageBox.Show("Error Activando Formulario de Búsqueda" + exc.Message)
        End Try
    End Sub
    Private Sub UpdateFields()

    End Sub

    Private Sub UpdateData()

        Try

            If txtCampo.Text.Trim <> String.Empty Then
                ' Without a fixed book or an empty series, both lists need the same count. For
                ' example, "A;B" with "10;11;12" gives 2 against 3, so nothing is written and no
                ' message is shown.
                If _Serie.Count = _IdFactura.Count Or IDFacturaFija <> 0 Or Serie = String.Empty Then
                    ' In the fixed-id case IdBook stays at IDFacturaFija for every invoice.
                    For i = 0 To _IdFactura.Count - 1

                        If Serie = String.Empty And IDFacturaFija = 0 Then
                            IdBook = GetIdBookPreFacturas()
                        ElseIf IDFacturaFija = 0 Then
                            IdBook = GetIdBookPreFacturas(_Serie(i))
                        End If

                        ' _IdFactura(i) is converted to Integer at this call. A non-numeric entry
                        ' throws here and is reported by this method's catch, and invoices after
                        ' it are skipped.
                        UpdateStatus(IdBook, _IdFactura(i))
                    Next
                End If
            End If
            ' Close runs whether or not anything was written, including when txtCampo is blank.
            Me.Close()
            Me.Dispose()

        Catch exc As Exception

            MessageBox.Show("Error Actualizando Facturas" + exc.Message)
        End Try

    End Sub

    Function UpdateStatus(ByVal IdBook As String, ByVal Num_Doc As Integer) As Boolean

        Try

            Dim Book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            ' The table name is built from the book id: book 7 gives EBOOK_7_HEADER. Doubling
            ' single quotes keeps the typed value inside its SQL string literal.
            SqlHelper.ExecuteNonQuery(String.Format("UPDATE EBOOK_{0}_HEADER SET {1}= '{2}' WHERE NUM_DOC='{3}' ", IdBook, FieldName, Replace(txtCampo.Text, "'", "''"), Num_Doc), CONFIG.SystemConnectionString)


        Catch ex As Exception

            ' A failed update is reported but not rethrown, so the loop in UpdateData goes on to
            ' the next invoice.
            MessageBox.Show("Error Actualizando Numero de Serie " + ex.Message)
        End Try

    End Function
    Function GetIdBookPreFacturas() As Integer
        ' Zero is returned when the master book, a matching row or the query is missing, and Load
        ' reads zero as book not found.
        GetIdBookPreFacturas = 0

        Try

            Dim TablaMaestra As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(CheckTableType.SistemPreFacturas)
            Dim Id_Libro As DataTable
            If TablaMaestra IsNot Nothing Then

                Id_Libro = SqlHelper.ExecuteDatatable("SELECT * FROM " + TablaMaestra.HeaderTableName + " where estatus IN ('Emitida','Borrador')", CONFIG.SystemConnectionString)
                If Id_Libro.Rows.Count <> 0 Then

                    ' When several rows match, only the first row's ID_LIBRO is used.
                    GetIdBookPreFacturas = CInt(Id_Libro.Rows(0).Item("ID_LIBRO").ToString.Trim)
                End If

            End If


        Catch exc As Exception
            MessageBox.Show("Error Obteniendo el Numero del libro de Prefacturas:" + exc.Message)
        End Try
    End Function
    Function GetIdBookPreFacturas(ByVal Serie As String) As Integer
        GetIdBookPreFacturas = 0
        Try

            Dim TablaMaestra As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(CheckTableType.SistemPreFacturas)
            Dim Id_Libro As DataTable
            If TablaMaestra IsNot Nothing Then

                ' The column is trimmed and upper-cased before comparing, but the argument is
                ' compared as given. A series passed in lower case or with spaces therefore
                ' matches nothing and yields 0.
                Id_Libro = SqlHelper.ExecuteDatatable("SELECT * FROM " + TablaMaestra.HeaderTableName + " where UPPER(LTRIM(RTRIM(SERIE)))='" + Replace(Serie, "'", "''") + "' ", CONFIG.SystemConnectionString)
                If Id_Libro.Rows.Count <> 0 Then

                    GetIdBookPreFacturas = CInt(Id_Libro.Rows(0).Item("ID_LIBRO").ToString.Trim)
                End If

            End If


        Catch exc As Exception
            MessageBox.Show("Error Obteniendo el Numero del libro de Prefacturas:" + exc.Message)
        End Try
    End Function

    Private Sub txtCampo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtCampo.DoubleClick
        UpdateHelpID()
    End Sub

    Private Sub txtCampo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCampo.KeyDown
        ' F4, like a double-click, reopens the picker so the value can be chosen again.
        If e.KeyCode = Keys.F4 Then
            UpdateHelpID()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box writes the current value and closes the form.
    ''' </summary>
    Private Sub txtCampo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCampo.Leave
        UpdateData()
    End Sub
    Private Sub UpdateHelpID()

        Try

            ' A help id of zero or less means the template field has no picker, so only a message
            ' is shown.
            If _helpid > 0 Then

                Dim DataHelp As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = New CoreFoundation.eBook.BusinessLayer.CLS_HELP().GetHelp(_helpid)
                Dim help As New eBook.CLS_PERFORMHELP(txtCampo, DataHelp, False, String.Empty, 0)
                help.PerformHelp()

                Me.Cursor = Cursors.Default
                ' Lets pending window messages run after the picker returns, before the caller
                ' moves on to UpdateData.
                Application.DoEvents()
            Else
                MessageBox.Show("No hay Ayuda Válida Para Este Campo.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception

            MessageBox.Show("Error Activando Ayuda " + ex.Message)
        End Try

    End Sub

End Class
