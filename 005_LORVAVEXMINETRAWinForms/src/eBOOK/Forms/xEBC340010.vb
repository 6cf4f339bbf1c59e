Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Namespace eBook.Forms
    Partial Public Class xEBC340010
        Inherits eBookGeneralRibbonForm

        Friend WithEvents RepositoryItemButtonEdit1 As RepositoryItemButtonEdit
        Friend WithEvents GridColumn_PRIORIDAD As GridColumn
        Friend WithEvents ContextMenuStrip_EBC340010 As ContextMenuStrip
        Friend WithEvents BarButtonItem_EBC340010 As BarButtonItem
        Friend WithEvents GridColumnA As GridColumn
        Friend WithEvents GridColumnB As GridColumn
        Friend WithEvents GridColumnC As GridColumn
        Friend WithEvents RepositoryItemTableFind As RepositoryItemButtonEdit
        Private WithEvents SPLASHSCREENTABLAS As SplashScreenManager
        Private _idTablero As Integer
        Private _advancedMode As Boolean
        Private _tablaTableros As DataTable
        Private Flag As Boolean
        Private _tablaTablerosExistentes As DataTable
        Private _tablaTablerosExistentesCopia As DataTable
        Private _tablaTablerosAuxiliar As DataTable
        Private IsFrm_EBC340010Loaded As Boolean
        Private objTableroControl As CLS_TABLEROCONTROL
        Private objData As CLS_DATA
        Private intCurrentRecodID As Integer
        Private forMainExist As Boolean
        Private tablaDirecciones As DataTable

#Region "Methods"

#Region "Public Properties"

        ''' <summary>
        ''' Identificador del Tablero que se va a modificar
        ''' 
        ''' Clausulas:
        '''   set Modifica el valor del valor del identificador del tablero
        ''' </summary>
        ''' <value>Identificador del tablero será administrado. </value>
        ''' <remarks>Pre-condiciones (Qué se espera que el programador garantice para que la funcionalidad del procedimiento o función sea correcta)
        '''
        ''' Post-condiciones (Qué se espera que devuelva la función o el procedimiento cuando es llamado (dado) desde otro procedimiento o función).
        ''' </remarks>
        Public WriteOnly Property IdTablero As Integer
            Set(ByVal value As Integer)
                _idTablero = value
            End Set
        End Property

        ''' <summary>
        ''' Propósito General (Por qué y para qué existe la instrucción)
        ''' 
        ''' Clausulas:
        '''   get Clausulas de acceso.
        '''  
        '''   set Clausulas de modificación.
        ''' </summary>
        ''' <value>Identificador de valor Booleano </value>
        ''' <remarks>Pre-condiciones (Qué se espera que el programador garantice para que la funcionalidad del procedimiento o función sea correcta)
        '''
        ''' Post-condiciones (Qué se espera que devuelva la función o el procedimiento cuando es llamado (dado) desde otro procedimiento o función).
        ''' </remarks>
        Public Property AdvancedMode As Boolean
            Get
                Return _advancedMode
            End Get
            Set(ByVal value As Boolean)
                _advancedMode = value
            End Set
        End Property

#End Region

