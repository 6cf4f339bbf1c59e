' Edits one CLS_WSMAXDETAIL record that links a field taken from the supplied template fields, a
' book and, optionally, one of that book's views, under the id passed in Ws_Id. The caller sets
' Ws_Id and Fields; on the first activation the form builds in-memory tables of fields and books
' and, when the id is positive, loads the stored record and fills the text boxes from it. Each
' text box keeps its display text in Text and its selected key in Tag. F4 or double-click opens a
' lookup over the matching table, and Validating checks typed values against that table. Accept
' copies the tags into the record, updates or inserts it, and closes with OK on a non-negative
' result.
Imports LORVAVEX.EVRERA

Namespace eBook
''' <summary>
'''     Pantalla que permite agregar y modificar una relación de libro y vista.
''' </summary>
''' <remarks>
'''     Junio-11-2009
''' </remarks>
Public Class EC520010
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    ''' <summary>
    ''' Only builds the controls; no data is loaded until the form is first activated.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Record being edited. It is created in Activated when Ws_Id is positive, or in
    ''' btnAceptar_Click otherwise; its Id decides between update and insert.
    ''' </summary>
    Private WsMaxDetail As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_WSMAXDETAIL
    ''' <summary>
    ''' Written only through Ws_Id and read only on first activation and on save, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Private _iWs_Id As Integer
    ''' <summary>
    ''' Book lookup table (integer id, name), built by CargarLibros and used by AyudaLibro,
    ''' txtDescripcion_Validating and MostrarDatos.
    ''' </summary>
    Private _tbBooksCfg As DataTable
    ''' <summary>
    ''' Field lookup table built from _Fields by CargarCampos, with two string columns holding each
    ''' field's description and name.
    ''' </summary>
    Private _tbWFields As DataTable
    ''' <summary>
    ''' Filled only by CargarVistas, which runs from the view lookup and when a typed view is validated. Until then it is Nothing.
    ''' </summary>
    Private _tbWView As DataTable
    ''' <summary>
    ''' Source for _tbWFields; it is read once on first activation, so later assignments have no
    ''' effect on the lookup.
    ''' </summary>
    Private _Fields() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields

    '<remarks>
    '    Mayo-29-2009
    '    Se agrego la variable de iWs_Id que la recibir en la propiedad , buscara la informacion referente para visualizarla 
    '</remarks>
    Public WriteOnly Property Ws_Id() As Integer
        Set(ByVal Value As Integer)
            ' Stored as given; a value of zero or less makes the form start empty and save through
            ' insert.
            Me._iWs_Id = Value
        End Set
    End Property

    ''' <summary>
    '''     Se agrega llenar los campos de la tabla REFxx_WD traido de la WS
    ''' </summary>
    ''' <remarks>
    '''     Fecha de Creación:     10/06/2009
    ''' </remarks>
    Public WriteOnly Property Fields() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
        Set(ByVal Value As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields())
            ' The form closes itself on activation when this is Nothing or empty.
            Me._Fields = Value
        End Set
    End Property

    '<summary>
    '    Metodo que se ejecuta cuando se activa el formulario 
    '</summary>
    Private Sub EC520010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' bInicio makes the load below run only on the first activation, not each time the form
        ' regains focus.
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try
                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor
                    ' Both tables must exist before MostrarDatos, which resolves the stored keys
                    ' to display text through them.
                    CargarCampos()
                    CargarLibros()
                    ' If the record with this id has an Id that is not positive, WsMaxDetail is
                    ' still kept, so saving later goes through insert with this instance.
                    If _iWs_Id > 0 Then
                        WsMaxDetail = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_WSMAXDETAIL(_iWs_Id)
                        With WsMaxDetail
                            ' The tags receive the stored keys first; MostrarDatos then reads
                            ' those tags to fill in Text.
                            If .Id > 0 Then
                                txtCodigo.Tag = .NumDocColumn
                                txtDescripcion.Tag = .DetailBookId
                                txtVista.Tag = .DetailViewId
                                MostrarDatos()
                            End If
                        End With
                    End If
                Catch ex As Exception
                    ' Every handler reports errors the same way: the failing method's name plus
                    ' the exception message, and the form stays open.
                    MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' bContinua works as a re-entrancy guard shared by all handlers: it is cleared while a handler
    ''' runs and restored in Finally, so events raised meanwhile (for example Validating while a
    ''' lookup dialog is open) are ignored.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    AyudaCodigo()
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as F4, without the key check.
    ''' </summary>
    Private Sub txtCodigo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.DoubleClick
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                AyudaCodigo()
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtCodigo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.Enter
        StaBar.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Any of the three text boxes losing focus clears the second status bar panel.
    ''' </summary>
    Private Sub Textos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.Leave, txtDescripcion.Leave, txtVista.Leave
        StaBar.Panels(1).Text = String.Empty
    End Sub

    ''' <summary>
    ''' Checks a typed field against _tbWFields. A value read by late binding through CallByName
    ''' decides the branch; when it is blank, the selection is reset to Nothing instead of being
    ''' checked.
    ''' </summary>
    Private Sub txtCodigo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCodigo.Validating
        Dim drFilas() As DataRow
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) <> "" Then
                    drFilas = _tbWFields.Select("" & CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) & "", String.Empty, DataViewRowState.CurrentRows)
                    If drFilas.Length > 0 Then
                        ' The matching row only fills the late-bound property when it is still
                        ' Nothing, so a key already chosen through the lookup is not overwritten;
                        ' only the first match is used.
                        If CallByName(sender, "", CallType.Get) Is Nothing Then
                            CallByName(sender, "", CallType.Set, drFilas(0)("").ToString.Trim)
                        End If
                    Else
                        MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CallByName(sender, "", CallType.Set, String.Empty)
                        ' Cancelling keeps focus in the box until a known value is entered or the
                        ' box is cleared.
                        e.Cancel = True
                    End If
                Else
                    ' Clearing the box drops the selection, which makes ValidarDatos reject the
                    ' save until a field is chosen again.
                    CallByName(sender, "", CallType.Set, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same guard pattern as the code box, opening the book lookup.
    ''' </summary>
    Private Sub txtDescripcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescripcion.KeyDown
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    AyudaLibro()
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtDescripcion_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.DoubleClick
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                AyudaLibro()
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtDescripcion_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.Enter
        StaBar.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Checks a typed book against _tbBooksCfg with the same rules as txtCodigo_Validating: a blank
    ''' value resets the selection, an unknown value is cleared and keeps focus, and a match fills
    ''' the property only when it is still Nothing.
    ''' </summary>
    Private Sub txtDescripcion_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDescripcion.Validating
        Dim drFilas() As DataRow
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) <> "" Then
                    drFilas = _tbBooksCfg.Select("" & CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) & "", String.Empty, DataViewRowState.CurrentRows)
                    If drFilas.Length > 0 Then
                        If CallByName(sender, "", CallType.Get) Is Nothing Then
                            CallByName(sender, "", CallType.Set, drFilas(0)("").ToString.Trim)
                        End If
                    Else
                        MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CallByName(sender, "", CallType.Set, String.Empty)
                        e.Cancel = True
                    End If
                Else
                    CallByName(sender, "", CallType.Set, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtVista_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVista.KeyDown
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    AyudaVista()
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtVista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVista.DoubleClick
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                AyudaVista()
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtVista_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVista.Enter
        StaBar.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Checks a typed view, but only against the views of the book whose id is in
    ''' txtDescripcion.Tag; without a positive numeric book id there is nothing to check against.
    ''' </summary>
    Private Sub txtVista_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVista.Validating
        Dim drFilas() As DataRow
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) <> "" Then
                    ' A Tag like "12" passes; Nothing, "0" or non-numeric text goes to the branch
                    ' that sends focus back to the book.
                    If txtDescripcion.Tag IsNot Nothing AndAlso IsNumeric(txtDescripcion.Tag) AndAlso CInt(txtDescripcion.Tag) > 0 Then
                        ' The views of the current book are loaded here so a typed entry is
                        ' always checked.
                        CargarVistas()
                        If _tbWView IsNot Nothing AndAlso _tbWView.Rows.Count > 0 Then
                            drFilas = _tbWView.Select("" & CallByName(CallByName(sender, "", CallType.Get), "", CallType.Get) & "", String.Empty, DataViewRowState.CurrentRows)
                            If drFilas.Length > 0 Then
                                If CallByName(sender, "", CallType.Get) Is Nothing Then
                                    CallByName(sender, "", CallType.Set, drFilas(0)("").ToString.Trim)
                                End If
                            Else
                                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                CallByName(sender, "", CallType.Set, String.Empty)
                                e.Cancel = True
                            End If
                        Else
                            ' CargarVistas found no views for this book, so any typed view is
                            ' rejected.
                            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            CallByName(sender, "", CallType.Set, String.Empty)
                            e.Cancel = True
                        End If
                    Else
                        ' Here the event is not cancelled, so focus can move to the book box; the
                        ' view text is cleared first.
                        MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CallByName(sender, "", CallType.Set, String.Empty)
                        txtDescripcion.Focus()
                    End If
                Else
                    CallByName(sender, "", CallType.Set, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves only after ValidarDatos succeeds; on a failed save the form stays open with the user's
    ''' entries.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If ValidarDatos() Then
                    ' Nothing here means Ws_Id was not positive when the form was activated, so a
                    ' new record is started.
                    If WsMaxDetail Is Nothing Then
                        WsMaxDetail = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_WSMAXDETAIL()
                    End If
                    With WsMaxDetail
                        ' Same positive-number test as elsewhere: a Tag of "12" sets DetailBookId
                        ' to 12, while a non-numeric or zero tag leaves the record's current
                        ' value.
                        If txtDescripcion.Tag IsNot Nothing AndAlso IsNumeric(txtDescripcion.Tag) AndAlso CInt(txtDescripcion.Tag) > 0 Then
                            .DetailBookId = CInt(txtDescripcion.Tag)
                        End If
                        ' The view is optional: with no valid view tag the record stores 0,
                        ' clearing any view previously saved.
                        If txtVista.Tag IsNot Nothing AndAlso IsNumeric(txtVista.Tag) AndAlso CInt(txtVista.Tag) > 0 Then
                            .DetailViewId = CInt(txtVista.Tag)
                        Else
                            .DetailViewId = 0
                        End If
                        ' An empty tag keeps the NumDocColumn already loaded from the record.
                        If txtCodigo.Tag IsNot Nothing AndAlso txtCodigo.Tag <> "" Then
                            .NumDocColumn = CStr(txtCodigo.Tag)
                        End If
                        .WS_Id = _iWs_Id
                        ' Id > 0 means the record was loaded from storage and is updated;
                        ' otherwise it is inserted. Either call returning 0 or more counts as
                        ' success.
                        If If(.Id > 0, .update(), .insert()) >= 0 Then
                            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the field lookup, starting from the current text; a row returned by
    ''' Funciones.ayudaF4x_ sets both the display text and the key in Tag, and Nothing leaves both
    ''' unchanged.
    ''' </summary>
    Private Sub AyudaCodigo()
        Dim drFila As DataRow
        Try
            If _tbWFields IsNot Nothing AndAlso _tbWFields.Rows.Count > 0 Then
                drFila = Funciones.ayudaF4x_(_tbWFields, txtCodigo.Text.Trim, "", "", "", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If drFila IsNot Nothing Then
                    txtCodigo.Text = drFila("").ToString.Trim
                    txtCodigo.Tag = drFila("").ToString.Trim
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _tbWFields from _Fields; Nothing entries in the array are skipped, so the row count
    ''' can be lower than the array length.
    ''' </summary>
    Private Sub CargarCampos()
        Dim drFila As DataRow
        Try
            If _Fields IsNot Nothing AndAlso _Fields.Length > 0 Then
                _tbWFields = New DataTable
                _tbWFields.Columns.Add("", GetType(String))
                _tbWFields.Columns.Add("", GetType(String))
                For Each oField As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In _Fields
                    If oField IsNot Nothing Then
                        drFila = _tbWFields.NewRow
                        drFila("") = oField.Description
                        drFila("") = oField.FieldName
                        _tbWFields.Rows.Add(drFila)
                    End If
                Next
            Else
                ' Without fields the form cannot work and closes, but Activated still goes on to
                ' CargarLibros after this returns.
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the books through CLS_Book.SimpleHelp_FindBy, passing a newly built CLS_BookInfo as
    ''' criteria, into an integer-id and name table.
    ''' </summary>
    Private Sub CargarLibros()
        Dim lstLibros As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
        Dim drFila As DataRow
        Try
            lstLibros = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().SimpleHelp_FindBy(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo())
            ' With no books returned, _tbBooksCfg keeps its earlier value (Nothing on first load),
            ' and AyudaLibro then reports that nothing can be chosen.
            If lstLibros IsNot Nothing AndAlso lstLibros.Count > 0 Then
                _tbBooksCfg = New DataTable
                _tbBooksCfg.Columns.Add("", GetType(Integer))
                _tbBooksCfg.Columns.Add("", GetType(String))
                For Each oLibro As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo In lstLibros
                    If oLibro IsNot Nothing Then
                        drFila = _tbBooksCfg.NewRow
                        drFila("") = oLibro.Id
                        drFila("") = oLibro.Name
                        _tbBooksCfg.Rows.Add(drFila)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Book lookup with the same contract as AyudaCodigo: a selected row sets Text and the book id
    ''' in Tag, and that Tag later scopes the view list.
    ''' </summary>
    Private Sub AyudaLibro()
        Dim drFila As DataRow
        Try
            If _tbBooksCfg IsNot Nothing AndAlso _tbBooksCfg.Rows.Count > 0 Then
                drFila = Funciones.ayudaF4x_(_tbBooksCfg, txtDescripcion.Text.Trim, "", "", "", "", "", String.Empty, String.Empty, String.Empty, String.Empty)
                If drFila IsNot Nothing Then
                    txtDescripcion.Text = drFila("").ToString.Trim
                    txtDescripcion.Tag = drFila("").ToString.Trim
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the view table for the book in txtDescripcion.Tag on every call, so it always
    ''' follows the book currently chosen.
    ''' </summary>
    Private Sub CargarVistas()
        Dim oVista As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
        Dim arrVistas() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
        Dim drFila As DataRow
        Try
            If _tbWView IsNot Nothing Then
                _tbWView.Clear()
            End If
            ' Dropping the old table first means a missing book, an empty result or an exception
            ' leaves _tbWView as Nothing rather than the previous book's views; callers test for
            ' Nothing.
            _tbWView = Nothing
            ' AyudaVista makes this same check before calling, so this message is only reached
            ' from a caller that skipped it.
            If txtDescripcion.Tag IsNot Nothing AndAlso IsNumeric(txtDescripcion.Tag) AndAlso CInt(txtDescripcion.Tag) > 0 Then
                oVista = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View()
                oVista.BookId = CInt(txtDescripcion.Tag)
                arrVistas = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View.SimpleHelp_FindBy(oVista)
                If arrVistas IsNot Nothing AndAlso arrVistas.Length > 0 Then
                    _tbWView = New DataTable
                    _tbWView.Columns.Add("", GetType(Integer))
                    _tbWView.Columns.Add("", GetType(String))
                    For Each oVista In arrVistas
                        If oVista IsNot Nothing Then
                            drFila = _tbWView.NewRow
                            drFila("") = oVista.Id
                            drFila("") = oVista.Description
                            _tbWView.Rows.Add(drFila)
                        End If
                    Next
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the views before each lookup so the list matches the book chosen at that moment.
    ''' </summary>
    Private Sub AyudaVista()
        Dim drFila As DataRow
        Try
            If txtDescripcion.Tag IsNot Nothing AndAlso IsNumeric(txtDescripcion.Tag) AndAlso CInt(txtDescripcion.Tag) > 0 Then
                CargarVistas()
                If _tbWView IsNot Nothing AndAlso _tbWView.Rows.Count > 0 Then
                    drFila = Funciones.ayudaF4x_(_tbWView, txtVista.Text.Trim, "", "", "", "", "", String.Empty, String.Empty, String.Empty, String.Empty)
                    If drFila IsNot Nothing Then
                        txtVista.Text = drFila("").ToString.Trim
                        txtVista.Tag = drFila("").ToString.Trim
                    End If
                Else
                    MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a field and a book to be selected, judged only by their tags being non-Nothing; the
    ''' view is never required.
    ''' </summary>
    Private Function ValidarDatos() As Boolean
        Try
            If txtCodigo.Tag Is Nothing Then
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigo.Focus()
                Return False
            End If
            If txtDescripcion.Tag Is Nothing Then
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtDescripcion.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only after an exception, so any error blocks the save.
        Return False
    End Function

    ''' <summary>
    ''' Turns the keys loaded from the stored record into display text; each of the three boxes is
    ''' handled on its own, and a key with no match leaves that box's text unchanged.
    ''' </summary>
    Private Sub MostrarDatos()
        Dim arrVistas() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
        Dim drFilas() As DataRow
        Try
            If _tbWFields IsNot Nothing AndAlso _tbWFields.Rows.Count > 0 AndAlso txtCodigo.Tag IsNot Nothing AndAlso txtCodigo.Tag <> "" Then
                drFilas = _tbWFields.Select("" & txtCodigo.Tag & "", String.Empty, DataViewRowState.CurrentRows)
                If drFilas.Length > 0 Then
                    txtCodigo.Text = drFilas(0)("").ToString.Trim
                End If
            End If
            If _tbBooksCfg IsNot Nothing AndAlso _tbBooksCfg.Rows.Count > 0 AndAlso txtDescripcion.Tag IsNot Nothing AndAlso IsNumeric(txtDescripcion.Tag) AndAlso CInt(txtDescripcion.Tag) > 0 Then
                drFilas = _tbBooksCfg.Select("" & txtDescripcion.Tag, String.Empty, DataViewRowState.CurrentRows)
                If drFilas.Length > 0 Then
                    txtDescripcion.Text = drFilas(0)("").ToString.Trim
                End If
            End If
            ' The view is looked up directly by its id, because _tbWView is still Nothing when
            ' this runs from Activated.
            If txtVista.Tag IsNot Nothing AndAlso IsNumeric(txtVista.Tag) AndAlso CInt(txtVista.Tag) > 0 Then
                arrVistas = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View.SimpleHelp_FindBy(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View() With {.Id = CInt(txtVista.Tag)})
                If arrVistas IsNot Nothing Then
                    If arrVistas.Length > 0 Then
                        txtVista.Text = arrVistas(0).Description
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
