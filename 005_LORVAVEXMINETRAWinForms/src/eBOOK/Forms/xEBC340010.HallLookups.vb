' Provides the lookup dialogs and cell checks for a grid-based form. Boards, board elements and
' control IDs are picked through Funciones.ayudaF4x_, and the chosen value is written both to the
' editor and to the focused grid row. The figure, table and equation handlers send key, button and
' open events to mostrarAyudaHall with 1, 2 or 3, matching columns N1, N2 and N3. Their validation
' handlers look up the focused cell's display text in dtQueryCampos and clear the cell when
' nothing matches. dtTableros, dtElementosTablero, campoElemento, tableroControl and dtQueryCampos
' must be set before these handlers run.
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA

Namespace eBook.Forms
Partial Public Class xEBC340010
    Inherits eBookGeneralRibbonForm

    Private RepositoryItemButtonEditAyuda As RepositoryItemButtonEdit
    ''' <summary>
    ''' dtTableros feeds the board lookup and needs a COD_TABLERO column; dtElementosTablero feeds
    ''' the element lookup and needs DESC_BARRAS plus the column named by campoElemento.
    ''' </summary>
    Private dtTableros As DataTable, dtElementosTablero As DataTable
#Region "Declaración de variables"
    '__________________________________________________
    '|nombre de campo fuente| Descripcion
    '| N1 | FIG (Hall de Figuras)
    '| N2 | TAB (Hall de Tablas)
    '| N3 | EQU (Hall de Ecuaciones)
    '__________________________________________________
    Private campoElemento As String

    ''' <summary>
    ''' Source of the control lookup rows (GetAyudaTableros) and of the configuration file used in
    ''' the duplicate check.
    ''' </summary>
    Private tableroControl As CLS_TABLEROCONTROL
    ''' <summary>
    ''' Must hold columns N1, N2 and N3, because validarValoresMigracion builds its filter column
    ''' name from the hall number.
    ''' </summary>
    Private dtQueryCampos As DataTable 'Tabla que contiene los query_campos 

    Private Delegate Sub InvocarDelegado()
