' Prepares the purchase-book detail grid on the eBook form after a book type and reason are
' chosen. It hides the second book tab for some book types and loads the book's header through
' CLS_Book and CLS_Book_Document. Then, when the header's first row matches the chosen book, it
' adjusts the grid's columns, editing rights and cell locks. For some types and reasons it fills
' amount columns of the grid's bound rows from a purchase table whose name is read from Wb2Cia,
' matched by date. The form is reached late-bound, so control names resolve only at run time, and
' any failure ends in a message box rather than reaching the caller.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Xml.XPath
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.PROC.LORVAVEX.DataLayer
Imports System.ComponentModel
Imports Common.Logging
Imports LORVAVEX.MINETRA.xBook.[Interface]
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports System.Deployment.Application
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]


Partial Public Class BookEventHandlers
   ''' <summary>
   ''' Llena los datagrids con las tablas que estan en compras
   ''' </summary>
   ''' <param name="eBookForm">Forma de eBook</param>
   Public Shared Sub ComprasDisableEditControls(ByVal eBookForm As Object)
      Try

         Dim Book_Document As CLS_Book_Document
         Dim BookItem As String
         Dim BookMotivo As String
         Dim DataView As DataGridView
         Dim dtTablasCompras As DataTable = New DataTable
         Dim dtTablasDetocompras As DataTable = New DataTable
         ' Both combo selections must be set: a missing SelectedValue makes ToString fail, which
         ' jumps straight to the message box. The trimmed codes drive every branch below.
         BookItem = eBookForm.cmbBookType.SelectedValue.ToString().Trim()
         BookMotivo = eBookForm.cmbBookMotivos.SelectedValue.ToString().Trim()

         If eBookForm IsNot Nothing Then
            ' For these five book types, the header tab control moves to its second tab and the
            ' second book tab is hidden. Other types leave both as they are.
            If BookItem = "ITEM1" Or
               BookItem = "ITEM4CIA" Or
               BookItem = "ITEM4DEP" Or
               BookItem = "ITEM3" Or
               BookItem = "ITEM14" Then
               eBookForm.tabEncabezado.SelectTab(1)
               eBookForm.tabBook.TabVisible(1) = False
            End If
         End If

         ' Tablas holds the same trimmed code as BookItem and picks the book to load. Document
         ' number 1 is set on it before its header table dtEnc is read.
         Dim Tablas As String = eBookForm.cmbBookType.SelectedValue.ToString().Trim()
         Book_Document = New CLS_Book_Document(New CLS_Book().GetBook(Tablas))
         Book_Document.SetNumDocto(1)

         ' The first pass runs only when the header's CodigoBook equals the chosen code. The two
         ' later passes compare IdTipoProceso instead, so a book can match one test and not the
         ' other.
         If Book_Document.dtEnc IsNot Nothing Then
            If Book_Document.dtEnc.Rows.Count > 0 Then
               If Book_Document.dtEnc.Rows(0)("CodigoBook") = BookItem Then
                  Dim dv As DataGridView = New DataGridView
                  ' The grid is whichever of the first two controls on the second book tab does
                  ' not have TabIndex 1. IIf evaluates both branches, so that page must hold at
                  ' least two controls or the lookup fails into the catch.
                  dv = IIf(eBookForm.tabBook.TabPages(1).Controls(0).TabIndex = 1, eBookForm.tabBook.TabPages(1).Controls(1), eBookForm.tabBook.TabPages(1).Controls(0))
                  ' A visible Detalle-Debe column marks the grid as fixed: taller headers and no
                  ' adding or deleting of rows, unless the ITEM4MOD reason below turns both back
                  ' on.
                  If dv.Columns("Detalle-Debe").Visible Then
                     dv.ColumnHeadersHeight = 33
                     dv.AllowUserToAddRows = False
                     dv.AllowUserToDeleteRows = False
                  End If
                  If BookMotivo = "ITEM4MOD" Then
                     dv.AllowUserToAddRows = True
                     dv.AllowUserToDeleteRows = True
                     dv.Columns("Detalle").Visible = False
                     dv.ColumnHeadersHeight = 33

                     ' This looks up the same grid again, so the four columns made writable here
                     ' are on dv itself. The loop below then narrows ReadOnly per row.
                     DataView = IIf(eBookForm.tabBook.TabPages(1).Controls(0).TabIndex = 1,
                                    eBookForm.tabBook.TabPages(1).Controls(1),
                                    eBookForm.tabBook.TabPages(1).Controls(0))
                     DataView.Columns("Detalle-Debe").ReadOnly = False
                     DataView.Columns("Detalle-Haber").ReadOnly = False
                     DataView.Columns("Cuotas").ReadOnly = False
                     DataView.Columns("Tasa").ReadOnly = False
                     DataView = Nothing

                  Else
                     dv.Columns("Detalle").Visible = True
                  End If
                  Dim rowsCompraCabe As DataRow()
                  Dim rowCompraCabe As DataRow
                  ' An empty filter and sort return every current row of the bound table, leaving
                  ' out deleted ones. The counter y maps each row to the grid row at the same
                  ' position, which holds only while the grid shows the table unsorted and in the
                  ' same order.
                  rowsCompraCabe = CType(dv.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                  If rowsCompraCabe IsNot Nothing AndAlso rowsCompraCabe.Length > 0 Then
                     Dim y As Integer = 0
                     For Each rowCompraCabe In rowsCompraCabe
                        ' A DBNull Fecha leaves the three cells editable. A date, as a value or as
                        ' text, locks them; a Boolean Fecha decides whether they are locked.
                        Dim bloqueada As Boolean = Not IsDBNull(rowCompraCabe("Fecha")) AndAlso (Not TypeOf rowCompraCabe("Fecha") Is Boolean OrElse CBool(rowCompraCabe("Fecha")))
                        dv.Rows(y).Cells("Detalle-Debe").ReadOnly = bloqueada
                        dv.Rows(y).Cells("Detalle-Haber").ReadOnly = bloqueada
                        dv.Rows(y).Cells("Cuotas").ReadOnly = bloqueada
                        y = y + 1
                        ' The unselected-combo placeholder text is turned into DBNull so it is not
                        ' kept as a value. This happens after the locks are set, and the locks do
                        ' not depend on these columns.
                        If rowCompraCabe("Detalle-Haber").ToString() = "<Selecciona>" Then
                           rowCompraCabe("Detalle-Haber") = DBNull.Value
                        End If
                        If rowCompraCabe("Cuotas").ToString() = "<Selecciona>" Then
                           rowCompraCabe("Cuotas") = DBNull.Value
                        End If
                        ' Only for ITEM1: the purchase table name comes from DocumentoCompra in
                        ' one Wb2Cia row. That table is searched for rows whose date, converted to
                        ' text by SQL Server, equals this row's Fecha text. Both queries run once
                        ' per grid row.
                        If BookItem = "ITEM1" Then
                           Dim fecha As String = rowCompraCabe("Fecha").ToString
                           dtTablasCompras = SqlHelper.ExecuteDatatable("SELECT TOP 1 DocumentoCompra FROM Wb2Cia", CONFIG.SystemConnectionString)
                           ' The match is by text, so Fecha must be written exactly as SQL Server
                           ' renders the converted date; otherwise no rows come back and the
                           ' amounts stay untouched. Single quotes are doubled to keep the date
                           ' inside its literal.
                           dtTablasDetocompras = SqlHelper.ExecuteDatatable(String.Format("SELECT MontoBruto, TotalTasas FROM {0} WHERE CONVERT(varchar,convert(date,Fecha)) = '{1}'", dtTablasCompras.Rows(0)("DocumentoCompra").ToString.Trim, fecha.Replace("'", "''")), CONFIG.SystemConnectionString)
                           If dtTablasDetocompras IsNot Nothing AndAlso dtTablasDetocompras.Rows.Count > 0 Then
                              ' Amounts are filled only where they are still 0, from the first
                              ' returned row. For example, MontoIva 0 with TotalTasas 19.5 becomes
                              ' 19.5, while a NULL TotalTasas gives 0. Values pass through text
                              ' into Double, so they are parsed with the current culture.
                              If rowCompraCabe("MontoIva") = 0 Then
                                 If Not IsDBNull(dtTablasDetocompras.Rows(0)("TotalTasas")) Then
                                    rowCompraCabe("MontoIva") = CType(dtTablasDetocompras.Rows(0)("TotalTasas").ToString, Double)
                                 Else
                                    rowCompraCabe("MontoIva") = 0
                                 End If
                              End If
                              ' Total follows the same only-if-zero rule, taking its value from
                              ' MontoBruto.
                              If rowCompraCabe("Total") = 0 Then
                                 If Not IsDBNull(dtTablasDetocompras.Rows(0)("MontoBruto")) Then
                                    rowCompraCabe("Total") = CType(dtTablasDetocompras.Rows(0)("MontoBruto").ToString, Double)
                                 Else
                                    rowCompraCabe("Total") = 0
                                 End If
                              End If
                           End If
                        End If
                     Next
                  End If
               End If
            End If
         End If
         ' Second pass: when IdTipoProceso matches and the Moneda column is visible, the grid is
         ' fixed as above. With reason ITEM4CON, each row's totals are reloaded.
         If Book_Document.dtEnc IsNot Nothing Then
            If Book_Document.dtEnc.Rows.Count > 0 Then
               If Book_Document.dtEnc.Rows(0)("IdTipoProceso") = BookItem Then
                  Dim DgView1 = New DataGridView
                  DgView1 = IIf(eBookForm.tabBook.TabPages(1).Controls(0).TabIndex = 1,
                                eBookForm.tabBook.TabPages(1).Controls(1),
                                eBookForm.tabBook.TabPages(1).Controls(0))

                  If DgView1.Columns("Moneda").Visible Then
                     DgView1.ColumnHeadersHeight = 33
                     DgView1.AllowUserToAddRows = False
                     DgView1.AllowUserToDeleteRows = False
                     If BookMotivo = "ITEM4CON" Then
                        Dim TotalesOtrosMontos As DataRow()
                        TotalesOtrosMontos = CType(DgView1.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                        If TotalesOtrosMontos IsNot Nothing AndAlso TotalesOtrosMontos.Length > 0 Then
                           Dim TotalOtrosMonto As DataRow
                           For Each TotalOtrosMonto In TotalesOtrosMontos
                              ' A placeholder Fecha is cleared first, so the query below uses the
                              ' row's real date text or empty text.
                              If TotalOtrosMonto("Fecha").ToString() = "<Selecciona>" Then
                                 TotalOtrosMonto("Fecha") = DBNull.Value
                              End If

                              Dim fecha As String = TotalOtrosMonto("Fecha").ToString
                              dtTablasCompras = SqlHelper.ExecuteDatatable("SELECT TOP 1 DocumentoCompra FROM Wb2Cia", CONFIG.SystemConnectionString)
                              dtTablasDetocompras =
                                 SqlHelper.ExecuteDatatable(String.Format("SELECT MontoBruto, MontoIva, MontoExento FROM {0} WHERE CONVERT(varchar,convert(date,Fecha)) = '{1}'", dtTablasCompras.Rows(0)("DocumentoCompra").ToString.Trim, fecha.Replace("'", "''")),
                                                            CONFIG.SystemConnectionString)
                              ' Unlike the ITEM1 fill, these three columns are overwritten
                              ' whatever they held, from the first returned row, with NULL giving
                              ' 0. For example, MontoBruto NULL, MontoIva 19 and MontoExento 5 set
                              ' Total Bruto 0, Iva 19 and Exento 5. With no matching rows the
                              ' cells keep their values.
                              If dtTablasDetocompras IsNot Nothing AndAlso dtTablasDetocompras.Rows.Count > 0 Then
                                 'añadimos el total bruto a la fila(row) del grid
                                 If Not IsDBNull(dtTablasDetocompras.Rows(0)("MontoBruto")) Then
                                    TotalOtrosMonto("Total Bruto") = CType(dtTablasDetocompras.Rows(0)("MontoBruto").ToString, Double)
                                 Else
                                    TotalOtrosMonto("Total Bruto") = 0
                                 End If
                                 'añadimos el iva a la fila(row) del grid
                                 If Not IsDBNull(dtTablasDetocompras.Rows(0)("MontoIva")) Then
                                    TotalOtrosMonto("Iva") = CType(dtTablasDetocompras.Rows(0)("MontoIva").ToString, Double)
                                 Else
                                    TotalOtrosMonto("Iva") = 0
                                 End If
                                 'añadimos el exento a la fila(row) del grid
                                 If Not IsDBNull(dtTablasDetocompras.Rows(0)("MontoExento")) Then
                                    TotalOtrosMonto("Exento") = CType(dtTablasDetocompras.Rows(0)("MontoExento").ToString, Double)
                                 Else
                                    TotalOtrosMonto("Exento") = 0
                                 End If
                              End If
                           Next
                        End If
                     End If
                  End If
               End If
            End If
         End If
         ' Third pass, on the same IdTipoProceso match. ITEM4MOD shows Detalle-Debe only here,
         ' after the first pass has already tested its visibility. So the first pass's fixed-grid
         ' settings depend on how the column was shown on entry.
         If Book_Document.dtEnc IsNot Nothing Then
            If Book_Document.dtEnc.Rows.Count > 0 Then
               If Book_Document.dtEnc.Rows(0)("IdTipoProceso") = BookItem Then
                  Dim dv As DataGridView = New DataGridView
                  dv = IIf(eBookForm.tabBook.TabPages(1).Controls(0).TabIndex = 1,
                           eBookForm.tabBook.TabPages(1).Controls(1),
                           eBookForm.tabBook.TabPages(1).Controls(0))

                  If BookMotivo = "ITEM4MOD" Then
                     dv.Columns("Detalle-Debe").Visible = True
                     dv.ColumnHeadersHeight = 33
                  End If
                  Dim rowsCompraCabe As DataRow()
                  Dim rowCompraCabe As DataRow
                  rowsCompraCabe = CType(dv.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                  If rowsCompraCabe IsNot Nothing AndAlso rowsCompraCabe.Length > 0 Then
                     ' Cuotas placeholders are cleared again. This also covers books whose
                     ' CodigoBook did not match and which therefore skipped the first pass.
                     For Each rowCompraCabe In rowsCompraCabe
                        If rowCompraCabe("Cuotas").ToString() = "<Selecciona>" Then
                           rowCompraCabe("Cuotas") = DBNull.Value
                        End If
                     Next
                  End If
               End If
            End If
         End If

      Catch ex As Exception
         ' Any failure ends here with this message, whether a missing control or column or a
         ' failed query. Grid and row changes made before the failure stay in place.
         System.Windows.Forms.MessageBox.Show(String.Format("Error al asignar Valores en Documentos {0}", ex.Message))
      End Try
   End Sub
End Class
