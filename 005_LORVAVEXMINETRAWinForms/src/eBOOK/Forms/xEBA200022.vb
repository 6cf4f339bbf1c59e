' Implements a lookup dialog that fills a DevExpress grid from a configured table and returns the
' row the user picks. On first activation it checks the table's workspace, loads records, adds a
' hidden id column when the table has one, runs the search and then puts DefaultValue into the
' search box. Typing in the search box filters the loaded DataTable locally on the first grid
' column. Enter or a double-click stores the focused row in SelectedRow, sets DialogResult to OK
' and closes the form. Callers set TableName, and optionally ConnectionString, ParentFilter and
' DefaultValue, before showing the form.
Option Strict Off
Option Explicit On
Imports LORVAVEX.EVRERA.GLOBAL
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Operations
Imports System.Drawing.Imaging
Imports LORVAVEX.MINETRA.WinForms.eBook.Operations
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Namespace eBook.Forms
Partial Public Class xEBA200022

    ''' <summary>
    ''' When this is Nothing, the id-column checks use SystemConnectionString instead. Buscar only
    ''' passes it to getTable when it is not blank, while LoadRecords passes it whenever it is not
    ''' Nothing.
    ''' </summary>
    Public m_ConnectionString As String
    Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Ambito de la busqueda
    ''' </summary>
    ''' <remarks></remarks>
    Private _TableName As String = String.Empty
    ''' <summary>
    ''' Table that Buscar, LoadRecords and VerifyWorkspaceHelp query. If it is blank, Buscar shows a
    ''' message and loads nothing.
    ''' </summary>
    Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(value As String)
            _TableName = value
        End Set
    End Property
    ''' <summary>
    ''' Fila seleccionada en la grilla
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SelectedRow As DataRowView = Nothing
    ''' <summary>
    ''' Stays Nothing until VerificarRowBusqueda copies the grid's focused row here. Callers should
    ''' read it after the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property SelectedRow() As DataRowView
        Get
            Return Me.m_SelectedRow
        End Get
    End Property
    ''' <summary>
    ''' Filtro Padre
    ''' </summary>
    ''' <remarks></remarks>
    Private m_parentFilter As String = String.Empty
    ''' <summary>
    ''' Raw condition text. Buscar wraps it in parentheses and joins it to its criterion with AND,
    ''' and LoadRecords passes it unchanged as the criterion.
    ''' </summary>
    Public WriteOnly Property ParentFilter As String
        Set(value As String)
            Me.m_parentFilter = value
        End Set
    End Property

    Private m_DefaultValue As Object
    ''' <summary>
    ''' Assigned to txtSearch only after the first Buscar. Its TextChanged then filters the loaded
    ''' rows locally instead of querying again.
    ''' </summary>
    Public Property DefaultValue As Object
        Get
            Return m_DefaultValue
        End Get
        Set(value As Object)
            Me.m_DefaultValue = value
        End Set
    End Property

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Agregar cualquier inicialización después de la llamada a InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Index of the grid column that both the local filter and the query criterion search. It stays
    ''' -1, which disables both, until activation finds at least one column and sets it to 0.
    ''' </summary>
    Dim m_iColumn As Int16 = -1

    ''' <summary>
    ''' When True, the form shows jpSearch, Enter runs a query through Buscar, and local filtering
    ''' in TextChanged is skipped. When False, Enter selects the focused row instead.
    ''' </summary>
    Dim blnBusquedaBook As Boolean = False

    Private Sub xEBA200022_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' bStart makes this setup run only on the first activation, and bEnableEvents blocks
        ' re-entry while it runs. The Finally block turns events back on even after an error.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    Me.bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Me.Name
                    '------------------------------------------------------------------
                    ' Mensaje
                    '------------------------------------------------------------------
                    Me.SetProgramMessage("Preparando ventana ...")
                    Me.VerifyWorkspaceHelp()
                    '------------------------------------------------------------------
                    ' Cargando datos iniciales
                    '------------------------------------------------------------------
                    Me.SetProgramMessage("Cargando datos generales")
                    Application.DoEvents()
                    ' The order matters here: the hidden id column must be added before Buscar,
                    ' because Buscar builds its select list from dvView.Columns.
                    Call LoadRecords()
                    Me.jpSearch.Visible = blnBusquedaBook
                    If blnBusquedaBook Then Me.AcceptButton = Me.jpSearch
                    If Me.dvView.Columns.Count > 0 Then
                        m_iColumn = 0
                        Me.lblSearchPanel.Text = Me.dvView.Columns(0).Caption
                        '------------------------------------------------------------------------------------------------
                        ' Add invisible this field to result in the table
                        '------------------------------------------------------------------------------------------------
                        If Not ExisteCampoId() Then
                            If SqlHelper.TableContainsColumn(TableName, CampoId, If(ConnectionString IsNot Nothing, ConnectionString, SystemConnectionString)) Then
                                Dim colCodigo As New DevExpress.XtraGrid.Columns.GridColumn()
                                colCodigo.FieldName = CampoId
                                colCodigo.Caption = ""
                                colCodigo.Name = CampoId
                                colCodigo.OptionsColumn.ReadOnly = True
                                colCodigo.Visible = False
                                Me.dvView.Columns.Add(colCodigo)
                            End If
                        End If
                    End If

                    Call Buscar()
                    ' Setting EditValue raises TextChanged, so a non-empty DefaultValue
                    ' immediately narrows the rows Buscar just loaded.
                    txtSearch.EditValue = DefaultValue
                    txtSearch.SelectAll()
                Catch emError As Exception
                    MessageBox.Show(String.Format("Al inicializar ventana {0} ocurrió el sigiente error:{1}", emError.TargetSite.Name, emError.Message), "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    Me.SetProgramMessage(String.Empty)
                    Application.DoEvents()
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub xEBA200022_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' F4 routes to BtnCancel_Click. Enter either searches or returns the focused row, depending on
    ''' blnBusquedaBook.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Cursor = Cursors.WaitCursor
            If e.KeyCode = Keys.F4 Then
                BtnCancel_Click(sender, New System.EventArgs)
            ElseIf e.KeyCode = Keys.Enter Then
                If blnBusquedaBook = True Then
                    jpSearch_Click(Me.jpSearch, New System.EventArgs)
                Else
                    jbnSearch_Click(Me.jbnSearch, New System.EventArgs)
                End If

            End If
        Catch emError As Exception
            MessageBox.Show("Al presionar la tecla" & "Ocurrió el siguiente error: " & emError.TargetSite.Name & vbCrLf & " : " & emError.Message, "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#Region " Procedimientos de eventos "

    Private Sub jpSearch_Click(sender As Object, e As EventArgs) Handles jpSearch.Click
        Try
            Cursor = Cursors.WaitCursor
            Call Buscar()
        Catch emError As Exception
            MessageBox.Show(String.Format("Al buscar {0} ocurrió el siguiente error: {1}", emError.TargetSite.Name, emError.Message), "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Both the button and a grid double-click end the dialog with the focused row.
    ''' </summary>
    Private Sub jbnSearch_Click(sender As Object, e As EventArgs) Handles jbnSearch.Click
        VerificarRowBusqueda()
    End Sub

    Private Sub dgGrid_DoubleClick(sender As Object, e As EventArgs) Handles dgGrid.DoubleClick
        VerificarRowBusqueda()
    End Sub

    ''' <summary>
    ''' Filters the bound DataTable through DefaultView.RowFilter without a database round trip. An
    ''' empty search text, a missing field or an unparseable date leaves sSearchString empty, which
    ''' clears the filter. For example, a string column NAME with text " ab " gives "NAME LIKE
    ''' '%ab%'".
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Dim sFieldName As String = String.Empty
        Dim sSearchString As String = String.Empty
        Try
            Cursor = Cursors.WaitCursor
            If Not blnBusquedaBook Then
                If (m_iColumn >= 0) Then
                    If dvView.Columns.Count > 0 Then
                        If dgGrid.DataSource IsNot Nothing Then
                            sFieldName = dvView.Columns.Item(m_iColumn).FieldName
                            '=============================================================================================
                            ' Determinar tipo de columna a buscar para consultar con o sin comillas
                            '=============================================================================================
                            If txtSearch.Text.Trim <> String.Empty Then
                                If CType(dgGrid.DataSource, DataTable).Columns.Contains(sFieldName) Then
                                    If GetType(String).Equals(CType(dgGrid.DataSource, DataTable).Columns(sFieldName).DataType) Then
                                        sSearchString = sFieldName & " LIKE '%" & sqlEscape(txtSearch.Text.Trim) & "%'"
                                    ElseIf GetType(Date).Equals(CType(dgGrid.DataSource, DataTable).Columns(sFieldName).DataType) Then
                                        If IsDate(txtSearch.Text.Trim) Then
                                            Dim fDate As Date = CDate(txtSearch.Text)
                                            fDate.ToShortDateString()
                                            sSearchString = String.Format("{0}='{1}'", sFieldName, CDate(txtSearch.Text))
                                        End If
                                    Else
                                        ' Non-string, non-date columns are compared with = and no
                                        ' quotes, so the text must be a valid literal for that
                                        ' column type.
                                        sSearchString = sFieldName & " = " & sqlEscape(txtSearch.Text.Trim) & ""
                                    End If
                                End If
                            End If
                            '=======================================================
                            ' Añadir filtro de busqueda
                            '=======================================================
                            CType(dgGrid.DataSource, DataTable).DefaultView.RowFilter = sSearchString
                        End If
                    End If
                End If
            End If
        Catch excError As Exception
            MessageBox.Show("Al cambiar de registro ocurrió el siguiente error: " & excError.TargetSite.Name & vbCrLf & " : " & excError.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Blocks letter keystrokes when the searched column is not a string, so numeric or date
    ''' columns only receive digits and symbols. Marking e.Handled discards the character.
    ''' </summary>
    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Dim sFieldName As String = String.Empty
        Try
            Cursor = Cursors.WaitCursor
            If (m_iColumn >= 0) Then
                If dvView.Columns.Count > 0 Then
                    If dgGrid.DataSource IsNot Nothing Then
                        sFieldName = dvView.Columns.Item(m_iColumn).FieldName
                        If CType(dgGrid.DataSource, DataTable).Columns.Contains(sFieldName) Then
                            If Char.IsLetter(e.KeyChar) Then
                                If Not GetType(String).Equals(CType(dgGrid.DataSource, DataTable).Columns(sFieldName).DataType) Then
                                    e.Handled = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch excError As Exception
            MessageBox.Show("Error al ingresar letra: " & excError.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggling AutoSize forces the label to re-measure the new caption before the text box is
    ''' placed. The box then starts 5 pixels to the right of the label. Its width is whatever the
    ''' form width leaves after the label, the search button and 42 pixels: a 600-wide form, an
    ''' 80-wide label and a 75-wide button give 403.
    ''' </summary>
    Private Sub lblSearchPanel_TextChanged(sender As Object, e As EventArgs) Handles lblSearchPanel.TextChanged
        Try
            lblSearchPanel.AutoSize = False
            Application.DoEvents()
            lblSearchPanel.AutoSize = True
            Application.DoEvents()
            txtSearch.Location = New System.Drawing.Point(lblSearchPanel.Location.X + lblSearchPanel.Width + 5, txtSearch.Location.Y)
            txtSearch.Width = Me.Width - lblSearchPanel.Width - jpSearch.Width - 42
        Catch excError As Exception
            MessageBox.Show("Al ajustar el panel de búsqueda ocurrió el siguiente error: " & excError.Message, "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Métodos "

    ''' <summary>
    ''' The focused row is cast to DataRowView, which holds while the grid is bound to a DataTable.
    ''' Setting DialogResult before Close lets ShowDialog return OK to the caller.
    ''' </summary>
    Private Function VerificarRowBusqueda() As Boolean
        Try
            Cursor = Cursors.WaitCursor

            Me.m_SelectedRow = CType(Me.dvView.GetFocusedRow(), DataRowView)

            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Catch emError As Exception
            MessageBox.Show("Al regresar la fila seleccionada ocurrió el siguiente error: " & emError.TargetSite.Name & vbCrLf & " : " & emError.Message, "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

#Region " Métodos comunes"

    ''' <summary>
    ''' Builds the column list and a WHERE-style criterion and passes both to getTable, whose
    ''' DataTable becomes the grid's DataSource, replacing any earlier one. Problems are shown in
    ''' message boxes instead of being thrown.
    ''' </summary>
    Private Sub Buscar()
        Dim _tablas() As String = {}
        Dim criterio As String = String.Empty
        Try
            If Me._TableName IsNot Nothing AndAlso Me._TableName.Trim <> String.Empty Then
                If dvView.Columns.Count > 0 Then
                    For Each drColumn As DevExpress.XtraGrid.Columns.GridColumn In dvView.Columns
                        ' Grows the array by one slot for each grid column, so _tablas ends with
                        ' one entry per column in grid order.
                        ReDim Preserve _tablas(_tablas.Length)
                        ' With exactly one column, its field name gets the "P." prefix; with
                        ' several columns, names are passed as they are.
                        If dvView.Columns.Count = 1 Then
                            _tablas(_tablas.Length - 1) = "P." & drColumn.FieldName
                        Else
                            _tablas(_tablas.Length - 1) = drColumn.FieldName
                        End If
                    Next
                    ' Condiciones para la busqueda
                    If m_iColumn >= 0 Then
                        ' This only works once a previous load has set DataSource. On the first
                        ' call it may still be Nothing, leaving the criterion empty. Strings are
                        ' matched with LIKE and other types with a quoted equality, e.g.
                        ' CODE='15'.
                        Dim sFieldName As String = String.Empty
                        If dgGrid.DataSource IsNot Nothing Then
                            sFieldName = dvView.Columns.Item(m_iColumn).FieldName
                            If CType(dgGrid.DataSource, DataTable).Columns.Contains(sFieldName) Then
                                If GetType(String).Equals(CType(dgGrid.DataSource, DataTable).Columns(sFieldName).DataType) Then
                                    criterio = String.Format("{0} LIKE '%{1}%'", sFieldName, sqlEscape(txtSearch.Text.Trim))
                                Else
                                    criterio = String.Format("{0}='{1}'", sFieldName, sqlEscape(txtSearch.Text.Trim))
                                End If
                            End If
                        End If

                        ' For a book search with no other criterion, a fixed clause is used in its
                        ' place. Note that this clause starts with AND.
                        If blnBusquedaBook AndAlso criterio.Trim = String.Empty Then
                            criterio = "AND (a.codigocampo + ' ' + e.descripcionlarga + ' ' + ltrim(a.valorcampo)) like '%%'"
                        End If
                    End If

                    ' The parent filter is wrapped in parentheses and appended with AND only when
                    ' a criterion already exists. For example, "NAME LIKE '%ab%'" plus "X=1" gives
                    ' "NAME LIKE '%ab%' AND (X=1)".
                    If m_parentFilter IsNot Nothing AndAlso m_parentFilter.Trim <> String.Empty Then
                        criterio &= IIf(criterio.Trim <> String.Empty, " AND " & IIf(m_parentFilter.Trim <> String.Empty, "(" & m_parentFilter.Trim & ")", ""), IIf(m_parentFilter.Trim <> String.Empty, "(" & m_parentFilter.Trim & ")", ""))
                    End If

                    ' Tables that contain the CampoId column also get RSTSTS='1C' added to the
                    ' criterion, joined with AND when other conditions exist.
                    If SqlHelper.TableContainsColumn(TableName, CampoId, If(ConnectionString IsNot Nothing, ConnectionString, SystemConnectionString)) Then
                        criterio &= IIf(criterio.Trim <> String.Empty, " AND RSTSTS='1C'", "RSTSTS='1C'")
                    End If

                    '=============================================================================
                    ' Obtener la tabla
                    '=============================================================================
                    If Not String.IsNullOrWhiteSpace(ConnectionString) Then
                        dgGrid.DataSource = CoreFoundation.eBook.BusinessLayer.Functions.getTable(_tablas, Me._TableName, criterio, ConnectionString)
                    Else
                        dgGrid.DataSource = CoreFoundation.eBook.BusinessLayer.Functions.getTable(_tablas, Me._TableName, criterio)
                    End If
                    '=============================================================================

                    Me.dvView.BestFitColumns()
                Else
                    MessageBox.Show("No existen columnas configuradas", "Adicional", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("No existe tabla configurada", "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha generado la siguiente excepción al buscar: " & ex.Message, "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


    ''' <summary>
    ''' Carga los registros
    ''' </summary>
    Private Sub LoadRecords()
        ' Queries SELECT DISTINCT on the first grid column with the parent filter and reads a
        ' TOTAL column from the first row into i. It runs only when columns and a table name are
        ' configured.
        Dim validateRegister As DataTable
        Dim i As Integer
        Dim records(0) As String

        Try
            If Me.dvView.Columns.Count > 0 AndAlso _TableName IsNot Nothing AndAlso _TableName.Trim <> String.Empty Then
                records(0) = "SELECT DISTINCT " & Me.dvView.Columns(0).FieldName & ""

                '----------------------------------------------------------------------------------------------
                'Validamos si existe la tabla
                '----------------------------------------------------------------------------------------------
                If ConnectionString IsNot Nothing Then
                    validateRegister = CoreFoundation.eBook.BusinessLayer.Functions.getTable(records, _TableName, m_parentFilter, ConnectionString)
                Else
                    validateRegister = CoreFoundation.eBook.BusinessLayer.Functions.getTable(records, _TableName, m_parentFilter)
                End If
                '-----------------------------------------------------------------------------------------------
                If validateRegister IsNot Nothing AndAlso validateRegister.Rows.Count > 0 AndAlso Not IsDBNull(validateRegister.Rows(0)("TOTAL")) Then
                    i = CInt(validateRegister.Rows(0)("TOTAL"))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha generado la siguiente excepción al cargar datos: " & ex.Message, "Mantenimiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the column widths with a floor of 300. The form is resized only when that total is
    ''' below its current width, so the form can shrink but never grow.
    ''' </summary>
    Private Sub DimesionarDataGrid()
        Dim iTotalWidth As Short
        Try
            If dvView.Columns.Count > 0 Then
                For Each dcColumn As Windows.Forms.DataGridViewColumn In dvView.Columns
                    iTotalWidth += dcColumn.Width
                Next
                If iTotalWidth < 300 Then iTotalWidth = 300
                If iTotalWidth < Me.Width Then Me.Width = iTotalWidth
            End If
        Catch excError As Exception
            MessageBox.Show("Al dimensionar Grilla: " & excError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the trimmed field names with CampoId, ignoring case. It returns False when there is
    ''' no match, and also after an error has been reported.
    ''' </summary>
    Private Function ExisteCampoId() As Boolean
        Try
            For Each colColumn As DevExpress.XtraGrid.Columns.GridColumn In dvView.Columns
                If colColumn.FieldName.Trim.ToUpper = CampoId.ToUpper Then
                    Return True
                End If
            Next
        Catch excError As Exception
            MessageBox.Show(String.Format("Al verificar las columnas ocurrió el siguiente error: {0}", excError.Message))
        End Try
    End Function

    ''' <summary>
    ''' Resolves the book for TableName by id and refreshes its workspace when the book is flagged
    ''' as one. It returns refresh's result. A blank TableName, a missing book or a non-workspace
    ''' book all return the default False.
    ''' </summary>
    Public Function VerifyWorkspaceHelp() As Boolean
        If (Not String.IsNullOrEmpty(Me.TableName)) Then
            Dim _clsBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
            ' The default CLS_Book is replaced only when the form has its own connection string,
            ' so lookups otherwise use whatever connection CLS_Book uses by default.
            If (Me.ConnectionString IsNot Nothing) Then
                _clsBook = New CoreFoundation.eBook.BusinessLayer.CLS_Book With {.ConnectionString = Me.ConnectionString}
            End If
            Dim _book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = _clsBook.GetBook(_clsBook.GetBookId(Me.TableName))
            If (_book IsNot Nothing) Then
                If (_book.IsWorkSpace) Then
                    Dim _ws As New CoreFoundation.eBook.CLS_WORKSPACE(_book.Id)
                    Return _ws.refresh()
                End If
            End If
        End If
    End Function


#End Region

#End Region

End Class
End Namespace
