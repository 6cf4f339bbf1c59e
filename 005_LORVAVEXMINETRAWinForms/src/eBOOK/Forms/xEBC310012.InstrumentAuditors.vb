' Fills a read-only grid of standards and instruments from the database and keeps ID_INSTRUMENTO
' numbering in the in-memory tables. ExecuteDtNavegateInstrumentos queries with the ID_INSTRUMENTO
' field as the ESTADO filter, stores the result in dtNORMAS, and sets IsValidInstrumento and the
' delete button's visibility. AgregarCorrelativo reads both dtINSTRUMENTO and dtNORMAS, so the
' load should run before it. The lookup functions filter dtPERSONAL_INSTRUMENTO or dtINSTRUMENTO
' by the same ESTADO value, so those tables must hold data before they are called.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports DataGridEx
Imports DevExpress.Dashboard.Model
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports LORVAVEX.MINETRA.CLASSBASE
Imports LORVAVEX.MINETRA.CLASSESFORMS
Imports LORVAVEX.MINETRA.WinForms.eBook.Base
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.DXErrorProvider


Namespace eBook.Forms
    Partial Public Class xEBC310012
        Inherits eBookGeneralRibbonForm

#Region "Variables"
        ''' <summary>
        ''' Global Variable
        ''' </summary>
        ''' <remarks></remarks>
        Private Data As CLS_DATA
        ''' <summary>
        ''' VARIABLE GLOBAL UTILIZADA PARA ALMACENAR LAS VALIDACIONES PERSONAL-INSTRUMENTO
        ''' </summary>
        ''' <remarks></remarks>
        Private dtPERSONAL_INSTRUMENTO As DataTable
        ''' <summary>
        ''' VARIABLE GLOBAL UTILIZADA PARA ALMACENAR LAS INSTRUMENTO
        ''' </summary>
        ''' <remarks></remarks>
        Private dtINSTRUMENTO As DataTable
        ''' <summary>
        ''' VARIABLE GLOBAL UTILIZADA PARA ALMACENAR LAS NORMAS E INSTRUMENTOS
        ''' </summary>
        ''' <remarks></remarks>
        Private dtNORMAS As DataTable
        Private btnCancelar As Button
        ''' <summary>
        ''' True only when the last grid load returned at least one row.
        ''' </summary>
        Private IsValidInstrumento As Boolean
        ''' <summary>
        ''' Used as the ESTADO value in the load query and in every lookup filter of this class, not
        ''' as a row key.
        ''' </summary>
        Private ID_INSTRUMENTO As Integer

#End Region

#Region "Metodos"
        Private Sub ExecuteDtNavegateInstrumentos()
            Dim tsGrid(3) As DataGridTextBoxColumn

            Try

                Data = New CLS_DATA(CONFIG.SystemConnectionString)
                ' The ESTADO value is joined into the SQL text, and the two tables are matched on
                ' CONSINTR.
                Data.SetDataAdapter_("SELECT NUM_NORMA, NUM_EDICION, CODIGO_INSTRUMENTO, DESCRIPCION, ID_NORMA FROM INVENTARIOS_INSTRUMENTOS INNER JOIN NORMAS_TITULOS_INSTRUMENTOS ON INVENTARIOS_INSTRUMENTOS.CONSINTR = NORMAS_TITULOS_INSTRUMENTOS.CONSINTR WHERE (INVENTARIOS_INSTRUMENTOS.ESTADO = '" & ID_INSTRUMENTO & "')")
                dtNORMAS = New DataTable("dtNORMAS")
                Data.DataAdapter.Fill(dtNORMAS)

                ' The delete button and IsValidInstrumento follow this load's result.
                ' An empty result hides the button and clears the flag.
                If dtNORMAS.Rows.Count > 0 Then
                    btnEliminar.Visible = True
                    IsValidInstrumento = True
                Else
                    btnEliminar.Visible = False
                    IsValidInstrumento = False
                End If

                'Creo Columna que muestra el Numero de la Norma
                tsGrid(0) = New DataGridTextBoxColumn()
                tsGrid(0).HeaderText = "Norma"
                tsGrid(0).MappingName = "NUM_NORMA"
                tsGrid(0).NullText = String.Empty
                ' Width is the space left after a 60% share plus 5 pixels and the row header. With
                ' Width 500 and RowHeaderWidth 40 this gives 500 - (460 * 0.6 + 5) - 40 = 179.
                tsGrid(0).Width = dgvDatosAuditoria.Width - ((dgvDatosAuditoria.Width - dgvDatosAuditoria.RowHeaderWidth) * 0.6 + 5) - dgvDatosAuditoria.RowHeaderWidth
                ' Clearing first means a repeated load replaces the three columns instead of
                ' appending more.
                TsDatosAuditoria.GridColumnStyles.Clear()
                TsDatosAuditoria.GridColumnStyles.Add(tsGrid(0))


                'Creo Columna que muestra el Instrumento
                tsGrid(1) = New DataGridTextBoxColumn()
                tsGrid(1).HeaderText = "Instrumento"
                tsGrid(1).MappingName = "ID_INSTRUMENTO"
                tsGrid(1).NullText = String.Empty
                ' The 80% share leaves a narrower column: with Width 500 and RowHeaderWidth 40 it
                ' is 500 - (460 * 0.8 + 5) - 40 = 87.
                tsGrid(1).Width = dgvDatosAuditoria.Width - ((dgvDatosAuditoria.Width - dgvDatosAuditoria.RowHeaderWidth) * 0.8 + 5) - dgvDatosAuditoria.RowHeaderWidth
                TsDatosAuditoria.GridColumnStyles.Add(tsGrid(1))
                ' Each load builds new column objects, so these handlers attach to the new cell
                ' text boxes.
                AddHandler tsGrid(1).TextBox.KeyPress, AddressOf TxtInstrumento_KeyPress
                AddHandler tsGrid(1).TextBox.Leave, AddressOf TxtInstrumento_Leave

                'Creo Columna que muestra la Edicion de la Norma
                tsGrid(2) = New DataGridTextBoxColumn()
                tsGrid(2).HeaderText = "Edición"
                tsGrid(2).MappingName = "NUM_EDICION"
                tsGrid(2).TextBox.MaxLength = 200
                tsGrid(2).NullText = String.Empty
                tsGrid(2).Width = dgvDatosAuditoria.Width - ((dgvDatosAuditoria.Width - dgvDatosAuditoria.RowHeaderWidth) * 0.6 + 5) - dgvDatosAuditoria.RowHeaderWidth
                TsDatosAuditoria.GridColumnStyles.Add(tsGrid(2))
                AddHandler tsGrid(2).TextBox.GotFocus, AddressOf TxtEdicion_GotFocus
                AddHandler tsGrid(2).TextBox.KeyDown, AddressOf TxtEdicion_KeyDown
                AddHandler tsGrid(2).TextBox.KeyPress, AddressOf TxtEdicion_KeyPress
                AddHandler tsGrid(2).TextBox.Leave, AddressOf TxtEdicion_Leave
                AddHandler tsGrid(2).TextBox.DoubleClick, AddressOf TxtEdicion_DoubleClick

                ' The DataGrid applies a table style only when its MappingName equals the bound
                ' table's TableName, here "dtNORMAS".
                TsDatosAuditoria.MappingName = dtNORMAS.TableName
                dgvDatosAuditoria.TableStyles.Clear()
                dgvDatosAuditoria.TableStyles.Add(TsDatosAuditoria)


                'Realizo la Asignación al DataSource
                dgvDatosAuditoria.DataSource = dtNORMAS
                ' Blocks adding and deleting rows through the grid, so the grid only shows query
                ' results.
                dtNORMAS.DefaultView.AllowNew = False
                dtNORMAS.DefaultView.AllowDelete = False

            Catch ex As Exception
                ' TargetSite.Name puts the failing method's name in the message, and the error is
                ' not rethrown.
                MessageBox.Show("Error en Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub
        ''' <summary>
        ''' Realiza la validación de Guardar y Agregar solo un li
        ''' </summary>
        ''' <param name="dt_INSTRUMENTO"></param>
        ''' <remarks></remarks>
        Private Sub ValidarAuditores(dt_INSTRUMENTO As DataTable)
            ' Renumbers ID_INSTRUMENTO from 1 in the order Select returns the current rows.
            ' Deleted rows are left out, so three remaining rows get 1, 2 and 3 with no gaps.
            Dim rows() As DataRow
            Try
                ' The starting value 1 is overwritten by the loop, which counts from 0 and writes
                ' Count + 1.
                Dim Count As Integer = 1
                If dt_INSTRUMENTO.Rows.Count > 0 Then
                    rows = dt_INSTRUMENTO.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                    If rows.Length > 0 Then
                        For Count = 0 To rows.Length - 1 Step 1
                            rows(Count).Item("ID_INSTRUMENTO") = Count + 1
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Agregar correlativo ID_INSTRUMENTO
        ''' </summary>
        ''' <param name="drAuditor"></param>
        ''' <remarks></remarks>
        Private Sub AgregarCorrelativo(drAuditor As DataRow)
            ' Gives drAuditor one more than the largest ID_INSTRUMENTO found in dtINSTRUMENTO and
            ' dtNORMAS. If dtINSTRUMENTO's highest is 4 and dtNORMAS's is 7, the row gets 8. If
            ' both tables are empty the row gets 1.
            Dim rows() As DataRow
            Dim intID_INSTRUMENTO As Integer
            Try
                intID_INSTRUMENTO = 0

                If dtINSTRUMENTO.Rows.Count > 0 Then
                    ' Sorting descending puts the highest ID_INSTRUMENTO in rows(0), so only that
                    ' row is compared.
                    rows = dtINSTRUMENTO.Select(String.Empty, "ID_INSTRUMENTO DESC", DataViewRowState.CurrentRows)
                    If rows.Length > 0 Then
                        If rows(0).Item("ID_INSTRUMENTO") > intID_INSTRUMENTO Then
                            intID_INSTRUMENTO = CInt(rows(0).Item("ID_INSTRUMENTO"))
                        End If
                    End If
                End If

                ' dtNORMAS is checked only if its columns include ID_INSTRUMENTO, since that
                ' column is not among those the load query selects.
                If dtNORMAS.Rows.Count > 0 AndAlso dtNORMAS.Columns.Contains("ID_INSTRUMENTO") Then
                    rows = dtNORMAS.Select(String.Empty, "ID_INSTRUMENTO DESC", DataViewRowState.CurrentRows)
                    If rows.Length > 0 Then
                        If rows(0).Item("ID_INSTRUMENTO") > intID_INSTRUMENTO Then
                            intID_INSTRUMENTO = CInt(rows(0).Item("ID_INSTRUMENTO"))
                        End If
                    End If
                End If

                'Agregar nuevo correlativo
                drAuditor.Item("ID_INSTRUMENTO") = intID_INSTRUMENTO + 1

            Catch ex As Exception
                MessageBox.Show("Error en Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' True when some dtPERSONAL_INSTRUMENTO row has ESTADO equal to ID_INSTRUMENTO and the
        ''' given NUM_NORMA.
        ''' </summary>
        Private Function isSelectInstrumento(NUM_NORMA As String) As Boolean
            Try

                ' NUM_NORMA goes into the Select filter as a quoted string literal. Any error
                ' while evaluating the filter is shown and gives False.
                If dtPERSONAL_INSTRUMENTO.Select("ESTADO = " & ID_INSTRUMENTO & " AND NUM_NORMA = '" & NUM_NORMA & "'").Length > 0 Then
                    Return True
                End If

                Return False
            Catch ex As Exception
                MessageBox.Show("Error Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Key handler form of the delete action: only F4 calls the overload that takes just
        ''' sender, and other keys are ignored.
        ''' </summary>
        Private Sub ExecuteBtnEliminarInstrumento(sender As Object, e As KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    ExecuteBtnEliminarInstrumento(sender)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en Metodo : " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub
        ''' <summary>
        ''' Compares the text trimmed and upper-cased, so " abc " matches a node reading "ABC". Only
        ''' the root nodes of tvNAVEGADOR are checked, not their children.
        ''' </summary>
        Private Function DuplicatesInstrument(instrumento As String) As Boolean
            Try
                For Each oFound As TreeNode In tvNAVEGADOR.Nodes
                    If oFound.Text.ToUpper.Trim = instrumento.ToUpper.Trim Then
                        Return True
                    End If
                Next

                Return False
            Catch ex As Exception
                ' After the message, the function returns False, the default Boolean value.
                MessageBox.Show("Error Método  : " & ex.TargetSite.Name.Trim & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Function
        ''' <summary>
        ''' Same check as isSelectInstrumento, but it matches the CONSPERSONAL column against
        ''' consPERSONAL.
        ''' </summary>
        Private Function isSelectPersonalInstrumento(consPERSONAL As String) As Boolean
            Try

                If dtPERSONAL_INSTRUMENTO.Select("ESTADO = " & ID_INSTRUMENTO & " AND CONSPERSONAL = '" & consPERSONAL & "'").Length > 0 Then
                    Return True
                End If

                Return False
            Catch ex As Exception
                MessageBox.Show("Error Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Searches dtINSTRUMENTO instead, matching ESTADO to ID_INSTRUMENTO and ID_USUARIO to
        ''' NumeroAuditor as a quoted string.
        ''' </summary>
        Private Function IsSelectInstrumentoAuditor(NumeroAuditor As String) As Boolean
            Try
                If dtINSTRUMENTO.Select("ESTADO = " & ID_INSTRUMENTO & " AND ID_USUARIO = '" & NumeroAuditor & "'").Length > 0 Then
                    Return True
                End If

                Return False
            Catch ex As Exception
                MessageBox.Show("Error Método  : " & ex.TargetSite.Name & vbCr & ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
#End Region

    End Class
End Namespace
