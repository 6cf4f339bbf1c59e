' Builds the designer surface of the form from three field-definition tables held in DsFormulario.
' Each table is walked in turn, and each row passes a placement test: rows that pass become
' free-standing CLS_Controles placed on a page of TabControl1 at their stored coordinates, while
' the rest are queued in a local ordering table with their tab index, a source-table tag and their
' data ID. After all three tables are read, the queued rows are looked up again and turned into
' CLS_TextBoxColumn styles on DataGrid1, each backed by a new column in TablaDatos. Form-level
' counters tie the two phases together, and every created field's name is also appended to
' TablaNombresCampos.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm


#Region "PROPIEDADE DE INCIO X PP"
#Region "CREAR CONTROLES GENERALES"

    ''' <summary>
    ''' Reads and writes form members: DsFormulario, TabControl1, DataGrid1, TableStyle1,
    ''' TablaDatos, TablaNombresCampos and the counters. TablaDatos, TableStyle1 and
    ''' TablaNombresCampos are only appended to here and never cleared, so a second call adds to
    ''' whatever a first call left. The function is declared As Integer but ends with Return
    ''' Nothing, which VB converts to 0, so every caller receives 0 whether the build succeeded or
    ''' stopped in the Catch.
    ''' </summary>
    Private Function CrearControlesGenerales() As Integer
        ' Resetting the counters makes numbering restart at 0 on each call. ContadorIds is shared
        ' by free controls and grid columns, while ContadorControles and ContadorColumnas each
        ' number only their own kind. For example, with two free controls followed by one grid
        ' column, the controls get ID 0 and 1, and the column gets ID 0 with idMaximo 2.
        ContadorControles = 0
        ContadorColumnas = 0
        ContadorCombos = 0
        ContadorIds = 0
        Dim fila As DataRow
        Dim campo As CLS_Controles
        Dim columna As DataColumn
        Dim posicion As Point

        ' Local queue of grid-bound definitions. All three loops fill it, and it is only read
        ' after them, so grid columns are built once every table has been scanned rather than
        ' interleaved with the free controls.
        Dim tablaOrden As New DataTable(Global.y.a(183046778))
        Dim colCombo, colTexto, colGridCombo As CLS_TextBoxColumn
        Dim filaNombre, filaOrden As DataRow
        Dim filasDef As DataRow()
        Dim filasOrden As DataRow()
        Dim i As Integer

        Try
            ' The Integer columns receive the definition's tab-index value and its data ID. The
            ' String column receives a tag naming the source table, and the final loop uses that
            ' tag to decide which table to re-read the full definition from.
            tablaOrden.Columns.Add(Global.y.a(183052026), GetType(Integer))
            tablaOrden.Columns.Add(Global.y.a(183408905), GetType(String))
            tablaOrden.Columns.Add(Global.y.a(183046727), GetType(Integer))


            ' The Count check only skips empty tables; a table missing from DsFormulario would
            ' throw, and the Catch at the end would report it.
            If Me.DsFormulario.Tables(Global.y.a(183421528)).Rows.Count <> 0 Then
                For Each fila In DsFormulario.Tables(Global.y.a(183421528)).Rows
                    For Each columna In DsFormulario.Tables(Global.y.a(183421528)).Columns
                        ' DBNull cells are overwritten in the DataSet row itself, with an empty
                        ' string or zero depending on a type comparison. The later direct
                        ' assignments and ToString calls rely on this, and the change remains in
                        ' DsFormulario after the method returns.
                        If fila(columna).Equals(DBNull.Value) Then
                            If fila(columna).GetType().Equals(Type.GetType(Global.y.a(183286743))) Then
                                fila(columna) = String.Empty
                            Else
                                fila(columna) = 0
                            End If
                        End If
                    Next

                    ' This field, compared with a fixed string, decides placement. A match
                    ' produces a free control on a tab page; anything else is queued as a grid
                    ' column. The test here is a late-bound Object-to-String equality, unlike the
                    ' trimmed, case-insensitive test used for the third table.
                    If fila(Global.y.a(183046737)) = Global.y.a(183307476) Then
                        ' campo.ID counts only free controls, whereas idMaximo takes the shared
                        ' counter that grid columns also advance.
                        campo = New CLS_Controles(ContextoSesion)
                        campo.ID = ContadorControles
                        campo.idMaximo = ContadorIds
                        ' Type codes 1, 2 and 3 map to distinct tags, and every other value, such
                        ' as 0, falls to the default tag. That default is the same tag queued for
                        ' this table's grid rows, and the final loop matches on it.
                        Select Case CInt(fila(Global.y.a(183046816)))
                            Case 1
                                campo.TipoCampo = Global.y.a(183252574)
                            Case 2
                                campo.TipoCampo = Global.y.a(183282273)
                            Case 3
                                campo.TipoCampo = Global.y.a(183282291)
                            Case Else
                                campo.TipoCampo = Global.y.a(183282184)
                        End Select

                        ' Values passed through ToString.Trim lose their padding. Fields assigned
                        ' without it keep the raw cell value and depend on implicit conversion to
                        ' the property's type, which throws on values that cannot convert.
                        campo.Descripcion = fila(Global.y.a(183046828)).ToString.Trim
                        campo.Obligatorio = fila(Global.y.a(183046847))
                        campo.Configuracion = fila(Global.y.a(183046792))
                        campo.Campo_Padre = fila(Global.y.a(183046805)).ToString.Trim
                        campo.Campo_Filtro = fila(Global.y.a(183046885)).ToString.Trim
                        campo.Tabla_BNG = fila(Global.y.a(183046906))
                        campo.Nombre_Campo_BNG = fila(Global.y.a(183046852)).ToString.Trim
                        campo.Es_Campo_Llave_BNG = fila(Global.y.a(183000187))
                        campo.ID_Plantilla = fila(Global.y.a(183046874))
                        campo.Oculto = fila(Global.y.a(183046954))
                        campo.ActualizaChecka = fila(Global.y.a(183046967)).ToString.Trim
                        campo.SoloLectura = fila(Global.y.a(183046921))
                        campo.Longitud = fila(Global.y.a(183046943))
                        campo.Width = fila(Global.y.a(183047022))

                        campo.TabIndex = fila(Global.y.a(183047034))
                        campo.ID_Datos = fila(Global.y.a(183046980))
                        campo.Duplicado = fila(Global.y.a(183046996))
                        campo.Multiple = fila(Global.y.a(182993409))
                        campo.esCampoBase = fila(Global.y.a(183047072))
                        campo.Relacional = fila(Global.y.a(183047090))
                        campo.Nombre = fila(Global.y.a(183451185)).ToString.Trim
                        ' Every created field, whether free or grid-bound, adds its trimmed name
                        ' to TablaNombresCampos. Only the name column of the new row is filled.
                        filaNombre = Me.TablaNombresCampos.NewRow()
                        filaNombre(Global.y.a(183451185)) = Trim(fila(Global.y.a(183451185))).ToString.Trim
                        Me.TablaNombresCampos.Rows.Add(filaNombre)
                        campo.Documentacion = fila(Global.y.a(183047100)).ToString.Trim
                        campo.ValidacionEspecial = fila(Global.y.a(183047056)).ToString.Trim
                        campo.FuncionEspecial = fila(Global.y.a(183047140)).ToString.Trim
                        campo.FuncionAutomatica = fila(Global.y.a(183047157)).ToString.Trim
                        campo.DefValue = fila(Global.y.a(183047117)).ToString.Trim
                        ' When the cell is DBNull, HourType is left unassigned and keeps whatever
                        ' value the new control already holds.
                        If Not IsDBNull(fila(Global.y.a(183047132))) Then
                            campo.HourType = fila(Global.y.a(183047132))
                        End If
                        ' IIf evaluates both of its arguments before choosing, so the cell is read
                        ' twice; a DBNull value yields 0.
                        campo.Multilinea = IIf(Not IsDBNull(fila(Global.y.a(183046191))), fila(Global.y.a(183046191)), 0)

                        ' CType to Integer throws on a value that cannot be converted, and that
                        ' ends the whole build in the Catch below.
                        campo.FieldIsEmail = CType(fila(Global.y.a(183046204)), Integer)
                        ' posicion is a Point structure reused across iterations. Both X and Y are
                        ' overwritten for every placed row, so no coordinate carries over from the
                        ' previous field.
                        posicion.X = fila(Global.y.a(183046161))
                        posicion.Y = fila(Global.y.a(183046243))
                        If Not IsDBNull(fila(Global.y.a(183456782))) Then
                            ' The stored number is cast directly to the eVariable enumeration, and
                            ' VB does not check that the number is a defined member.
                            campo.EnvironmentVariable = CType(fila(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                        End If
                        campo.DisplayFormat = fila(Global.y.a(183046253)).ToString.Trim
                        campo.FunctionInParameters = fila(Global.y.a(183046209)).ToString.Trim
                        campo.FunctionOutParameters = fila(Global.y.a(183046236)).ToString.Trim

                        '-----------------------------------------------------

                        AddHandler campo.Mi_DobleClick, AddressOf Me.MuestraPropiedades
                        ' Free controls route their double-click, delete and base-field events to
                        ' form handlers. Grid columns in the final loop wire only their delete
                        ' event, and to a different handler.
                        AddHandler campo.BorrarClick, AddressOf Me.BorrarCampoTab
                        AddHandler campo.SetCampoBase, AddressOf Me.SentFromCTRLCOMPELEMENTOSENTIDADES
                        ' The page index defaults to 0, the first tab page, when the cell is
                        ' DBNull.
                        Dim pagina As Integer = 0
                        If Not IsDBNull(fila(Global.y.a(183046328))) Then
                            pagina = fila(Global.y.a(183046328))
                        End If
                        ' A page index at or beyond the page count skips addControl, so the
                        ' control is built and wired but not added. For example, with three pages,
                        ' index 3 is skipped. The counters below still advance, so a skipped field
                        ' still consumes its ID.
                        If (Me.TabControl1.TabPages.Count > pagina) Then campo.addControl(Me.TabControl1.TabPages(pagina), posicion)

                        ContadorControles += 1
                        ContadorIds += 1
                    Else
                        'GRID
                        filaOrden = tablaOrden.NewRow()
                        ' Grid rows only record how to find their definition later: the tab index,
                        ' this table's tag and the data ID from the same column the free control
                        ' would use as ID_Datos.
                        filaOrden(Global.y.a(183052026)) = fila(Global.y.a(183047034))
                        filaOrden(Global.y.a(183408905)) = Global.y.a(183282184)
                        filaOrden(Global.y.a(183046727)) = fila(Global.y.a(183046980))
                        tablaOrden.Rows.Add(filaOrden)
                    End If
                Next
            End If

            ' The second definition table follows the same pattern, except that every free control
            ' gets one fixed type tag. Its properties come from a partly different set of columns,
            ' and it adds Password, TablaPassword and WebService.
            If Me.DsFormulario.Tables(Global.y.a(183053644)).Rows.Count <> 0 Then
                For Each fila In Me.DsFormulario.Tables(Global.y.a(183053644)).Rows
                    For Each columna In DsFormulario.Tables(Global.y.a(183053644)).Columns
                        If fila(columna).Equals(DBNull.Value) Then
                            If fila(columna).GetType().Equals(Type.GetType(Global.y.a(183286743))) Then
                                fila(columna) = String.Empty
                            Else
                                fila(columna) = 0
                            End If
                        End If
                    Next

                    If fila(Global.y.a(183046737)) = Global.y.a(183307476) Then
                        campo = New CLS_Controles(ContextoSesion)
                        campo.ID = ContadorControles
                        campo.idMaximo = ContadorIds
                        campo.TipoCampo = Global.y.a(183270878)
                        ' Description is read through CallByName, a late-bound property get
                        ' performed by name on the cell's value, and then converted to String. It
                        ' throws if the value has no such property.
                        campo.Descripcion = CStr(CallByName(fila(Global.y.a(183294979)), Global.y.a(183241203), CallType.Get))
                        campo.Obligatorio = fila(Global.y.a(183046281))
                        campo.Configuracion = fila(Global.y.a(183046299))
                        ' Unlike the first table, the parent, filter and BNG name fields here are
                        ' assigned without Trim, so any padding in the data is kept.
                        campo.Campo_Padre = fila(Global.y.a(183046805))
                        campo.Campo_Filtro = fila(Global.y.a(183046885))
                        campo.Tabla_BNG = fila(Global.y.a(183046906))
                        campo.Nombre_Campo_BNG = fila(Global.y.a(183046852))
                        campo.Es_Campo_Llave_BNG = fila(Global.y.a(183000187))
                        campo.ID_Plantilla = fila(Global.y.a(183046874))
                        campo.Oculto = fila(Global.y.a(183046954))
                        campo.ActualizaChecka = fila(Global.y.a(183046967)).ToString.Trim
                        campo.SoloLectura = fila(Global.y.a(183046921))
                        campo.TabIndex = fila(Global.y.a(183047034))
                        campo.Password = fila(Global.y.a(183046373))
                        campo.TablaPassword = fila(Global.y.a(183046388))
                        ' ID_Datos comes from this table's own ID column, and the grid branch
                        ' below queues the same column. This lets the final Select find the row
                        ' again.
                        campo.ID_Datos = fila(Global.y.a(183046346))
                        campo.WebService = fila(Global.y.a(183046357))

                        campo.Duplicado = fila(Global.y.a(183046996))
                        campo.esCampoBase = fila(Global.y.a(183047072))
                        campo.Relacional = fila(Global.y.a(183047090))
                        campo.Nombre = fila(Global.y.a(183451185)).ToString.Trim
                        filaNombre = Me.TablaNombresCampos.NewRow()
                        filaNombre(Global.y.a(183451185)) = Trim(fila(Global.y.a(183451185))).ToString.Trim
                        Me.TablaNombresCampos.Rows.Add(filaNombre)
                        campo.Documentacion = fila(Global.y.a(183047100)).ToString.Trim
                        campo.DefValue = fila(Global.y.a(183047117)).ToString.Trim
                        campo.ValidacionEspecial = fila(Global.y.a(183047056)).ToString.Trim
                        campo.FuncionEspecial = fila(Global.y.a(183047140)).ToString.Trim
                        campo.FuncionAutomatica = fila(Global.y.a(183047157)).ToString.Trim


                        If Not IsDBNull(fila(Global.y.a(183456782))) Then
                            campo.EnvironmentVariable = CType(fila(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                        End If
                        campo.DisplayFormat = fila(Global.y.a(183046253)).ToString.Trim
                        campo.FunctionInParameters = fila(Global.y.a(183046209)).ToString.Trim
                        campo.FunctionOutParameters = fila(Global.y.a(183046236)).ToString.Trim

                        posicion.X = fila(Global.y.a(183046161))
                        posicion.Y = fila(Global.y.a(183046243))

                        AddHandler campo.Mi_DobleClick, AddressOf Me.MuestraPropiedades
                        AddHandler campo.BorrarClick, AddressOf Me.BorrarCampoTab
                        AddHandler campo.SetCampoBase, AddressOf Me.SentFromCTRLCOMPELEMENTOSENTIDADES
                        Dim pagina As Integer = 0
                        If Not IsDBNull(fila(Global.y.a(183046328))) Then
                            pagina = fila(Global.y.a(183046328))
                        End If
                        If (Me.TabControl1.TabPages.Count > pagina) Then campo.addControl(Me.TabControl1.TabPages(pagina), posicion)

                        ContadorControles += 1
                        ContadorIds += 1
                    Else
                        'GRID
                        filaOrden = tablaOrden.NewRow()
                        filaOrden(Global.y.a(183052026)) = fila(Global.y.a(183047034))
                        ' The fixed tag stored here must equal the one tested in the second branch
                        ' of the final loop; otherwise this queued row would match no branch and
                        ' produce no column.
                        filaOrden(Global.y.a(183408905)) = Global.y.a(183270878)
                        filaOrden(Global.y.a(183046727)) = fila(Global.y.a(183046346))
                        tablaOrden.Rows.Add(filaOrden)
                    End If
                Next
            End If

            ' In the third table, free controls also advance ContadorCombos, and the placement
            ' test trims the value and compares it without regard to case.
            If DsFormulario.Tables(Global.y.a(183053657)).Rows.Count <> 0 Then
                For Each fila In Me.DsFormulario.Tables(Global.y.a(183053657)).Rows
                    For Each columna In DsFormulario.Tables(Global.y.a(183053657)).Columns
                        If fila(columna).Equals(DBNull.Value) Then
                            If fila(columna).GetType().Equals(Type.GetType(Global.y.a(183286743))) Then
                                fila(columna) = String.Empty
                            Else
                                fila(columna) = 0
                            End If
                        End If
                    Next

                    '-------------
                    If String.Compare(fila(Global.y.a(183046737)).ToString.Trim, Global.y.a(183307476), True) = 0 Then
                        campo = New CLS_Controles(ContextoSesion)
                        campo.ID = ContadorControles
                        campo.idMaximo = ContadorIds
                        campo.TipoCampo = Global.y.a(183282196)
                        campo.Descripcion = CStr(CallByName(fila(Global.y.a(183046442)), Global.y.a(183241203), CallType.Get))
                        campo.Obligatorio = fila(Global.y.a(183046453))
                        campo.Configuracion = fila(Global.y.a(183046401))
                        campo.Campo_Padre = fila(Global.y.a(183046805))
                        campo.Campo_Filtro = fila(Global.y.a(183046885))
                        campo.Tabla_BNG = fila(Global.y.a(183046906))
                        campo.Nombre_Campo_BNG = fila(Global.y.a(183046852))
                        campo.Es_Campo_Llave_BNG = fila(Global.y.a(183000187))
                        campo.ID_Plantilla = fila(Global.y.a(183046874))
                        campo.Oculto = fila(Global.y.a(183046954))
                        campo.ActualizaChecka = fila(Global.y.a(183046967)).ToString.Trim
                        campo.SoloLectura = fila(Global.y.a(183046921))

                        campo.Duplicado = fila(Global.y.a(183046996))
                        campo.Width = fila(Global.y.a(183047022))
                        campo.TabIndex = fila(Global.y.a(183047034))
                        ' Validacion, Formula, OrdenCalculo and Letra are set only for this
                        ' table's fields, both as free controls and as grid columns.
                        campo.Validacion = fila(Global.y.a(183046413))
                        campo.ID_Datos = fila(Global.y.a(183046430))
                        campo.Formula = fila(Global.y.a(183046507))
                        campo.OrdenCalculo = fila(Global.y.a(183046517))
                        campo.Letra = fila(Global.y.a(183046472))
                        campo.esCampoBase = fila(Global.y.a(183047072))
                        campo.Relacional = fila(Global.y.a(183047090))
                        campo.Nombre = fila(Global.y.a(183451185)).ToString.Trim
                        filaNombre = Me.TablaNombresCampos.NewRow()
                        filaNombre(Global.y.a(183451185)) = fila(Global.y.a(183451185)).ToString.Trim
                        Me.TablaNombresCampos.Rows.Add(filaNombre)
                        campo.Documentacion = fila(Global.y.a(183047100)).ToString.Trim
                        campo.ValidacionEspecial = fila(Global.y.a(183047056)).ToString.Trim
                        campo.FuncionEspecial = fila(Global.y.a(183047140)).ToString.Trim
                        campo.FuncionAutomatica = fila(Global.y.a(183047157)).ToString.Trim


                        ' LinkToBook is assigned only when the cell holds a value; otherwise the
                        ' control keeps its existing value.
                        If Not IsDBNull(fila(Global.y.a(183046484))) Then

                            campo.LinkToBook = fila(Global.y.a(183046484))

                        End If
                        ' UseColor is read only if the column exists in this table's schema, so
                        ' definition data without that column still loads. The grid branch for
                        ' this table repeats the same guard.
                        If Me.DsFormulario.Tables(Global.y.a(183053657)).Columns.Contains(Global.y.a(183046567)) Then
                            If Not IsDBNull(fila(Global.y.a(183046567))) Then
                                campo.UseColor = fila(Global.y.a(183046567))
                            End If
                        End If
                        ' LinkaVista has no DBNull check and relies on the normalization done at
                        ' the top of the row.
                        campo.LinkaVista = fila(Global.y.a(183046582))
                        campo.DefValue = fila(Global.y.a(183047117)).ToString.Trim
                        If Not IsDBNull(fila(Global.y.a(183456782))) Then
                            campo.EnvironmentVariable = CType(fila(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                        End If
                        campo.DisplayFormat = fila(Global.y.a(183046253)).ToString.Trim
                        campo.FunctionInParameters = fila(Global.y.a(183046209)).ToString.Trim
                        campo.FunctionOutParameters = fila(Global.y.a(183046236)).ToString.Trim


                        posicion.X = fila(Global.y.a(183046161))
                        posicion.Y = fila(Global.y.a(183046243))

                        AddHandler campo.Mi_DobleClick, AddressOf Me.MuestraPropiedades
                        AddHandler campo.BorrarClick, AddressOf Me.BorrarCampoTab
                        AddHandler campo.SetCampoBase, AddressOf Me.SentFromCTRLCOMPELEMENTOSENTIDADES
                        Dim pagina As Integer = 0
                        If Not IsDBNull(fila(Global.y.a(183046328))) Then
                            pagina = fila(Global.y.a(183046328))
                        End If
                        If (Me.TabControl1.TabPages.Count > pagina) Then campo.addControl(Me.TabControl1.TabPages(pagina), posicion)

                        ContadorControles += 1
                        ' ContadorCombos counts only items from the third table, across both its
                        ' free controls and its grid columns.
                        ContadorCombos += 1
                        ContadorIds += 1
                    Else
                        'GRID
                        filaOrden = tablaOrden.NewRow()
                        filaOrden(Global.y.a(183052026)) = fila(Global.y.a(183047034))
                        filaOrden(Global.y.a(183408905)) = Global.y.a(183282196)
                        filaOrden(Global.y.a(183046727)) = fila(Global.y.a(183046430))
                        tablaOrden.Rows.Add(filaOrden)
                    End If
                Next
            End If

            ' The queued rows are fetched with a filter expression. The order of the returned
            ' array is the order in which columns are appended to TableStyle1, and so the order of
            ' columns in DataGrid1.
            filasOrden = tablaOrden.Select(Global.y.a(183046534))
            For i = 0 To filasOrden.Length - 1
                ' The tag written by the three loops selects the source table. A tag matching none
                ' of the three branches produces nothing and advances no counter.
                If filasOrden(i)(Global.y.a(183408905)) = Global.y.a(183282184) Then
                    ' The filter is a fixed prefix concatenated with the queued data ID; a queued
                    ' ID of 42, for instance, appends "42". filasDef(0) assumes at least one
                    ' match. An empty result throws IndexOutOfRangeException, which the Catch
                    ' reports, and the remaining columns are not built.
                    filasDef = DsFormulario.Tables(Global.y.a(183421528)).Select(Global.y.a(183050398) & filasOrden(i)(Global.y.a(183046727)))
                    ' TablaDatos gets one column per grid column, named by the column counter as
                    ' text: the first is "0" and the second "1". This matches the ID set on the
                    ' style just after.
                    TablaDatos.Columns.Add(CStr(ContadorColumnas))
                    colTexto = New CLS_TextBoxColumn(ContextoSesion)
                    colTexto.ID = ContadorColumnas
                    colTexto.idMaximo = ContadorIds

                    ' This uses the same type-code mapping as the first table's loop, written as
                    ' an If chain that may read the cell up to three times.
                    If filasDef(0)(Global.y.a(183046816)) = 1 Then
                        colTexto.TipoCampo = Global.y.a(183252574)
                    ElseIf filasDef(0)(Global.y.a(183046816)) = 2 Then
                        colTexto.TipoCampo = Global.y.a(183282273)
                    ElseIf filasDef(0)(Global.y.a(183046816)) = 3 Then
                        colTexto.TipoCampo = Global.y.a(183282291)
                    Else
                        colTexto.TipoCampo = Global.y.a(183282184)
                    End If

                    colTexto.Descripcion = CStr(CallByName(filasDef(0)(Global.y.a(183046828)), Global.y.a(183241203), CallType.Get))
                    colTexto.Obligatorio = filasDef(0)(Global.y.a(183046847))
                    colTexto.Configuracion = filasDef(0)(Global.y.a(183046792))
                    colTexto.Campo_Padre = filasDef(0)(Global.y.a(183046805))
                    colTexto.Campo_Filtro = filasDef(0)(Global.y.a(183046885))
                    colTexto.Tabla_BNG = filasDef(0)(Global.y.a(183046906))
                    colTexto.Nombre_Campo_BNG = filasDef(0)(Global.y.a(183046852))
                    colTexto.Es_Campo_Llave_BNG = filasDef(0)(Global.y.a(183000187))
                    colTexto.ID_Plantilla = filasDef(0)(Global.y.a(183046874))
                    colTexto.Oculto = filasDef(0)(Global.y.a(183046954))

                    colTexto.SoloLectura = filasDef(0)(Global.y.a(183046921))
                    colTexto.Longitud = filasDef(0)(Global.y.a(183046943))
                    colTexto.Width = filasDef(0)(Global.y.a(183047022))

                    colTexto.TabIndex = filasDef(0)(Global.y.a(183047034))
                    colTexto.ID_Datos = filasDef(0)(Global.y.a(183046980))
                    ' NombreColumna is set only on grid columns, never on free controls.
                    colTexto.NombreColumna = filasDef(0)(Global.y.a(183046551))
                    colTexto.Duplicado = filasDef(0)(Global.y.a(183046996))
                    colTexto.Multiple = filasDef(0)(Global.y.a(182993409))
                    colTexto.Relacional = filasDef(0)(Global.y.a(183047090))
                    colTexto.Nombre = filasDef(0)(Global.y.a(183451185)).ToString.Trim
                    filaNombre = Me.TablaNombresCampos.NewRow()
                    filaNombre(Global.y.a(183451185)) = filasDef(0)(Global.y.a(183451185)).ToString.Trim
                    Me.TablaNombresCampos.Rows.Add(filaNombre)
                    colTexto.Documentacion = filasDef(0)(Global.y.a(183047100)).ToString.Trim
                    colTexto.ValidacionEspecial = filasDef(0)(Global.y.a(183047056)).ToString.Trim
                    colTexto.FuncionEspecial = filasDef(0)(Global.y.a(183047140)).ToString.Trim
                    colTexto.FuncionAutomatica = filasDef(0)(Global.y.a(183047157)).ToString.Trim
                    colTexto.DefValue = filasDef(0)(Global.y.a(183047117)).ToString.Trim
                    If Not IsDBNull(filasDef(0)(Global.y.a(183047132))) Then
                        colTexto.HourType = filasDef(0)(Global.y.a(183047132))
                    End If
                    If Not IsDBNull(filasDef(0)(Global.y.a(183456782))) Then
                        colTexto.EnvironmentVariable = CType(filasDef(0)(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                    End If
                    colTexto.DisplayFormat = filasDef(0)(Global.y.a(183046253)).ToString.Trim
                    colTexto.FunctionInParameters = filasDef(0)(Global.y.a(183046209)).ToString.Trim
                    colTexto.FunctionOutParameters = filasDef(0)(Global.y.a(183046236)).ToString.Trim


                    ' Grid columns route their delete event to TabWork_ControlRemoved instead of
                    ' BorrarCampoTab, and get no double-click or base-field handlers.
                    AddHandler colTexto.BorrarClick, AddressOf Me.TabWork_ControlRemoved
                    colTexto.addColumn(Me.DataGrid1, Me.TabControl1)

                    ' Every column style goes into the single shared TableStyle1, so grid column
                    ' order follows the order of this loop.
                    TableStyle1.GridColumnStyles.Add(colTexto)

                    ' Clearing the collection and then adding TableStyle1 leaves DataGrid1 with
                    ' exactly that one style. Doing it inside the loop repeats the same end state
                    ' once per column.
                    DataGrid1.TableStyles.Clear()
                    DataGrid1.TableStyles.Add(TableStyle1)

                    ' ContadorColumnas and ContadorIds advance together. The next column's ID and
                    ' its TablaDatos column name move to the next number, and idMaximo moves with
                    ' them.
                    ContadorColumnas += 1
                    ContadorIds += 1
                ElseIf filasOrden(i)(Global.y.a(183408905)) = Global.y.a(183270878) Then
                    ' The second table's queued rows are re-read by the ID column that the second
                    ' loop queued. The properties mirror the free controls from that table, plus
                    ' NombreColumna.
                    filasDef = DsFormulario.Tables(Global.y.a(183053644)).Select(Global.y.a(183050492) & filasOrden(i)(Global.y.a(183046727)))
                    TablaDatos.Columns.Add(CStr(ContadorColumnas))
                    colGridCombo = New CLS_TextBoxColumn(ContextoSesion)
                    colGridCombo.ID = ContadorColumnas
                    colGridCombo.idMaximo = ContadorIds
                    colGridCombo.TipoCampo = Global.y.a(183270878)
                    colGridCombo.Descripcion = CStr(CallByName(filasDef(0)(Global.y.a(183294979)), Global.y.a(183241203), CallType.Get))
                    colGridCombo.Obligatorio = filasDef(0)(Global.y.a(183046281))
                    colGridCombo.Configuracion = filasDef(0)(Global.y.a(183046299))
                    colGridCombo.Campo_Padre = filasDef(0)(Global.y.a(183046805))
                    colGridCombo.Campo_Filtro = filasDef(0)(Global.y.a(183046885))
                    colGridCombo.Tabla_BNG = filasDef(0)(Global.y.a(183046906))
                    colGridCombo.Nombre_Campo_BNG = filasDef(0)(Global.y.a(183046852))
                    colGridCombo.Es_Campo_Llave_BNG = filasDef(0)(Global.y.a(183000187))
                    colGridCombo.ID_Plantilla = filasDef(0)(Global.y.a(183046874))
                    colGridCombo.Oculto = filasDef(0)(Global.y.a(183046954))
                    colGridCombo.SoloLectura = filasDef(0)(Global.y.a(183046921))
                    colGridCombo.TabIndex = filasDef(0)(Global.y.a(183047034))
                    colGridCombo.Password = filasDef(0)(Global.y.a(183046373))
                    colGridCombo.TablaPassword = filasDef(0)(Global.y.a(183046388))
                    colGridCombo.ID_Datos = filasDef(0)(Global.y.a(183046346))
                    colGridCombo.NombreColumna = filasDef(0)(Global.y.a(183046551))
                    colGridCombo.WebService = filasDef(0)(Global.y.a(183046357))
                    colGridCombo.Duplicado = filasDef(0)(Global.y.a(183046996))
                    colGridCombo.Relacional = filasDef(0)(Global.y.a(183047090))
                    ' In this branch, Nombre, Documentacion and the special-function fields take
                    ' the raw cell values without ToString.Trim, unlike the text-column branch.
                    ' Only the copy written to TablaNombresCampos is trimmed.
                    colGridCombo.Nombre = filasDef(0)(Global.y.a(183451185))
                    filaNombre = Me.TablaNombresCampos.NewRow()
                    filaNombre(Global.y.a(183451185)) = Trim(filasDef(0)(Global.y.a(183451185)))
                    Me.TablaNombresCampos.Rows.Add(filaNombre)
                    colGridCombo.Documentacion = filasDef(0)(Global.y.a(183047100))
                    colGridCombo.ValidacionEspecial = filasDef(0)(Global.y.a(183047056))
                    colGridCombo.FuncionEspecial = filasDef(0)(Global.y.a(183047140))
                    colGridCombo.FuncionAutomatica = filasDef(0)(Global.y.a(183047157))
                    colGridCombo.DefValue = filasDef(0)(Global.y.a(183047117)).ToString.Trim
                    If Not IsDBNull(filasDef(0)(Global.y.a(183456782))) Then
                        colGridCombo.EnvironmentVariable = CType(filasDef(0)(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                    End If
                    colGridCombo.DisplayFormat = filasDef(0)(Global.y.a(183046253)).ToString.Trim
                    colGridCombo.FunctionInParameters = filasDef(0)(Global.y.a(183046209)).ToString.Trim
                    colGridCombo.FunctionOutParameters = filasDef(0)(Global.y.a(183046236)).ToString.Trim

                    AddHandler colGridCombo.BorrarClick, AddressOf Me.TabWork_ControlRemoved
                    colGridCombo.addColumn(Me.DataGrid1, Me.TabControl1)

                    TableStyle1.GridColumnStyles.Add(colGridCombo)

                    DataGrid1.TableStyles.Clear()
                    DataGrid1.TableStyles.Add(TableStyle1)

                    ContadorColumnas += 1
                    ContadorIds += 1
                ElseIf filasOrden(i)(Global.y.a(183408905)) = Global.y.a(183282196) Then
                    ' The third table's queued rows are re-read here. This is the only grid branch
                    ' that also advances ContadorCombos and sets the formula-related properties.
                    filasDef = DsFormulario.Tables(Global.y.a(183053657)).Select(Global.y.a(183050450) & filasOrden(i)(Global.y.a(183046727)))
                    TablaDatos.Columns.Add(CStr(ContadorColumnas))
                    colCombo = New CLS_TextBoxColumn(ContextoSesion)
                    colCombo.ID = ContadorColumnas
                    colCombo.idMaximo = ContadorIds
                    colCombo.TipoCampo = Global.y.a(183282196)
                    colCombo.Descripcion = CStr(CallByName(filasDef(0)(Global.y.a(183046442)), Global.y.a(183241203), CallType.Get))
                    colCombo.Obligatorio = filasDef(0)(Global.y.a(183046453))
                    colCombo.Configuracion = filasDef(0)(Global.y.a(183046401))
                    colCombo.Campo_Padre = filasDef(0)(Global.y.a(183046805))
                    colCombo.Campo_Filtro = filasDef(0)(Global.y.a(183046885))
                    colCombo.Tabla_BNG = filasDef(0)(Global.y.a(183046906))
                    colCombo.Nombre_Campo_BNG = filasDef(0)(Global.y.a(183046852))
                    colCombo.Es_Campo_Llave_BNG = filasDef(0)(Global.y.a(183000187))
                    colCombo.ID_Plantilla = filasDef(0)(Global.y.a(183046874))
                    colCombo.Oculto = filasDef(0)(Global.y.a(183046954))
                    colCombo.SoloLectura = filasDef(0)(Global.y.a(183046921))

                    colCombo.Duplicado = filasDef(0)(Global.y.a(183046996))

                    colCombo.TabIndex = filasDef(0)(Global.y.a(183047034))
                    colCombo.Validacion = filasDef(0)(Global.y.a(183046413))
                    colCombo.ID_Datos = filasDef(0)(Global.y.a(183046430))
                    colCombo.NombreColumna = filasDef(0)(Global.y.a(183046551))
                    colCombo.Formula = filasDef(0)(Global.y.a(183046507))
                    colCombo.OrdenCalculo = filasDef(0)(Global.y.a(183046517))
                    colCombo.Letra = filasDef(0)(Global.y.a(183046472))
                    colCombo.Relacional = filasDef(0)(Global.y.a(183047090))
                    colCombo.Nombre = filasDef(0)(Global.y.a(183451185))
                    filaNombre = Me.TablaNombresCampos.NewRow()
                    filaNombre(Global.y.a(183451185)) = Trim(filasDef(0)(Global.y.a(183451185)))
                    Me.TablaNombresCampos.Rows.Add(filaNombre)
                    colCombo.Documentacion = filasDef(0)(Global.y.a(183047100))
                    colCombo.ValidacionEspecial = filasDef(0)(Global.y.a(183047056))
                    colCombo.FuncionEspecial = filasDef(0)(Global.y.a(183047140))
                    colCombo.FuncionAutomatica = filasDef(0)(Global.y.a(183047157))
                    If Not IsDBNull(filasDef(0)(Global.y.a(183046484))) Then
                        colCombo.LinkToBook = filasDef(0)(Global.y.a(183046484))
                    End If
                    ' This is the same schema guard as for the third table's free controls:
                    ' UseColor is assigned only when the column exists and the cell is not DBNull.
                    If DsFormulario.Tables(Global.y.a(183053657)).Columns.Contains(Global.y.a(183046567)) Then
                        If Not IsDBNull(filasDef(0)(Global.y.a(183046567))) Then
                            colCombo.UseColor = filasDef(0)(Global.y.a(183046567))
                        End If
                    End If
                    colCombo.LinkaVista = filasDef(0)(Global.y.a(183046582))
                    colCombo.DefValue = filasDef(0)(Global.y.a(183047117)).ToString.Trim
                    ' Totalizable is assigned only here, for grid columns from the third table,
                    ' and never for free controls.
                    colCombo.Totalizable = filasDef(0)(Global.y.a(183046625))
                    If Not IsDBNull(filasDef(0)(Global.y.a(183456782))) Then
                        colCombo.EnvironmentVariable = CType(filasDef(0)(Global.y.a(183456782)), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                    End If
                    colCombo.DisplayFormat = filasDef(0)(Global.y.a(183046253)).ToString.Trim
                    colCombo.FunctionInParameters = filasDef(0)(Global.y.a(183046209)).ToString.Trim
                    colCombo.FunctionOutParameters = filasDef(0)(Global.y.a(183046236)).ToString.Trim

                    AddHandler colCombo.BorrarClick, AddressOf Me.TabWork_ControlRemoved
                    colCombo.addColumn(Me.DataGrid1, Me.TabControl1)

                    TableStyle1.GridColumnStyles.Add(colCombo)

                    DataGrid1.TableStyles.Clear()
                    DataGrid1.TableStyles.Add(TableStyle1)

                    ContadorColumnas += 1
                    ' As with the free controls from this table, a grid column advances
                    ' ContadorCombos together with the other two counters.
                    ContadorCombos += 1
                    ContadorIds += 1
                End If
            Next

        Catch ex As Exception
            ' Any exception from either phase lands here. The failing method's name and the
            ' message are formatted into an error box, and nothing is rethrown. Controls and
            ' columns built before the failure stay on the form, and the function still returns 0.
            MessageBox.Show(String.Format(Global.y.a(183046647), ex.TargetSite.Name, ex.Message), Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Nothing
    End Function

#End Region
#End Region

    End Class
End Namespace
