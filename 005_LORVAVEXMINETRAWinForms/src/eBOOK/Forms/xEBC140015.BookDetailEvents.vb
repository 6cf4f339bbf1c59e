Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA

Namespace eBOOK.Forms
Partial Public Class xEBC140015
    Inherits eBookGeneralRibbonForm
    Private y As DevExpress.XtraBars.BarButtonItem
    Private currentColumn As Integer
    Private currentBook As CLS_BookInfo
    Private V As String
    Public Property Template() As Integer
        Get
            Return W
        End Get
        Set(value As Integer)
            W = value
        End Set
    End Property
    Private W As Integer
    Public Property Book() As Integer
        Get
            Return awu
        End Get
        Set(value As Integer)
            awu = value
        End Set
    End Property
    Private awu As Integer
    Public Property FilterId() As Integer
        Get
            Return Z
        End Get
        Set(value As Integer)
            Z = value
        End Set
    End Property
    Public Property Num_doc_Selected() As Integer
        Get
            Return awv
        End Get
        Set(value As Integer)
            awv = value
        End Set
    End Property
    Private awv As Integer
    Public WriteOnly Property InitialRowLimit() As Integer
        Set(value As Integer)
            ba = value
        End Set
    End Property
    Private Z As Integer
    Private aa As String
    Private ba As Integer
    Private ca As Boolean
    Private da As Boolean
    Private ea As Boolean
    Public Property PredefinedFilter() As String
        Get
            Return aa
        End Get
        Set(value As String)
            aa = value
        End Set
    End Property
    Public Property Busqueda() As Boolean
        Get
            Return ca
        End Get
        Set(value As Boolean)
            ca = value
        End Set
    End Property
    Public Property allowEditColumns() As Boolean
        Get
            Return da
        End Get
        Set(value As Boolean)
            da = value
        End Set
    End Property
    Public WriteOnly Property AdminMode() As Boolean
        Set(value As Boolean)
            ea = value
        End Set
    End Property

    Private Sub xEBC140015_Activated(ByVal sender As Object, ByVal args As System.EventArgs) Handles Me.Activated
        Try
            If bStart Then
                bStart = False

                FormNameBarStaticItem.Caption = Name
                Cursor = Cursors.WaitCursor
                Session_Variables_Load()

                Dim objBooks As New CLS_Book

                'Hay que cargar las condiciones del libro filtrado para mostrarlas en el detailview
                currentBook = objBooks.GetBook(Book)

                'Inicializamos la variable V para obtener la ConnectionString
                If objBooks.CheckAndGetExternalBookData(currentBook, V) Then
                    W = currentBook.TemplateId
                    awu = currentBook.Id
                End If

                'Vemos si el libro tiene nombre asociado
                If currentBook.Name.ToString.Trim.Length = 0 Then
                    MessageBox.Show("El registro seleccionado no tiene Relación con un libro existente.", "FENNOTOR")
                    Dispose()
                    Exit Sub
                End If

                'Con el código de libro se recuperan las columnas que se mostrarán en la floja, sólo una vez q comprobamos
                'q el libro que le mandan en realidad existe
                Dim _objCol As CLS_Template_Field_Collection

                If String.IsNullOrEmpty(V) Then
                    _objCol = CLS_Template_Field_Collection.getTemplateFields(currentBook.TemplateId, "Flexigrid")
                Else
                    _objCol = CLS_Template_Field_Collection.getTemplateFields(currentBook.TemplateId, "Flexigrid", V)
                End If

                If _objCol Is Nothing OrElse _objCol.Count = 0 Then
                    MessageBox.Show("No existen columnas para mostrar, revise la configuración del libro.", "FENNOTOR")
                    Dispose()
                    Exit Sub
                End If

                LoadComboTemplate()
                RestablecerEdicion(Me, EventArgs.Empty)
                DisableControls()
                LoadCalculatedCells(Z)
                AddCalculatedFieldGridTables()
                ChangeReportsBarVisibility()
                CheckProgrammingBookButtons()

            End If
        Catch ex As Exception
            MessageBox.Show("Error en " + ex.TargetSite.Name + ": " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            EnableControls()

            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub y_Popup(ByVal sender As Object, ByVal args As System.EventArgs)
        Dim strFilter As String = String.Empty
        Try
            Cursor = Cursors.WaitCursor

            DisableControls()

            If eBookIsOnProcess() Then
                MessageBox.Show("Se está cargando contenido (Proceso en BackGround)")
                Exit Sub
            End If

            If CmbBooks.SelectedValue IsNot Nothing AndAlso _
                IsNumeric(CmbBooks.SelectedValue) AndAlso _
                CmbBooks.SelectedValue > 0 Then

                awu = CmbBooks.SelectedValue

                'Traemos el Libro
                If String.IsNullOrEmpty(V) Then
                    currentBook = New CLS_Book().GetBook(awu)
                Else
                    currentBook = (New CLS_Book With {.ConnectionString = V}).GetBook(awu)
                End If

                If currentBook.Id > 0 AndAlso currentBook.HeaderTableName <> String.Empty Then
                    Text = currentBook.Name.Trim.ToUpper

                    strFilter = IIf(PredefinedFilter.Trim <> String.Empty, "(" & PredefinedFilter & ") AND ", String.Empty)
                    If Not gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_EN_BORRADOR) AndAlso _
                        gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_DE_OTROS_USUARIOS) Then
                        strFilter = strFilter & "" & gUsuario.Login & ""
                    Else
                        strFilter &= ""
                    End If

                    LoadCalculatedCells(strFilter, ba)
                Else
                    System.Windows.Forms.MessageBox.Show("El libro seleccionado no posee una tabla asociada a la que selccionar información", "Selección de Libro", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            EnableControls()
        End Try
    End Sub

    Private Sub dg1Detall_CurrentCellChanged(ByVal sender As Object, ByVal args As System.EventArgs)
        currentColumn = -1
    End Sub

    Private Sub dg1Detall_DoubleClick(ByVal sender As Object, ByVal args As System.EventArgs)
        'Hace invisible la columna seleccionada

        Try
            If Not eBookIsOnProcess() Then

                If currentColumn > 0 Then
                    If GridDetail.TableStyles(0) Is Nothing = False Then
                        If GridDetail.TableStyles(0).GridColumnStyles(currentColumn) Is Nothing = False Then
                            GridDetail.TableStyles(0).GridColumnStyles(currentColumn).Width = 0
                        End If
                    End If
                End If
            Else
                MessageBox.Show("Se está cargando contenido (Proceso en BackGround)")
            End If

        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub BT_HTMLPopup(ByVal sender As Object, ByVal args As System.Windows.Forms.ToolBarButtonClickEventArgs)
        Try
            Cursor = Cursors.WaitCursor

            DisableControls()

            Select Case 0
                Case 0
                    Funciones.ExportaDataGrid2Excel(GridDetail)
                Case 1
                    ShowFilterDialog()
                Case 2
                    ShowHiddenColumnsHelp()
                Case 3
                    GuardarCambios()
                Case 4
                    mnuEditarTodo_Click(Me, EventArgs.Empty)
                Case 5
                    RestablecerEdicion(Me, EventArgs.Empty)
                Case 6
                    mnuMostrarTodo_Click(Me, EventArgs.Empty)
                Case 7
                Case 8
                    refreshbt(Me, EventArgs.Empty)
            End Select
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            EnableControls()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub refreshbt(ByVal sender As Object, ByVal args As System.EventArgs)
        'Refresca el contenido del detalle
        Dim strFilter As String
        Try

            Cursor = Cursors.WaitCursor

            DisableControls()

            Try
                If currentBook IsNot Nothing Then
                    If Not eBookIsOnProcess() Then
                        If GridDetail.DataSource IsNot Nothing Then

                            CType(GridDetail.DataSource, DataTable).DefaultView.RowFilter = FilterTextEdit.Text.Trim
                        End If

                        strFilter = IIf(PredefinedFilter.Trim <> String.Empty, "(" & PredefinedFilter & ") AND (", String.Empty)
                        If FilterTextEdit.Text.Trim <> String.Empty Then
                            strFilter &= IIf(strFilter.Trim = String.Empty, "(" & FilterTextEdit.Text.Trim & ") AND (", "" & FilterTextEdit.Text.Trim & ") AND (")
                        End If

                        If Not gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_EN_BORRADOR) AndAlso _
                            gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_DE_OTROS_USUARIOS) Then
                            strFilter &= IIf(strFilter.Trim = String.Empty, "" & gUsuario.Login & "", "" & gUsuario.Login & "")
                        Else
                            strFilter &= IIf(strFilter.Trim = String.Empty, "", "")
                        End If

                        LoadCalculatedCells(strFilter, -1)
                    Else
                        MessageBox.Show("Se está cargando contenido (Proceso en BackGround)")
                    End If

                Else
                    MessageBox.Show("No se seleccionó el libro origen", "Refresh", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch
                Return
            End Try

        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            EnableControls()
            Cursor = Cursors.Default
        End Try
        Return
    End Sub

    Private Sub dg1Detall_KeyDown(ByVal sender As Object, ByVal args As System.Windows.Forms.KeyEventArgs)
        If args.KeyCode = Keys.F4 Then
            If Not eBookIsOnProcess() Then
                ShowHiddenColumnsHelp()
            Else
                MessageBox.Show("Se está cargando contenido (Proceso en BackGround)")
            End If
        End If
    End Sub

    Private Sub dg1Detall_DoubleClick1(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            Dim idBook As Integer
            Dim idTemplate As Integer = 0
            Dim numDoc As Integer
            Dim struFilter As String

            Cursor = Cursors.WaitCursor

            If GridDetail.CurrentRowIndex >= 0 Then

                If Not eBookIsOnProcess() Then

                    If Busqueda Then
                        'NumDoc
                        awv = GridDetail(GridDetail.CurrentRowIndex, 0)
                        DialogResult = DialogResult.OK
                        Close()
                        Exit Sub
                    Else
                        If currentBook IsNot Nothing Then

                            idBook = currentBook.Id
                            'NumDoc
                            numDoc = GridDetail(GridDetail.CurrentRowIndex, 0)
                            idTemplate = W

                            If currentBook.IsWorkSpace Then

                                Dim objBook As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_WSMAXDETAIL(currentBook.Id)

                                If objBook.Id > 0 Then
                                    idBook = objBook.DetailBookId

                                    Dim rows() As DataRow = CType(GridDetail.DataSource, DataTable).Select("CodDocumento = " & GridDetail(GridDetail.CurrentRowIndex, 0), String.Empty, DataViewRowState.CurrentRows)
                                    If rows.Length > 0 Then
                                        numDoc = rows(0)(objBook.NumDocColumn)
                                    End If

                                    If objBook.DetailViewId > 0 Then
                                        idTemplate = objBook.DetailViewId
                                    Else
                                        Dim objInfo As New CLS_BookInfo
                                        objInfo.Id = idBook
                                        Dim books As List(Of CLS_BookInfo) = New CLS_Book().SimpleHelp_FindBy(objInfo)
                                        If books.Count > 0 Then
                                            idTemplate = books(0).TemplateId
                                        End If
                                    End If
                                End If

                            End If

                            Using frmDocument As New xEBC110014()
                                With frmDocument
                                    .ConnectionString = V
                                    .BookId = idBook
                                    .DocumentNumber = numDoc
                                    .OnlyOneDocument = True
                                    .TemplateId = idTemplate
                                    .ShowDialog()
                                End With
                            End Using

                            struFilter = IIf(PredefinedFilter.Trim <> String.Empty, "(" & PredefinedFilter & ") AND ", String.Empty)
                            If FilterTextEdit.Text.Trim <> String.Empty Then
                                struFilter &= IIf(struFilter.Trim = String.Empty, "(" & FilterTextEdit.Text.Trim & ") AND ", "" & FilterTextEdit.Text.Trim & ") AND ")
                            End If

                            If Not gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_EN_BORRADOR) AndAlso _
                                gUsuario.Permisos(CLS_ELEMENTO.CLS_PERMISOS.LISTAR_DOCUMENTOS_DE_OTROS_USUARIOS) Then
                                struFilter &= IIf(struFilter.Trim = String.Empty, "" & gUsuario.Login & "", "" & gUsuario.Login & "")
                            Else
                                struFilter &= IIf(struFilter.Trim = String.Empty, "", "")
                            End If

                            LoadCalculatedCells(String.Empty, ba)
                        End If
                    End If

                Else
                    MessageBox.Show("Se está cargando contenido (Proceso en BackGround)")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