#Region "Private Functions and Procedure"

        ''' <summary>
        ''' Load general formularios
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks>
        '''Pre-condiciones (Qué se espera que el programador garantice para que la funcionalidad del procedimiento o función sea correcta)
        '''
        '''Post-condiciones (Qué se espera que devuelva la función o el procedimiento cuando es llamado (dado) desde otro procedimiento o función).
        ''' </remarks>
        Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs)

            Try

                ' The load runs only while Flag is set. Flag is cleared here and again in Finally,
                ' so a failed load is not retried on the next Load event.
                If Flag Then
                    FormNameBarStaticItem.Caption = Name
                    ' Finally enables the add button and the grid from this flag, whether or not
                    ' the steps below succeed.
                    IsFrm_EBC340010Loaded = True
                    Flag = False
                    ' The add button stays disabled while loading. Finally enables it again only
                    ' if the load started.
                    sbbtnAdd_EBC340010.Enabled = False
                    SPLASHSCREENTABLAS.ShowWaitForm()
                    ' Lets the wait form paint before the loading calls block the UI thread.
                    Application.DoEvents()

                    LimpiarDatosGrilla()
                    LoadData()
                    LimpiarGrillaConfiguracion()
                    LoadConfgFile()

                    ' The copy must be taken before the table is cleared and released below, or
                    ' the copy would be empty.
                    _tablaTablerosExistentesCopia = getCopyOfEntity(_tablaTablerosExistentes)

                    If Not _tablaTablerosExistentes Is Nothing Then
                        _tablaTablerosExistentes.Clear()
                        _tablaTablerosExistentes = Nothing
                    End If

                    Me.WindowState = FormWindowState.Maximized

                    LoadDataGridView()

                    prilazaBoxAllowZeroValue_EBC340010.Checked = objTableroControl.ALLOWZEROS



                    LoadDattoGrid()

                    Dim strBookCode As String = "DIRECCION_ITEM"
                    Dim objBook As New CLS_Book()
                    Dim objBookInfo As New CLS_BookInfo()
                    objBookInfo = objBook.GetBook(strBookCode)
                    ' ORDER BY 2 sorts on the second selected column. Only rows with HABILITADO =
                    ' 1 are loaded.
                    Dim query As String = "SELECT DIRECCION_NOMBRE, DIRECCION_NOMBRE,DESCRIPCION_ITEM FROM " & objBookInfo.HeaderTableName & " WHERE HABILITADO = 1 ORDER BY 2"


                    tablaDirecciones = SqlHelper.ExecuteDatatable(query, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                End If

            Catch ex As Exception
                MessageBox.Show(My.Resources.HLPMSG_LoadFuncionTitle & ex.TargetSite.Name.Trim() & My.Resources.HLPTAG_TwoDots & ex.Message, My.Resources.HLPLBL_Ternatelogan, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Flag = False
                ' The wait form is closed only if it is visible, because it is never shown when
                ' Flag is not set.
                If SPLASHSCREENTABLAS.IsSplashFormVisible Then SPLASHSCREENTABLAS.CloseWaitForm()
                Application.DoEvents()
                sbbtnAdd_EBC340010.Enabled = IsFrm_EBC340010Loaded
                GridControlData.Enabled = IsFrm_EBC340010Loaded
            End Try

        End Sub

        ''' <summary>
        ''' Eventos que se disparan cuando p
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BarButtonItem6_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            Dim intNumRegistros As Integer
            Dim intCont As Integer

            Dim msgRecordsAdded As String = String.Empty

            Try

                Me.Cursor = Cursors.WaitCursor
                Dim rows() As DataRow
                'Se obtiene el número de registros que tiene la tabla TB_TABLEROS
                rows = _tablaTableros.Select(String.Empty, CAMPOPRIORIDAD, DataViewRowState.CurrentRows)


                ' With no rows this bound is -1, so the loop does nothing.
                intNumRegistros = rows.Length - 1
                ' Realiza la actualización de nuevos ordenamientos en la base de datos.
                For intCont = 0 To intNumRegistros

                    ' Priorities are rewritten as 100, 200, 300 in the current sort order, so rows
                    ' sorted at 50, 120 and 299 are saved as 100, 200 and 300. The gaps leave room
                    ' for the copy and default-priority rules below.
                    rows(intCont)(CAMPOPRIORIDAD) = (intCont + 1) * 100

                Next intCont

                ' This must run after the renumbering so the new priorities are saved. Rows marked
                ' deleted in the grid are sent to the database here too. The CurrentRows filter
                ' above left them out of the renumbering.
                Call DirectCast(objData, CLS_SQL_DATA).DataAdapter.Update(_tablaTableros)

                ' The zero-values setting is saved after the grid rows, and separately from them.
                objTableroControl.update_AllowZeros(prilazaBoxAllowZeroValue_EBC340010.Checked)

                Dim tabla As DataTable = CLS_TABLEROCONTROL.FindbyConfigFile(objTableroControl.ARCHIVOCONFIGURACION)

                If (Not tabla Is Nothing AndAlso tabla.Rows.Count > 0) Then

                    For Each rowInsert As DataRow In tabla.Rows
                        ' Builds a comma-separated list of titles, with no leading comma: "A",
                        ' then "A, B".
                        msgRecordsAdded = msgRecordsAdded & IIf(msgRecordsAdded.Trim() <> String.Empty, ", " + rowInsert(CAMPO_TITULO_TABLERO).ToString().Trim(), rowInsert(CAMPO_TITULO_TABLERO).ToString().Trim())
                    Next
                End If

                ' The list of added dashboards is appended only when at least one title was found.
                ' Otherwise only the save confirmation is shown.
                MessageBox.Show(My.Resources.LBLMSG_SavedRecordSuccess_lbl & IIf(msgRecordsAdded.Trim() <> String.Empty, My.Resources.MSG_XEBC340010_RECORSADD + msgRecordsAdded, String.Empty), My.Resources.LBLMSG_EBOOKMANAGER, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The form closes after saving only when forMainExist is set. Otherwise it stays
                ' open for more edits.
                If (forMainExist) Then

                    Me.Dispose()

                End If

            Catch ex As Exception

                MessageBox.Show(My.Resources.HLPLBL_ErrorEn & ex.TargetSite.Name.Trim() & My.Resources.HLPTAG_TwoDots & ex.Message, My.Resources.HLPLBL_Ternatelogan, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                Me.Cursor = Cursors.Default
            End Try

        End Sub

        ''' <summary>
        ''' Evento que se dispara cuando se pierde el foco del objeto RepositoryTableFind
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTableFind_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub


        ''' <summary>
        ''' Eventos que se disparan cuando p
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTableFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        End Sub

        ''' <summary>
        ''' Muestra la tabla OLE.
        ''' </summary>
        ''' <param name="sender">Objeto Sender</param>
        ''' <param name="e">Objeto Event Argurments</param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

            showTableOLE(sender, e)


        End Sub

        ''' <summary>
        ''' Valida la tabla OLE al perder el foco.
        ''' </summary>
        ''' <param name="sender">Objeto Sender</param>
        ''' <param name="e">Objeto Event Argurments</param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit1_Leave(ByVal sender As Object, ByVal e As EventArgs)

            ValidarTablaOLE(sender, e)

        End Sub

        ''' <summary>
        ''' Evento que se dispara cada vez que se presiona una tecla dentro de RepositoryItemTableFind
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTableFind_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

            ValidarSoloNumeros(sender, e)

        End Sub

        ''' <summary>
        ''' Evento que se dispara cuando el campo recibe el foco.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

        ''' <summary>
        ''' Permite validar que solo se admitan números enteros.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

            ValidarTeclaCorrelativo(sender, e)

        End Sub

        ''' <summary>
        ''' Permite validar que solo se puedan ingresar valores enteros en el campo Correlativo.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

            ValidarSoloNumeros(sender, e)

        End Sub

        ''' <summary>
        ''' Permite validar que solo se puedan ingresar valores enteros en el campo Correlativo.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemTextEdit2_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

            RepositoryItemCorrelativo_Validated(sender, e)

        End Sub

        ''' <summary>
        ''' Actualiza el correlativo al perder el foco.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemCorrelativo_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

            ActualizarCorrelativo(sender)

        End Sub

        ''' <summary>
        ''' Actualiza el correlativo una vez validado.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RepositoryItemCorrelativo_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

            ActualizarCorrelativo(sender)

        End Sub

        ''' <summary>
        ''' Permite ingresar solo dígitos y teclas de control.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub SoloEnteros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

            ' Control characters are let through so Backspace still works. Any other non-digit is
            ' swallowed. Char.IsDigit also accepts Unicode decimal digits from other scripts.
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar)) Then
                e.Handled = True
            End If

        End Sub

        ''' <summary>
        ''' Permite pedir confirmación de borrado del registro elegido
        ''' </summary>
        ''' <param name="sender">Objeto sender</param>
        ''' <param name="e">Objeto e</param>
        ''' <remarks></remarks>
        Private Sub DeleteGRID_EBC340010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Try

                ' Deletion goes ahead only while the stored index is within the table's row count.
                If intCurrentRecodID < GridView2.DataSource.Table.Rows.Count Then

                    Try

                        ' The row is looked up through the view, so the index follows the grid's
                        ' current order.
                        Dim FocusRow As System.Data.DataRow = GridView2.DataSource.Item(intCurrentRecodID).Row

                        If MessageBox.Show(My.Resources.MSG_XEBC340010_ASK_DELETEITEM, My.Resources.LBLMSG_MINETRA, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            ' Delete on an existing row only marks it. The database row is removed
                            ' on the next save. A row added since loading is dropped from the
                            ' table at once.
                            FocusRow.Delete()
                        End If

                    Catch
                        Throw
                    End Try

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message, ex.Message)

            End Try

        End Sub

        ''' <summary>
        ''' Permite insertar en la grilla una copia del registro elegido con los datos de identificación en blanco
        ''' </summary>
        ''' <param name="sender">Objeto sender</param>
        ''' <param name="e">Objeto e</param>
        ''' <remarks></remarks>
        Private Sub CopyEBC340010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Dim copyRow As System.Data.DataRow
            Dim priority As Integer

            Try

                ' The copy is made only when the stored index is within the view's row count.
                If intCurrentRecodID < GridView2.DataSource.Count Then

                    Try

                        ' The priority is read from the selected row before the new row is built.
                        priority = CInt(CType(GridView2.DataSource.Item(intCurrentRecodID).Row, System.Data.DataRow)(CAMPOPRIORIDAD))
                        copyRow = GridView2.DataSource.Table.NewRow
                        ' The identifying fields and the title are left blank so the copy is not
                        ' mistaken for the source dashboard.
                        copyRow(COLUMN_NAME_LISTADOTABLEROS) = String.Empty
                        copyRow(CAMPO_IDENTIFICADOR_UNICO) = String.Empty
                        copyRow(CAMPO_TITULO_TABLERO) = String.Empty
                        ' One below the source row, so the copy sorts directly before it. A source
                        ' at 300 gives 299, and the next save renumbers both rows.
                        copyRow(CAMPOPRIORIDAD) = priority - 1


                        ' The copy is inserted at the selected index, ahead of the source row.
                        GridView2.DataSource.Table.Rows.InsertAt(copyRow, intCurrentRecodID)

                    Catch
                        Throw
                    End Try

                End If

            Catch ex As Exception

                MessageBox.Show("Error al copiar el registro: " & ex.TargetSite.Name.Trim() & My.Resources.HLPTAG_TwoDots & ex.Message, My.Resources.HLPLBL_Ternatelogan, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Sub

        ''' <summary>
        ''' Asigna la prioridad siguiente cuando la celda de prioridad queda vacía
        ''' </summary>
        ''' <param name="sender">Objeto sender</param>
        ''' <param name="e">Objeto e</param>
        ''' <remarks></remarks>
        Private Sub GridView2_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)

            Dim auxPrioridad As Integer = 0
            ' Compute returns DBNull when the table has no rows or no priority values. In that
            ' case auxPrioridad stays 0 and the default priority becomes 100.
            Dim object2Return As Object = DirectCast(GridView_LISTADOTABLEROS.DataSource, DataView).Table.Compute(CAMPOPRIORIDAD + ".Max", String.Empty)

            If Not object2Return Is Nothing Then

                If Not IsDBNull(object2Return) AndAlso IsNumeric(object2Return) Then
                    auxPrioridad = CInt(object2Return)

                End If

            End If

            ' A priority is filled in only when the focused cell is left empty. A value the user
            ' typed is kept.
            If GridView2.GetFocusedRowCellDisplayText(GridColumn_PRIORIDAD) = String.Empty Then


                ' The blank priority becomes the current maximum plus 100, so a maximum of 400
                ' gives 500 and the row sorts last.
                GridView2.SetFocusedRowCellValue(GridColumn_PRIORIDAD, auxPrioridad + 100)

            End If



        End Sub

        ''' <summary>
        ''' Funcion que identifica la fila en la que se hace click para ser editada
        ''' </summary>
        ''' <param name="sender">Objeto sender</param>
        ''' <param name="e">Objeto e</param>
        ''' <remarks></remarks>
        Private Sub GridView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim hInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridView2.CalcHitInfo(e.X, e.Y)

            Select Case e.Button

            End Select

        End Sub

#End Region

#End Region


    End Class
End Namespace
