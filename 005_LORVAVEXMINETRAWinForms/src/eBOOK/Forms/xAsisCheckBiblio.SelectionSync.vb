' Keeps a set of check-mark selection grids on the xAsisCheckBiblio form in step with the rows
' checked in grdVI_Central_Vistas, and also pushes checks from two of those grids back into the
' central one. Sincronizar walks the central selection and, pass by pass, checks matching rows in
' the view, filter, help, subgroup, report, project and parameter grids, skipping the pass whose
' test matches its Source argument. SearchGroupTwo and BuscarFiltrosEnVistas check central rows
' from the checked views or filters. They then call Sincronizar only when the count of checked
' rows differs from the last recorded sync. All three share the bEnableEvents flag as a re-entry
' guard, the splash wait form and the Contador counters.
Imports eBook.SystemCore
Imports eBook.SystemMvc
Imports eBook.SystemInterfaces
Imports eBook.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.WinForms.Common

Namespace eBook.Forms


    Partial Public Class xAsisCheckBiblio
        Inherits eBookGeneralRibbonForm

        Private GridViewTemporal As GridView
        ''' <summary>
        ''' Connection string given to each CLS_MAESTRA created here for header table name lookups.
        ''' </summary>
        Private cBookConnectionString As String
        ''' <summary>
        ''' Check-mark selection over the central views grid; its checked rows drive every pass in
        ''' Sincronizar, and the two search methods write their checks into it.
        ''' </summary>
        Private grdVI_Central_Vistas As GridCheckMarksSelection
        ''' <summary>
        ''' Selections written by Sincronizar; every SelectRow call here passes True and only adds a
        ''' check, so rows already checked stay checked.
        ''' </summary>
        Private GroupBoxCte_Vistas As GridCheckMarksSelection
        Private GroupBoxCte_Filtros As GridCheckMarksSelection
        Private GroupBoxCte_Ayuda As GridCheckMarksSelection
        Private GroupBox_VISubGrupo_x_Libro As GridCheckMarksSelection
        Private GroupBox_VReportesPorLibro As GridCheckMarksSelection
        Private GroupBox_ValoresParametro As GridCheckMarksSelection
        Private GroupBoxProyectos As GridCheckMarksSelection

        ''' <summary>
        ''' Selected counts recorded at the end of the last Sincronizar that finished without error;
        ''' SearchGroupTwo compares against ContadorVistas and BuscarFiltrosEnVistas against
        ''' ContadorFiltros to decide whether to resync. ContadorSubconjunto, ContadorIntegrador and
        ''' ContadorF4 hold the counts of GroupBox_ValoresParametro, GroupBoxProyectos and
        ''' GroupBox_VISubGrupo_x_Libro respectively.
        ''' </summary>
        Public ContadorVistas As Int32
        Public ContadorFiltros As Int32
        Public ContadorAyuda As Int32
        Public ContadorReportes As Int32
        Public ContadorSubconjunto As Int32
        Public ContadorIntegrador As Int32
        Public ContadorF4 As Int32

        ''' <summary>
        ''' Working copies of the same counts; Sincronizar sets them equal to the Contador values,
        ''' and the search methods overwrite the views and filters copies with the live count just
        ''' before comparing.
        ''' </summary>
        Public ContadorVistasTEMP As Int32
        Public ContadorFiltrosTEMP As Int32
        Public ContadorAyudaTEMP As Int32
        Public ContadorReportesTEMP As Int32
        Public ContadorSubconjuntoTEMP As Int32
        Public ContadorIntegradorTEMP As Int32
        Public ContadorF4TEMP As Int32

        ''' <summary>
        ''' Passing String.Empty matches none of the skip tests, so every pass of Sincronizar runs.
        ''' </summary>
        Private Sub grd_vistas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Sincronizar(String.Empty)
        End Sub

        Private Sub grd_encontro_vista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        ''' <summary>
        ''' Runs SearchGroupTwo, which starts from the checked rows of GroupBoxCte_Vistas rather
        ''' than from this grid's own rows.
        ''' </summary>
        Private Sub grd_filtros_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            SearchGroupTwo()
        End Sub

        ''' <summary>
        ''' Runs BuscarFiltrosEnVistas, which starts from the checked rows of GroupBoxCte_Filtros.
        ''' </summary>
        Private Sub grd_encontro_filtro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            BuscarFiltrosEnVistas()
        End Sub

        Private Sub grd_libros_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Sincronizar(String.Empty)
        End Sub

        Private Sub grd_ayuda_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Sincronizar(String.Empty)
        End Sub

        Private Sub grd_encontro_ayuda_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Sincronizar(String.Empty)
        End Sub

        ''' <summary>
        ''' Source selects the pass to skip: it is compared with translated texts for most passes
        ''' and with the literal names GroupBoxProyectos and GroupBox_ValoresParametro for the last
        ''' two. The body runs only while bEnableEvents is True and clears it meanwhile, so
        ''' selection changes made here cannot start another sync.
        ''' </summary>
        Private Function Sincronizar(ByVal Source As String) As Object
            Dim ClsMAESTRA As New CLS_MAESTRA With {.ConnectionString = cBookConnectionString}
            Dim TABLE_CHECKBIBLIO As String = String.Empty
            Dim i As Integer
            Dim FILA As Int32
            Dim RESULTADO As Int32 = 0
            Dim dtTablaUSADA As DataTable
            Dim TablaLibro As String = String.Empty

            ' When the flag is already False another sync or search is running, and the call
            ' returns without doing anything.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The wait form is opened only when this form is not an MDI child; its caption is
                ' set only if it is visible.
                If Not IsMdiChild Then If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormCaption(System.responsetr.GetTranslation(2, 569))
                Try
                    ' Every pass that reads the central selection sits inside this check; with
                    ' nothing checked there, only the parameter pass further down runs.
                    If grdVI_Central_Vistas.SelectedCount > 0 Then
                        For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                            ' Central rows are matched to other grids through the header table
                            ' name that CLS_MAESTRA derives from the cTableNames value.
                            TablaLibro = ClsMAESTRA.GetHeaderTableName(TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cTableNames).ToString.Trim)
                            Dim Template As Integer = TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID).ToString.Trim

                            If Source <> System.responsetr.GetTranslation(2, 65531) Then
                                ' RESULTADO moves in step with FILA, so the row checked in
                                ' GroupBoxCte_Vistas is the one at the same position as the
                                ' matching row of GroupBoxF4Encontrado, and both must list rows in
                                ' the same order. With two central rows selected the list is
                                ' walked twice, with RESULTADO reset to 0 between walks.
                                For FILA = 0 To GroupBoxF4Encontrado.DataRowCount - 1
                                    TABLE_CHECKBIBLIO = ClsMAESTRA.GetHeaderTableName(GroupBoxF4Encontrado.GetRowCellValue(FILA, cDescripcionCampo))
                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 242) & TABLE_CHECKBIBLIO)
                                    If TABLE_CHECKBIBLIO = TablaLibro Then GroupBoxCte_Vistas.SelectRow(RESULTADO, True)
                                    RESULTADO = RESULTADO + 1
                                Next
                                RESULTADO = 0
                            End If

                        Next

                        ' Filter pass: a filter row is checked when its cBookID text equals the
                        ' TemplateId of the book loaded for the central row's cBookID; the book is
                        ' fetched once per selected central row.
                        If Source <> System.responsetr.GetTranslation(2, 65533) Then
                            For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                                ' Busca los registros que corresponden al mismo template (Libro) del nodo seleccionado
                                Dim Template As Integer = TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID).ToString.Trim
                                Dim Libro As CLS_BookInfo = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(Template)

                                For FILA = 0 To GroupBox_VIFiltros_Datos.DataRowCount - 1
                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 244) & GroupBox_VIFiltros_Datos.GetRowCellValue(FILA, cDataItemName).ToString)
                                    ' Template
                                    If GroupBox_VIFiltros_Datos.GetRowCellValue(FILA, cBookID).ToString = Libro.TemplateId Then
                                        GroupBoxCte_Filtros.SelectRow(RESULTADO, True)
                                    End If
                                    RESULTADO = RESULTADO + 1
                                Next
                                RESULTADO = 0
                            Next

                        End If

                        ' Help pass: compares the raw cTableNames text of each help row with the
                        ' central row's derived header table name, with no header lookup on the
                        ' help side.
                        If Source <> System.responsetr.GetTranslation(2, 65532) Then
                            For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                                TablaLibro = ClsMAESTRA.GetHeaderTableName(TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cTableNames).ToString.Trim)
                                For FILA = 0 To GroupBox_VIAyuda_Datos.DataRowCount - 1

                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 244) & GroupBox_VIAyuda_Datos.GetRowCellValue(FILA, cTableNames).ToString)
                                    If GroupBox_VIAyuda_Datos.GetRowCellValue(FILA, cTableNames).ToString = TablaLibro Then

                                        GroupBoxCte_Ayuda.SelectRow(RESULTADO, True)

                                    End If
                                    RESULTADO = RESULTADO + 1
                                Next
                                RESULTADO = 0
                            Next
                        End If


                        ' Subgroup pass; it reads the checks in GroupBoxCte_Vistas, so it has to
                        ' run after the view pass above has added its checks.
                        If Source <> System.responsetr.GetTranslation(2, 1975) Then
                            For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                                Dim Template As Integer = TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID).ToString.Trim
                                Dim Libro As CLS_BookInfo = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(Template)

                                ' dtTablaUSADA is rebuilt for each central row from the cIDCampo
                                ' values of every checked view, so a positive cBookData in a
                                ' subgroup row is checked when it equals any checked view id, e.g.
                                ' checked views 7 and 9 check a subgroup row whose cBookData is 9.
                                dtTablaUSADA = New DataTable
                                dtTablaUSADA.Columns.Add(cIDCampo)

                                For FILA = 0 To GroupBoxCte_Vistas.SelectedCount - 1
                                    If GroupBoxCte_Vistas.SelectedCount > 0 Then
                                        Dim dr1 As DataRow
                                        dr1 = dtTablaUSADA.NewRow
                                        dr1.Item(0) = TryCast(GroupBoxCte_Vistas.GetSelectedRow(FILA), DataRowView)(cIDCampo)
                                        dtTablaUSADA.Rows.Add(dr1)
                                    End If

                                Next


                                For FILA = 0 To GroupBox_VISubGrupo_x_Libro_Datos.DataRowCount - 1

                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 249) & GroupBox_VISubGrupo_x_Libro_Datos.GetRowCellValue(FILA, cTitle).ToString)
                                    ' Rows with cBookData of zero or below go to the Else branch
                                    ' and are matched by comparing that value as text with the
                                    ' book's TemplateId.
                                    If GroupBox_VISubGrupo_x_Libro_Datos.GetRowCellValue(FILA, cBookData) > 0 Then

                                        Dim lEscala_Det As Int32 = GroupBox_VISubGrupo_x_Libro_Datos.GetRowCellValue(FILA, cBookData)

                                        ' The filter expression is the cIDCampo column name, an
                                        ' equals sign and the number; one or more matching rows
                                        ' check the subgroup row.
                                        If dtTablaUSADA.Select(System.String.Format(" {0} = {1} ", cIDCampo, lEscala_Det)).Length > 0 Then
                                            GroupBox_VISubGrupo_x_Libro.SelectRow(RESULTADO, True)

                                        End If
                                    Else
                                        If GroupBox_VISubGrupo_x_Libro_Datos.GetRowCellValue(FILA, cBookData).ToString = Libro.TemplateId Then
                                            GroupBox_VISubGrupo_x_Libro.SelectRow(RESULTADO, True)
                                        End If
                                    End If
                                    RESULTADO = RESULTADO + 1
                                Next
                                RESULTADO = 0
                            Next
                        End If

                        ' Report pass: a report row is checked when its cIDCampo text equals
                        ' either Report1 or Report2 of the book, so each central row can check up
                        ' to two report ids.
                        If Source <> System.responsetr.GetTranslation(2, 573) Then
                            For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                                Dim Template As Integer = TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID).ToString.Trim
                                Dim Libro As CLS_BookInfo = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(Template)
                                Dim ColumnasAGuardar As String

                                For FILA = 0 To GroupBox_VReportesPorLibro_Datos.DataRowCount - 1


                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 252) & GroupBox_VReportesPorLibro_Datos.GetRowCellValue(FILA, cReportName).ToString)
                                    ColumnasAGuardar = GroupBox_VReportesPorLibro_Datos.GetRowCellValue(FILA, cIDCampo).ToString

                                    If ColumnasAGuardar = Libro.Report1.ToString Or ColumnasAGuardar = Libro.Report2.ToString Then

                                        GroupBox_VReportesPorLibro.SelectRow(RESULTADO, True)

                                    End If
                                    RESULTADO = RESULTADO + 1
                                Next

                                RESULTADO = 0
                            Next
                        End If


                        ' Project pass: the cDescripcionCampo value of each row, converted with
                        ' CInt, is compared with the central row's cBookID; a value that cannot be
                        ' converted raises an error and ends the sync at the message box.
                        If Source <> "GroupBoxProyectos" Then
                            For i = 0 To grdVI_Central_Vistas.SelectedCount - 1

                                Dim IDLibro As Integer = TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID)
                                For FILA = 0 To GroupBox_VIOficios_Datos.DataRowCount - 1
                                    SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 253) & GroupBox_VIOficios_Datos.GetRowCellValue(FILA, cReportName).ToString)
                                    If CInt(GroupBox_VIOficios_Datos.GetRowCellValue(FILA, cDescripcionCampo)) = IDLibro Then
                                        GroupBoxProyectos.SelectRow(RESULTADO, True)
                                    End If
                                    RESULTADO = RESULTADO + 1
                                Next

                                RESULTADO = 0
                            Next
                        End If

                    End If

                    ' The parameter pass runs whether or not any central row is selected. cOrigen
                    ' picks what to match against: 1 the central views by cBookID, 2 the checked
                    ' GroupBoxCte_Vistas rows by cIDCampo, 3 the checked report rows by cIDCampo;
                    ' cType holds the id to look for, and any other cOrigen matches nothing. Types
                    ' 2 and 3 read checks made by earlier passes of this call, so this pass has to
                    ' stay last.
                    If Source <> "GroupBox_ValoresParametro" Then
                        For FILA = 0 To grdVI_Integrador_Parametros.DataRowCount - 1
                            Dim TIPO_TABLA As Integer = CInt(grdVI_Integrador_Parametros.GetRowCellValue(FILA, cOrigen))
                            Dim VISTA_TABLA As Integer = CInt(grdVI_Integrador_Parametros.GetRowCellValue(FILA, [cType]))
                            SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 254) & grdVI_Integrador_Parametros.GetRowCellValue(FILA, cDataItemID).ToString)
                            If TIPO_TABLA = 1 AndAlso grdVI_Central_Vistas.SelectedCount > 0 Then
                                For i = 0 To grdVI_Central_Vistas.SelectedCount - 1
                                    If CInt(TryCast(grdVI_Central_Vistas.GetSelectedRow(i), DataRowView)(cBookID)) = VISTA_TABLA Then
                                        GroupBox_ValoresParametro.SelectRow(RESULTADO, True)
                                    End If
                                Next
                            End If
                            If TIPO_TABLA = 2 AndAlso GroupBoxCte_Vistas.SelectedCount > 0 Then
                                For i = 0 To GroupBoxCte_Vistas.SelectedCount - 1
                                    ' The trimmed text is compared with the Integer VISTA_TABLA,
                                    ' so it is converted to a number; non-numeric text ends the
                                    ' sync in the Catch.
                                    If TryCast(GroupBoxCte_Vistas.GetSelectedRow(i), DataRowView)(cIDCampo).ToString.Trim = VISTA_TABLA Then
                                        GroupBox_ValoresParametro.SelectRow(RESULTADO, True)
                                    End If
                                Next
                            End If
                            If TIPO_TABLA = 3 AndAlso GroupBox_VReportesPorLibro.SelectedCount > 0 Then
                                For i = 0 To GroupBox_VReportesPorLibro.SelectedCount - 1
                                    If TryCast(GroupBox_VReportesPorLibro.GetSelectedRow(i), DataRowView)(cIDCampo).ToString.Trim = VISTA_TABLA Then
                                        GroupBox_ValoresParametro.SelectRow(RESULTADO, True)
                                    End If
                                Next
                            End If
                            ' RESULTADO advances once per parameter row, so it equals FILA and
                            ' checks GroupBox_ValoresParametro at the same position.
                            RESULTADO = RESULTADO + 1
                        Next
                    End If

                    RESULTADO = 0


                    ' Counts are recorded only when every pass finished; after an exception the
                    ' checks already made stay, but the counters keep their previous values.
                    ContadorVistas = GroupBoxCte_Vistas.SelectedCount
                    ContadorFiltros = GroupBoxCte_Filtros.SelectedCount
                    ContadorAyuda = GroupBoxCte_Ayuda.SelectedCount
                    ContadorReportes = GroupBox_VReportesPorLibro.SelectedCount
                    ContadorSubconjunto = GroupBox_ValoresParametro.SelectedCount
                    ContadorIntegrador = GroupBoxProyectos.SelectedCount
                    ContadorF4 = GroupBox_VISubGrupo_x_Libro.SelectedCount

                    ' Both sets are made equal, so the next search compares against a count that
                    ' already includes the checks made by this sync.
                    ContadorVistasTEMP = GroupBoxCte_Vistas.SelectedCount
                    ContadorFiltrosTEMP = GroupBoxCte_Filtros.SelectedCount
                    ContadorAyudaTEMP = GroupBoxCte_Ayuda.SelectedCount
                    ContadorReportesTEMP = GroupBox_VReportesPorLibro.SelectedCount
                    ContadorSubconjuntoTEMP = GroupBox_ValoresParametro.SelectedCount
                    ContadorIntegradorTEMP = GroupBoxProyectos.SelectedCount
                    ContadorF4TEMP = GroupBox_VISubGrupo_x_Libro.SelectedCount

                Catch ex As Exception
                    ' An error from a lookup or conversion is shown to the user instead of being
                    ' raised to the caller.
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    ' Re-enabling events in Finally also applies after an error, so a failed sync
                    ' does not block later ones.
                    bEnableEvents = True
                    If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                End Try
            End If
        End Function

        ''' <summary>
        ''' Checks central view rows whose header table name matches a checked row of
        ''' GroupBoxCte_Vistas, then runs a Sincronizar that skips the view pass if the number of
        ''' checked views changed. Central rows are read from grdVI_Central_VistasCachedView and
        ''' checked by the same position in grdVI_Central_Vistas, so both must keep the same row
        ''' order.
        ''' </summary>
        Private Function SearchGroupTwo() As Object
            Dim i As Integer
            Dim Lh As Integer
            Dim RESULTADO As Int32

            Try
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    If Not IsMdiChild Then If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                    If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormCaption(System.responsetr.GetTranslation(2, 569))
                    If GroupBoxCte_Vistas.SelectedCount > 0 Then
                        Dim clsLibro As CLS_MAESTRA = New CLS_MAESTRA
                        clsLibro.ConnectionString = cBookConnectionString

                        Dim resulta As String = String.Empty
                        RESULTADO = 0
                        ' For each checked view, every cached central row is compared, so the work
                        ' is the checked count times the central row count, and each comparison
                        ' derives a header table name through CLS_MAESTRA.
                        For i = 0 To GroupBoxCte_Vistas.SelectedCount - 1
                            resulta = clsLibro.GetHeaderTableName(TryCast(GroupBoxCte_Vistas.GetSelectedRow(i), DataRowView)(cTableNames).ToString.Trim)
                            SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 242) & resulta)
                            RESULTADO = 0

                            For Lh = 0 To grdVI_Central_VistasCachedView.DataRowCount - 1
                                If CStr(clsLibro.GetHeaderTableName(grdVI_Central_VistasCachedView.GetRowCellValue(Lh, cTableNames))) = resulta Then
                                    grdVI_Central_Vistas.SelectRow(RESULTADO, True)
                                End If
                                RESULTADO = RESULTADO + 1
                            Next
                        Next

                        ' Example: if the last sync recorded 3 checked views and the user has
                        ' since checked a fourth, 4 differs from 3 and a sync runs; with no change
                        ' only the central checks are made.
                        ContadorVistasTEMP = GroupBoxCte_Vistas.SelectedCount
                        If ContadorVistasTEMP <> ContadorVistas Then
                            ' bEnableEvents has to be set back to True first, otherwise
                            ' Sincronizar would see the guard and return at once.
                            bEnableEvents = True
                            ' The text passed matches the test before the view pass in
                            ' Sincronizar, so it does not add view checks from the central
                            ' selection just built from them. Sincronizar's own Finally re-enables
                            ' events and closes the wait form before control returns here.
                            Sincronizar(System.responsetr.GetTranslation(2, 65531))
                            ' Sincronizar already stores this count when it finishes; this
                            ' assignment also keeps it current when Sincronizar stopped at an
                            ' error.
                            ContadorVistas = GroupBoxCte_Vistas.SelectedCount
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            End Try
        End Function

        ''' <summary>
        ''' Checks central view rows that belong to the same template as a checked filter and whose
        ''' short title equals the filter's cNombre, then runs a Sincronizar that skips the filter
        ''' pass when the number of checked filters changed.
        ''' </summary>
        Private Function BuscarFiltrosEnVistas() As Object
            Dim i As Integer
            Dim Lh As Integer
            Dim RESULTADO As Int32
            Dim Template As Integer

            Try
                RESULTADO = 0
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    If Not Me.IsMdiChild Then
                        If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                    End If
                    If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormCaption(System.responsetr.GetTranslation(2, 569))

                    If GroupBoxCte_Filtros.SelectedCount > 0 Then

                        For i = 0 To GroupBoxCte_Filtros.SelectedCount - 1
                            RESULTADO = 0
                            ' The cBookID text is converted to Integer on assignment; non-numeric
                            ' text raises an error caught below.
                            Template = TryCast(GroupBoxCte_Filtros.GetSelectedRow(i), DataRowView)(cBookID).ToString.Trim
                            Dim Nombre As String = TryCast(GroupBoxCte_Filtros.GetSelectedRow(i), DataRowView)(cNombre).ToString.Trim
                            SplashScreenManager1.SetWaitFormDescription(System.responsetr.GetTranslation(2, 244) & TryCast(GroupBoxCte_Filtros.GetSelectedRow(i), DataRowView)(cDataItemName).ToString.Trim)

                            ' Busca los registros que corresponden al mismo template (Libro) del nodo seleccionado
                            For Lh = 0 To grdVI_Central_VistasCachedView.DataRowCount - 1
                                ' Each cached central row's cBookID goes through CargarBookID
                                ' before the book is loaded, and a new CLS_Book lookup is made for
                                ' every cached row of every checked filter.
                                Dim IDLibro As Integer = CargarBookID(CInt(grdVI_Central_VistasCachedView.GetRowCellValue(Lh, cBookID)))
                                Dim NombreVista As String = CStr(grdVI_Central_VistasCachedView.GetRowCellValue(Lh, cShortTitle))
                                ' And evaluates both sides, so the book is loaded even when the
                                ' titles differ.
                                If New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(IDLibro).TemplateId = Template And Nombre = NombreVista Then
                                    grdVI_Central_Vistas.SelectRow(RESULTADO, True)
                                End If
                                RESULTADO = RESULTADO + 1
                            Next
                        Next

                        ' Same change test as in SearchGroupTwo but against ContadorFiltros: a
                        ' sync runs only when the number of checked filters differs from the last
                        ' recorded count.
                        ContadorFiltrosTEMP = GroupBoxCte_Filtros.SelectedCount
                        If ContadorFiltrosTEMP <> ContadorFiltros Then
                            bEnableEvents = True
                            ' The text passed matches the test before the filter pass in
                            ' Sincronizar, so that pass is skipped and the checked filters stay as
                            ' the user set them.
                            Sincronizar(System.responsetr.GetTranslation(2, 65533))
                            ContadorFiltros = GroupBoxCte_Filtros.SelectedCount
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            End Try

        End Function


    End Class
End Namespace
