' Shared handlers of xBook that fill fields of the record being edited from database lookups keyed
' on a field's value. Each receives the book and the triggering sender as late-bound Objects, runs
' a query through SqlHelper on CONFIG.SystemConnectionString, and copies values from the first
' returned row into Book.Registro or Book.ExecuteLink.cliente with MoverColumna, trimmed.
' Exceptions are caught and shown in a message box, not passed on. Only AssignNextDocumentNumber
' returns an explicit value; the other handlers leave the Boolean unassigned, so they return
' False.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Imports LORVAVEX.EVRERA

Partial Public Class xBook

    ''' <summary>
    ''' Runs the duration, salon-rental and totals steps in that order with the same book and
    ''' sender.
    ''' </summary>
    Public Shared Function VillBanqEventoDuracPrecio(ByVal Book As Object, ByVal sender As Object) As Boolean
        'DURACION
        VillBanqDuracionEvento(Book, sender)
        VillBanqRentaSalon(Book, sender)
        VillBanqTotales(Book, sender)
    End Function

#Region "/************* COSTEO ***************/"
    Public Shared Function ObtenPaisEstadoDePrefactura(Book As Object, Sender As Object) As Boolean
        Try
            ' Reads the field through Campo.ObtenValor; empty or non-numeric values skip the
            ' lookup entirely.
            Dim vPrefactura As String = Sender.Campo.ObtenValor

            If Not String.IsNullOrEmpty(vPrefactura) Then
                If IsNumeric(vPrefactura) Then

                    ' The first company row is taken as the company key that, together with the
                    ' folio, selects the customer row.
                    Dim vEmpresa As String = SqlHelper.ExecuteScalar("Select top 1 empresa from  sysempresas", CONFIG.SystemConnectionString)

                    If Not String.IsNullOrEmpty(vEmpresa) Then
                        ' The folio is placed as a bare number in the WHERE clause, which is why
                        ' IsNumeric is checked first; for example, a value of 1203 gives
                        ' "folio=1203".
                        Dim dtCliente As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from  vwclientesf WHERE empresa='{0}' and folio={1}", vEmpresa, vPrefactura), CONFIG.SystemConnectionString)
                        If Not dtCliente Is Nothing Then
                            If dtCliente.Rows.Count > 0 Then
                                ' Every column of the first view row is written into the record
                                ' under its own column name, so a column added to vwclientesf is
                                ' also written here.
                                For Each CAMPO As DataColumn In dtCliente.Columns
                                    Book.Registro.MoverColumna(CAMPO.ColumnName, dtCliente.Rows(0)(CAMPO.ColumnName).ToString.Trim)
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' The method name is prefixed to the error text so the message shows which lookup
            ' failed.
            MessageBox.Show(String.Format("ObtenPaisEstadoDePrefactura:{0}", ex.Message))
        End Try
    End Function

    Public Shared Function ObtenerCuentasReferenciadas(Book As Object, Sender As Object) As Boolean

        Try

            ' This handler reads Campo.Valor, whereas the previous one reads Campo.ObtenValor.
            Dim vCXC As String = Sender.Campo.Valor

            If Not String.IsNullOrEmpty(vCXC) Then
                If IsNumeric(vCXC) Then
                    Dim dtCXC As DataTable = SqlHelper.ExecuteDatatable("Select vidcta1,vidcta2 from  v_cxcn where fantes_clie1= " & vCXC, CONFIG.SystemConnectionString)

                    If Not dtCXC Is Nothing Then
                        If dtCXC.Rows.Count > 0 Then
                            ' Only the first matching row is used; when the query returns no rows,
                            ' both fields keep their current values.
                            Book.Registro.MoverColumna("vidcta1", dtCXC.Rows(0)("vidcta1").ToString.Trim)
                            Book.Registro.MoverColumna("vidcta2", dtCXC.Rows(0)("vidcta2").ToString.Trim)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ObtenerCuentasReferenciadas:{0}", ex.Message))
        End Try

    End Function

    Public Shared Function GetProjectOrderDescription(Book As Object, Sender As Object) As Boolean
        Try

            ' Reads ObtenValorOriginal from the sender itself rather than from a Campo member.
            If Sender IsNot Nothing AndAlso Sender.ObtenValorOriginal IsNot Nothing AndAlso Not String.IsNullOrEmpty(Sender.ObtenValorOriginal.ToString) Then
                ' The trimmed text is converted implicitly to Integer: " 45 " becomes 45, and text
                ' that is not a number raises an exception that the Catch below reports.
                Dim PROG_CLIE As Integer = Sender.ObtenValorOriginal.ToString.Trim

                ' Zero and negative values perform no lookup.
                If PROG_CLIE > 0 Then

                    Dim TIPO_DOCUMENTO As String = Sender.Forma.TipoDocumento

                    If Not String.IsNullOrEmpty(TIPO_DOCUMENTO) Then

                        ' The form's document type is compared trimmed and upper-cased, so "pedido
                        ' " matches PEDIDO; any type not listed here leaves the record unchanged.
                        Select Case TIPO_DOCUMENTO.Trim.ToUpper
                            Case "PEDIDO"
                                ' Each case fills the same three record fields, ordencom,
                                ' faplica_clie2 and fnota, but reads them from its own view.
                                ' PEDIDO reads ordencom, fechaentrega and fnota, while the other
                                ' three cases read ORDENCOMPRA, faplica_clie2 and FOBSERV.
                                Dim dtPedido As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from  vwPedidoForms where controlped={0}", PROG_CLIE), CONFIG.SystemConnectionString)
                                If Not dtPedido Is Nothing Then
                                    If dtPedido.Rows.Count > 0 Then
                                        Book.Registro.MoverColumna("ordencom", dtPedido.Rows(0)("ordencom").ToString.Trim)
                                        Book.Registro.MoverColumna("faplica_clie2", dtPedido.Rows(0)("fechaentrega").ToString.Trim)
                                        Book.Registro.MoverColumna("fnota", dtPedido.Rows(0)("fnota").ToString.Trim)
                                    End If
                                End If
                            Case "COTIZACION"
                                Dim dtCotizacion As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from  vwCotizacionForms where controlCot={0}", PROG_CLIE), CONFIG.SystemConnectionString)
                                If Not dtCotizacion Is Nothing Then
                                    If dtCotizacion.Rows.Count > 0 Then
                                        Book.Registro.MoverColumna("ordencom", dtCotizacion.Rows(0)("ORDENCOMPRA").ToString.Trim)
                                        Book.Registro.MoverColumna("faplica_clie2", dtCotizacion.Rows(0)("faplica_clie2").ToString.Trim)
                                        Book.Registro.MoverColumna("fnota", dtCotizacion.Rows(0)("FOBSERV").ToString.Trim)
                                    End If
                                End If
                            Case "LICITACION"
                                Dim dtLicitaciones As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from  vwLicitacionesForms where controlLic={0}", PROG_CLIE), CONFIG.SystemConnectionString)
                                If Not dtLicitaciones Is Nothing Then
                                    If dtLicitaciones.Rows.Count > 0 Then
                                        Book.Registro.MoverColumna("ordencom", dtLicitaciones.Rows(0)("ORDENCOMPRA").ToString.Trim)
                                        Book.Registro.MoverColumna("faplica_clie2", dtLicitaciones.Rows(0)("faplica_clie2").ToString.Trim)
                                        Book.Registro.MoverColumna("fnota", dtLicitaciones.Rows(0)("FOBSERV").ToString.Trim)
                                    End If
                                End If
                            Case "PRESUPUESTO"
                                Dim dtPresupuestos As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from  vwPresupuestosForms where controlPres={0}", PROG_CLIE), CONFIG.SystemConnectionString)
                                If Not dtPresupuestos Is Nothing Then
                                    If dtPresupuestos.Rows.Count > 0 Then
                                        Book.Registro.MoverColumna("ordencom", dtPresupuestos.Rows(0)("ORDENCOMPRA").ToString.Trim)
                                        Book.Registro.MoverColumna("faplica_clie2", dtPresupuestos.Rows(0)("faplica_clie2").ToString.Trim)
                                        Book.Registro.MoverColumna("fnota", dtPresupuestos.Rows(0)("FOBSERV").ToString.Trim)
                                    End If
                                End If
                        End Select
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetProjectOrderDescription:{0}", ex.Message))
        End Try
    End Function

    Public Shared Function cxcObtenerFacturasDelCliente(Book As Object, Sender As Object) As Boolean

        Try
            ' Returns at once, without any query, when Book.LinksEnter is above zero.
            If Book.LinksEnter > 0 Then Exit Function

            Dim vCliente As String = String.Empty

            ' The client key comes from the "clave" column of the linked cliente; when no cliente
            ' is linked, the key stays empty and the user is asked to select a client.
            If Not Book.ExecuteLink.cliente Is Nothing Then
                vCliente = Book.ExecuteLink.cliente.ObtenValorColumna("clave").ToString.Trim
            End If
            If Not String.IsNullOrEmpty(vCliente) AndAlso IsNumeric(vCliente) Then
                ' Only this client's rows whose factualiz is above zero are fetched.
                Dim dtFacturas As DataTable = SqlHelper.ExecuteDatatable("Select cfolio,ffecha,fantes_clie2,fantes_clie1,fsaldo,factualiz from dbo.cc where (fclie_cic='" & vCliente & "') AND (factualiz > 0) ORDER BY factualiz DESC", CONFIG.SystemConnectionString)
                ' Clone copies only the schema, giving an empty table with the same columns to
                ' receive the sorted rows.
                Dim dtTemp As DataTable = dtFacturas.Clone

                ' Sorts the rows by cfolio, which replaces the query's factualiz descending order
                ' before the rows are imported.
                Dim dtRows As DataRow() = dtFacturas.Select("", "cfolio")
                Dim drTEMP As DataRow

                If Not dtRows Is Nothing AndAlso dtRows.Count > 0 Then
                    For Each drTEMP In dtRows
                        dtTemp.ImportRow(drTEMP)
                    Next
                End If

                ' Passes the sorted table to Funciones.ayudaF4x__CxC together with heading and
                ' column pairs: SERIE to fantes_clie2, FOLIO to fantes_clie1, SALDO to fsaldo and
                ' FECHA to ffecha.
                Dim row As DataRow = Funciones.ayudaF4x__CxC(dtTemp, String.Empty, "Documento", True, dtTemp.Columns("cfolio").ColumnName, "SERIE", dtTemp.Columns("fantes_clie2").ColumnName, "FOLIO", dtTemp.Columns("fantes_clie1").ColumnName, "SALDO", dtTemp.Columns("fsaldo").ColumnName, "FECHA", dtTemp.Columns("ffecha").ColumnName, "FACTURAS", String.Empty, String.Empty)

                ' A Nothing result leaves the cliente record untouched.
                If Not row Is Nothing Then
                    ' The chosen row's cfolio is written into the cliente's "nombre" column, and
                    ' its factualiz into the column of the same name.
                    Book.ExecuteLink.cliente.MoverColumna("nombre", row("cfolio").ToString.Trim)
                    Book.ExecuteLink.cliente.MoverColumna("factualiz", row("factualiz").ToString.Trim)
                End If
            Else
                MessageBox.Show("Seleccione un cliente", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("cxcObtenerFacturasDelCliente:{0}", ex.Message))
        End Try
    End Function

    Private Shared Function AssignNextDocumentNumber(ByVal obj As Object, ByVal drParams As Object) As Boolean
        Try

            ' The field is filled only when it has no value yet; a field that already holds a
            ' value is left as it is, and the method returns True.
            If drParams Is Nothing OrElse drParams.Campo.Value Is Nothing OrElse String.IsNullOrEmpty(drParams.Campo.Value.ToString) Then

                ' TipoCambio holds the first empresa value and is used as the key for both the
                ' counter read and the counter update.
                Dim TipoCambio As String = SqlHelper.ExecuteScalar("Select top 1 empresa from empresas", CONFIG.SystemConnectionString)

                If Not String.IsNullOrEmpty(TipoCambio) Then

                    Dim dtControl As DataTable = Nothing
                    dtControl = SqlHelper.ExecuteDatatable("Select Top 1 control_cliente from  vwFVC where empresa='" & TipoCambio & "'", CONFIG.SystemConnectionString)

                    If Not dtControl Is Nothing AndAlso dtControl.Rows.Count > 0 Then

                        Dim FolioTemp As String = String.Empty

                        FolioTemp = dtControl.Rows(0)("control_cliente").ToString.Trim

                        ' The field receives the current counter before the counter is advanced.
                        ' If the update below throws, the field keeps this value and the method
                        ' returns False.
                        drParams.Campo.Value = FolioTemp
                        ' The + is evaluated before &, so a control_cliente of "57" sends 58 to
                        ' spActualizaControlCliente. Text that CDbl cannot convert raises an
                        ' exception here.
                        SqlHelper.ExecuteNonQuery("Exec spActualizaControlCliente '" & TipoCambio & "', " & CDbl(FolioTemp) + 1, CONFIG.SystemConnectionString)

                    Else
                        MsgBox("No existen facturas referenciadas al cliente")
                    End If

                Else
                    MsgBox("No se ha seleccionado el cliente")
                End If
            End If
            ' Also reached after either message box above, so those cases return True as well.
            Return True
        Catch ex As Exception
            ' Any exception shows this message and makes the method return False.
            MessageBox.Show("Error al obtener el Tipo de Cambio: " & ex.Message)
            Return False
        End Try
    End Function


#End Region


End Class