#End Region
#Region "Declaración de funciones y subrutinas"
    ''' <summary>
    ''' editor is late-bound, so EditValue is resolved at run time. The current value seeds the
    ''' lookup, and a cancelled lookup returns Nothing and changes nothing.
    ''' </summary>
    Private Sub mostrarAyudaTableros(editor As Object)
        Try
            Dim r1 As DataRow
            r1 = Funciones.ayudaF4x_(dtTableros, editor.EditValue, "Listado de Halles de Tablas", "COD_TABLERO", "COD_TABLERO", "COD_TABLERO", "COD_TABLERO", _
                           String.Empty, String.Empty, String.Empty, String.Empty)
            If r1 IsNot Nothing Then
                editor.EditValue = r1("COD_TABLERO").ToString.Trim
                ' The value is also pushed straight into the focused row's colCodTablero, so the
                ' grid row holds it without waiting for the editor to commit.
                CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(colCodTablero, r1("COD_TABLERO").ToString.Trim)
            End If
        Catch ex As Exception
            ' Errors are shown with the failing method's name and are not rethrown, so the caller
            ' goes on as if no lookup happened.
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub mostrarAyudaElementos(editor As Object)
        Try
            ' The list opens only when elements exist and a key column has been chosen; either
            ' missing means an information message and no lookup.
            If dtElementosTablero.Rows.Count > 0 AndAlso campoElemento <> String.Empty Then
                Dim r As DataRow
                r = Funciones.ayudaF4x_(dtElementosTablero, editor.EditValue, "Listado de elementos del tablero: ", campoElemento, "DESC_BARRAS", _
                              String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If r IsNot Nothing Then
                    ' The editor gets the raw cell value, while the grid cell gets its string
                    ' form.
                    editor.EditValue = r(campoElemento.Trim)
                    CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(colElementoTablero, CStr(r(campoElemento.Trim).ToString))
                End If
            Else
                MessageBox.Show("Por favor agregue elementos en el HALL de TABLAS, antes de abrir el listado de lo contrario no será posible realizar ninguna consulta", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch eXE As Exception
            MessageBox.Show("Error en " & eXE.TargetSite.Name.Trim & vbCr & eXE.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub mostrarAyudaControles(editor As Object)
        Try
            Dim Ayudatable As DataTable = New DataTable("Control_Tableros")
            ' The new table created on the line above is replaced at once by whatever
            ' GetAyudaTableros returns; a Nothing or empty result leads to the warning branch.
            Ayudatable = tableroControl.GetAyudaTableros

            Dim r1 As DataRow
            'B - Se agrega la validación de existencia de filas en la tabla
            If Ayudatable IsNot Nothing AndAlso Ayudatable.Rows.Count > 0 Then
                r1 = Funciones.ayudaF4x_(Ayudatable, editor.EditValue, "Listado de Halles", "ID_CONTROL", "ID_CONTROL", _
                               String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If r1 IsNot Nothing Then
                    editor.EditValue = r1("ID_CONTROL").ToString.Trim
                    ' This writes into whichever column has focus, not a fixed one, so the handler
                    ' only works when attached to the column that should receive ID_CONTROL.
                    CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn, r1("ID_CONTROL").ToString.Trim)
                End If
            Else
                MessageBox.Show("No se puede abrir la ventana emergente de selección, si no se han creado elementos en la tabla asociada", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub validarTablerosDuplicados()  'Validación de tableros duplicados
        Dim dt As DataTable
        Dim dr As DataRow
        Dim ndr As String = String.Empty
        Try
            ' Fetches every board row registered with the same configuration file as the current
            ' board.
            dt = CLS_TABLEROCONTROL.FindbyConfigFile(tableroControl.ARCHIVOCONFIGURACION)
            If dt IsNot Nothing Then
                ' A single row is not a duplicate, so names are collected only when two or more
                ' rows exist.
                If dt.Rows.Count > 1 Then
                    For Each dr In dt.Rows
                        ' The separator is added only after the first entry. For rows with
                        ' FECHA_HORA values A, B and C, ndr builds up as "A", then "A, B", then
                        ' "A, B, C".
                        ndr = ndr & (IIf(ndr.Trim <> String.Empty, ", " & dr("FECHA_HORA").ToString.Trim, dr("FECHA_HORA").ToString.Trim))
                    Next
                End If
            End If

            ' ndr stays empty when there are no duplicates or the lookup returned Nothing, so no
            ' message appears.
            If ndr.Trim <> String.Empty Then
                MessageBox.Show("Existen los siguientes tableros duplicados: " & ndr, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#Region "Valores válidos para la migración de la anotación SubSistema"
#Region "Hall de figuras"
    Private Sub HallFiguras_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' Only F4 opens the lookup; every other key is left for the editor.
            If e.KeyCode = Keys.F4 Then
                mostrarAyudaHall(1)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub HallFiguras_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        mostrarAyudaHall(1)
    End Sub
    Private Sub HallFiguras_Abrir(sender As Object, e As EventArgs)
        mostrarAyudaHall(1)
    End Sub
    Private Sub HallFiguras_Validar(sender As Object, e As EventArgs)
        ' Reads the display text rather than the stored value, so the check runs against what the
        ' user sees in the cell.
        Dim v As String = CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellDisplayText(colHallFiguras)
        If String.IsNullOrEmpty(v) = False Then
            ' An unknown code is reported and then wiped from the cell, so an invalid figure code
            ' never stays in the row.
            If validarValoresMigracion(1, v) = False Then
                MessageBox.Show("El código" & v & "no existe o no se puede migrar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(colHallFiguras, String.Empty)
            End If
        End If
    End Sub
#End Region
#Region "Hall de tablas"
    Private Sub HallTablas_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                mostrarAyudaHall(2)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub HallTablas_Abrir(sender As Object, e As EventArgs)
        mostrarAyudaHall(2)
    End Sub
    ''' <summary>
    ''' The table hall is wired through Abrir and Seleccionar; both open the same lookup as F4.
    ''' </summary>
    Private Sub HallTablas_Seleccionar(sender As Object, e As EventArgs)
        mostrarAyudaHall(2)
    End Sub
    Private Sub HallTablas_Validar(sender As Object, e As EventArgs)
        Dim v As String = CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellDisplayText(colHallTablas)

        If String.IsNullOrEmpty(v) = False Then
            ' Same check as for figures, run against column N2.
            If validarValoresMigracion(2, v) = False Then
                MessageBox.Show("El código" & v & "no existe o no se puede migrar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(colHallTablas, String.Empty)
            End If
        End If
    End Sub
#End Region
#Region "Hall de ecuaciones"
    Private Sub HallEcuaciones_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                mostrarAyudaHall(3)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub HallEcuaciones_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        mostrarAyudaHall(3)
    End Sub
    Private Sub HallEcuaciones_Abrir(sender As Object, e As EventArgs)
        mostrarAyudaHall(3)
    End Sub
    Private Sub HallEcuaciones_Validar(sender As Object, e As EventArgs)
        Dim v As String = CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellDisplayText(colHallEcuaciones)

        If String.IsNullOrEmpty(v) = False Then
            ' Same check as for figures, run against column N3.
            If validarValoresMigracion(3, v) = False Then
                MessageBox.Show("El código" & v & "no existe o no se puede migrar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                CType(GridControl1.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(colHallEcuaciones, String.Empty)
            End If
        End If
    End Sub
#End Region
#Region "Function de validación de valores para la migración de la anotación subsistema"
    ''' <summary>
    ''' Returns True when at least one dtQueryCampos row has valor in column N plus the tablero
    ''' number.
    ''' </summary>
    Private Function validarValoresMigracion(tablero As Integer, valor As String) As Boolean
        Try
            ' Single quotes are doubled so the value stays inside the filter literal; tablero 2
            ' with O'Neil gives the filter N2='O''Neil'.
            Dim data() As DataRow = Me.dtQueryCampos.Select("N" & tablero & "='" & Replace(valor, "'", "''") & "'")
            If data IsNot Nothing Then
                If data.Length > 0 Then
                    Return True
                End If
            End If
            ' No match gives False. After an exception the message is shown and the function ends
            ' without a Return, so Visual Basic returns the Boolean default, False.
            Return False
        Catch ex As Exception
            MessageBox.Show("Error encontrado al buscar el anotación " + vbCr + ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function
#End Region
#End Region
#End Region
End Class
End Namespace
