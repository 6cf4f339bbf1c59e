' Moves a column's settings between its csw object and the properties form, in both directions,
' and links the column to a registration row in a data table. With the flag True it reads the row
' that csw.Tabla_BNG points to, fills the tree path and node boxes from that row, and copies csw's
' properties into the controls. With the flag False it copies the controls back into csw and first
' finds or inserts the matching registration row, then stores that row's ID_ROW in csw.Tabla_BNG.
' The next load reads csw.Tabla_BNG again. The form fields carry the value-list columns from a
' load to a later save.
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.Presentation.eBook.eDrawing

Namespace eBook

    Partial Public Class FrmPropiedades
        Inherits Form
#Region "    Attributes  "

        ''' <summary>
        ''' When True, a load always disables the name box, even when the name is empty or
        ''' csw.ID_Datos is zero.
        ''' </summary>
        Dim rowEnter As Boolean
        Private CampoControl As DevExpress.XtraLayout.LayoutControlItem


        ''' <summary>
        ''' Together with the four fields below, this holds the value-list columns TEXTO, CAJA_18,
        ''' CAJA_20, CAJA_67 and CAJA_25 of the linked row. They are set only by a load that finds
        ''' TEXTO filled. An empty _ListaValores makes the save treat the entry as a book column and
        ''' not as a value list.
        ''' </summary>
        Dim _ListaValores As String
        Dim _ListaEsNum As String
        Dim _ListaRequerida As String
        Dim _ExpresionValidacion As String
        Dim _MsgValidacion As String


#End Region

#Region "    Private Methods"
        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a quoted SQL literal without
        ''' ending it early. For example, it's becomes it''s. A Nothing value gives an empty string.
        ''' </summary>
        Private Shared Function EscapaSql(ByVal valor As Object) As String
            Return Convert.ToString(valor).Replace("'", "''")
        End Function

        ''' <summary>
        ''' If anything in the outer block throws, the method shows a Stop message and skips every
        ''' remaining step. On a save, the csw properties assigned before the failing line keep
        ''' their new values.
        ''' </summary>
        Private Sub GuardaCamposPropiedades(ByVal _bGuardar As Boolean)
            Try
                If _bGuardar Then
                    ' A Tabla_BNG equal to Nothing compares as zero, meaning no linked row. The
                    ' row lookup is then skipped, but the plain properties below still load.
                    If csw.Tabla_BNG <> Nothing Then

                        Dim _CLSDataBanco As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                        Dim _DSUbicacionBanco As New DataSet(NombreTablasDS.Table1)


                        With _CLSDataBanco

                            ' The row is selected by appending the stored ID straight to the
                            ' select text.
                            .SetDataAdapter_(ctSQL_Select & csw.Tabla_BNG)
                            .DataAdapter.Fill(_DSUbicacionBanco, NombreTablasDS.Data)

                            ' Comparing with Nothing here means more than zero rows, and
                            ' Rows(Nothing) is the first row.
                            If _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows.Count > Nothing Then

                                ' A filled TEXTO marks the linked row as a value-list entry. Its
                                ' five value-list columns are kept in the fields so a save can
                                ' write them again.
                                If Not _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TEXTO").Equals(DBNull.Value) AndAlso _
                                   _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TEXTO").ToString <> String.Empty Then

                                    ' The displayed path is TRE_NOM_TEXTO without its first 11
                                    ' characters. A shorter value makes Substring throw, which
                                    ' ends the load through the outer handler.
                                    Dim treePath As Char() = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TRE_NOM_TEXTO").ToString.Substring(11, _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TRE_NOM_TEXTO").ToString.Length - 11)
                                    txbTreePath.Text = New String(treePath)

                                    txbTreeNodeName.Tag = (_DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("ID_DETALLE").ToString)
                                    txbTreeNodeName.Text = (_DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("RAM_VARIABLE").ToString)

                                    _ListaValores = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TEXTO").ToString
                                    _ListaEsNum = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("CAJA_18").ToString
                                    _ListaRequerida = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("CAJA_20").ToString
                                    _ExpresionValidacion = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("CAJA_67").ToString
                                    _MsgValidacion = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("CAJA_25").ToString

                                Else

                                    ' For a book column the first 8 characters are dropped.
                                    ' txbTreePath.Tag is not set in the value-list branch above.
                                    Dim treePath As Char() = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TRE_NOM_TEXTO").ToString.Substring(8, _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("TRE_NOM_TEXTO").ToString.Length - 8)
                                    txbTreePath.Text = New String(treePath)
                                    ' CampoNumCreado holds the table name written on save.
                                    ' GetBookId maps that name back to the book ID. The save then
                                    ' uses this Tag to choose the header or detail table and to
                                    ' build the CampoTreeName key.
                                    txbTreePath.Tag = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(_DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item(CampoNumCreado).ToString.Trim)

                                    txbTreeNodeName.Tag = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("ID_DETALLE").ToString
                                    txbTreeNodeName.Text = _DSUbicacionBanco.Tables(NombreTablasDS.Data).Rows(Nothing).Item("RAM_VARIABLE").ToString

                                End If
                            End If

                        End With

                    End If

                    'Load Properties
                    txbDescripcion.Text = csw.Descripcion.Trim

                    txbTabIndex.Text = csw.TabIndex

                    txBoxCampoLlave.Text = csw.Es_Campo_Llave_BNG
                    txBoxTextUser1.Text = csw.Oculto
                    txBoxTextUser2.Text = csw.ActualizaCheca
                    txBoxTextUser3.Text = csw.SoloLectura

                    TextBoxTextUser5.Text = csw.Nombre
                    TextBoxTextUserEditor1.Text = csw.Documentacion

                    TextBoxTextUserMemoEdit1.Text = csw.ValidacionEspecial
                    TextBoxTextUser8.Text = csw.FuncionEspecial

                    txbCalculateFunction.Text = csw.FuncionAutomatica.Trim

                    ' The box is ticked when DefValue equals either tag, ignoring case.
                    ckebxIsEntity.Checked = String.Compare(csw.DefValue, ENTITY_TAG, True) = 0 OrElse String.Compare(csw.DefValue, EVENT_TAG, True) = 0

                    tbxInsertIn.Text = csw.FunctionInParameters
                    tbxInsertOut.Text = csw.FunctionOutParameters

                    ' The name box stays editable unless the column already has a name and a
                    ' nonzero ID_Datos, or rowEnter is set.
                    If ((TextBoxTextUser5.Text.Trim <> String.Empty) AndAlso csw.ID_Datos <> Nothing) OrElse rowEnter Then
                        TextBoxTextUser5.Enabled = False
                    Else
                        TextBoxTextUser5.Enabled = True
                    End If


                Else
                    ' An empty path or the "(Ninguno)" choice skips the lookup and sets the link
                    ' directly from the Tag in the Else branch at the end.
                    If txbTreePath.Text <> String.Empty And txbTreePath.Text <> "(Ninguno)" Then

                        Dim _CLSDataBanco As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                        Dim _DRBNG As DataRow

                        Dim _CLSDataBook As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                        Dim _DSDetailNameTree As DataSet = New DataSet(NombreTablasDS.Table1)
                        Dim _IsHeader As Boolean = False
                        Dim TableName As String = String.Empty

                        ' With no cached value list, the entry is a book column, and its table is
                        ' the book's header or detail table.
                        If _ListaValores = String.Empty Then
                            ' If the Tag is not a positive integer, TableName stays empty. The
                            ' query below is still built, but the registration block never runs
                            ' it.
                            If (txbTreePath.Tag IsNot Nothing AndAlso IsNumeric(txbTreePath.Tag) AndAlso CInt(txbTreePath.Tag) > 0) Then

                                Dim _book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(CInt(txbTreePath.Tag))
                                _CLSDataBanco.SetDataAdapter_(ctSQL_Select & EscapaSql(_book.HeaderTableName))
                                _CLSDataBanco.DataAdapter.Fill(_DSDetailNameTree, NombreTablasDS.Tabla3)

                                ' The node belongs to the header table only if the header select
                                ' returns a column whose name equals the node's Tag. Otherwise the
                                ' detail table is used.
                                For Each column As DataColumn In _DSDetailNameTree.Tables(NombreTablasDS.Tabla3).Columns

                                    If column.ColumnName = txbTreeNodeName.Tag Then
                                        _IsHeader = True
                                        Exit For
                                    End If

                                Next


                                If _IsHeader Then
                                    TableName = _book.HeaderTableName
                                Else
                                    TableName = _book.DetailTableName
                                End If

                            End If


                            ' The "EDITOR " prefix before the path matches the TRE_NOM_TEXTO value
                            ' written by the insert below, so a later save finds the row this one
                            ' created. Each value goes through EscapaSql.
                            _CLSDataBook.SetDataAdapter_(ctSQL_Select & ctCampo_Book & EscapaSql(txbTreePath.Tag) & CampoSeparador _
                                                         & EscapaSql(txbTreeNodeName.Tag) & ctSQL_and & ctCampo_Tabla _
                                                         & "EDITOR " & EscapaSql(txbTreePath.Text) & ctSQL_and _
                                                         & ctCampo_Requerida & EscapaSql(TableName) & "'" & ctSQL_and _
                                                         & ctCampo_RamVariable & EscapaSql(txbTreeNodeName.Tag) & ctSQL_and _
                                                         & ctCampo_textovar & EscapaSql(txbTreeNodeName.Text) & "'")
                        Else
                            'Else Caso Regular - Tabla Detalle
                            TableName = txbTreePath.Text

                            ' For a value list, the tree path text serves as the table name, and
                            ' the node text fills the book, variable and text conditions.
                            _CLSDataBook.SetDataAdapter_(ctSQL_Select & ctCampo_Book & EscapaSql(txbTreeNodeName.Text) & ctSQL_and _
                                                       & ctCampo_column & EscapaSql(txbTreePath.Text) & ctSQL_and _
                                                       & ctCampo_Requerida & EscapaSql(TableName) & "'" & ctSQL_and _
                                                       & ctCampo_RamVariable & EscapaSql(txbTreeNodeName.Text) & ctSQL_and _
                                                       & ctCampo_textovar & EscapaSql(txbTreeNodeName.Text) & "'")


                        End If

                        ' Errors in the lookup or insert show only a warning. Execution then
                        ' continues to the plain property assignments below, so those are saved
                        ' even when the link is not.
                        Try


                            ' Registration runs once the entry has a table: the book's header or
                            ' detail table, or the tree path of a value list; otherwise the column
                            ' keeps its current link and only the plain properties below are saved.
                            If TableName.Trim <> String.Empty Then


                                _CLSDataBook.DataAdapter.Fill(_DSDetailNameTree, NombreTablasDS.Data)

                                ' Comparing with Nothing here tests for zero rows, meaning no
                                ' registration row exists yet.
                                If _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows.Count = Nothing Then

                                    'INSERTAR

                                    If _ListaValores = String.Empty Then

                                        ' The key is the book ID, the separator and the node Tag.
                                        ' CampoNumCreado stores the table name that a later load
                                        ' feeds to GetBookId.
                                        _DRBNG = _DSDetailNameTree.Tables(NombreTablasDS.Data).NewRow
                                        _DRBNG(CampoTreeName) = txbTreePath.Tag & CampoSeparador & txbTreeNodeName.Tag
                                        _DRBNG("TRE_NOM_TEXTO") = "EDITOR " & txbTreePath.Text
                                        _DRBNG(CampoNumCreado) = TableName
                                        _DRBNG("ID_DETALLE") = txbTreeNodeName.Tag
                                        _DRBNG("RAM_VARIABLE") = txbTreeNodeName.Text

                                        _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows.Add(_DRBNG)
                                        ' The table is cleared and refilled after the update so
                                        ' the ID_ROW assigned by the database can be read back. If
                                        ' several rows come back, the loop keeps the last one's
                                        ' ID.
                                        _CLSDataBook.DataAdapter.Update(_DSDetailNameTree.Tables(NombreTablasDS.Data))
                                        _DSDetailNameTree.Tables(NombreTablasDS.Data).Clear()

                                        _CLSDataBook.DataAdapter.Fill(_DSDetailNameTree, NombreTablasDS.Data)

                                        For Each Row_ As DataRow In _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows

                                            csw.Tabla_BNG = Row_.Item("ID_ROW")
                                            csw.Nombre_Campo_BNG = txbTreeNodeName.Tag

                                        Next

                                    Else

                                        ' The value-list insert writes the cached value-list
                                        ' fields along with the key columns, so they are stored
                                        ' again for the next load.
                                        _DRBNG = _DSDetailNameTree.Tables(NombreTablasDS.Data).NewRow
                                        _DRBNG(CampoTreeName) = CampoHdrLbl & txbTreeNodeName.Text
                                        _DRBNG("TRE_NOM_TEXTO") = CampoDetLbl & txbTreePath.Text
                                        _DRBNG(CampoNumCreado) = TableName
                                        _DRBNG("ID_DETALLE") = txbTreeNodeName.Text
                                        _DRBNG("RAM_VARIABLE") = txbTreeNodeName.Text

                                        _DRBNG("TEXTO") = _ListaValores
                                        _DRBNG("CAJA_18") = _ListaEsNum
                                        _DRBNG("CAJA_20") = _ListaRequerida
                                        _DRBNG("CAJA_67") = _ExpresionValidacion
                                        _DRBNG("CAJA_25") = _MsgValidacion


                                        _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows.Add(_DRBNG)
                                        _CLSDataBook.DataAdapter.Update(_DSDetailNameTree.Tables(NombreTablasDS.Data))
                                        _DSDetailNameTree.Tables(NombreTablasDS.Data).Clear()

                                        _CLSDataBook.DataAdapter.Fill(_DSDetailNameTree, NombreTablasDS.Data)

                                        For Each Row_ As DataRow In _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows

                                            csw.Tabla_BNG = Row_.Item("ID_ROW")
                                            csw.Nombre_Campo_BNG = txbTreeNodeName.Text

                                        Next

                                    End If

                                Else

                                    ' An existing row is reused. Only the first match is taken,
                                    ' and its ID_DETALLE becomes the field name.
                                    csw.Tabla_BNG = _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows(Nothing).Item("ID_ROW")
                                    csw.Nombre_Campo_BNG = _DSDetailNameTree.Tables(NombreTablasDS.Data).Rows(Nothing).Item("ID_DETALLE")

                                End If

                            End If




                        Catch ex As Exception
                            MessageBox.Show(MESSAGES.MSG003_PROPIEDADES_FunctionName & ex.Message, MESSAGES.TITLE_PROPIEDADES_Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try

                    Else

                        ' CInt of an empty Tag gives 0, which clears the link. A non-numeric Tag
                        ' throws, and the outer handler then skips all property assignments below.
                        csw.Tabla_BNG = CInt(txbTreePath.Tag)
                        csw.Nombre_Campo_BNG = txbTreeNodeName.Text

                    End If

                    csw.Descripcion = txbDescripcion.Text
                    ' A non-numeric tab index throws here. The description is already saved, but
                    ' the properties after this line are not.
                    csw.TabIndex = CInt(txbTabIndex.Text)
                    csw.Es_Campo_Llave_BNG = txBoxCampoLlave.Text
                    csw.Oculto = txBoxTextUser1.Text
                    csw.ActualizaCheca = txBoxTextUser2.Text
                    csw.SoloLectura = txBoxTextUser3.Text

                    csw.Nombre = TextBoxTextUser5.Text
                    csw.Documentacion = TextBoxTextUserEditor1.Text.Trim
                    csw.ValidacionEspecial = TextBoxTextUserMemoEdit1.Text.Trim

                    csw.FuncionEspecial = TextBoxTextUser8.Text.Trim

                    csw.FuncionAutomatica = txbCalculateFunction.Text
                    ' DefValue receives the check box state as "True" or "False".
                    csw.DefValue = ckebxIsEntity.Checked.ToString

                    csw.FunctionInParameters = tbxInsertIn.Text

                    csw.FunctionOutParameters = tbxInsertOut.Text

                    'Actualizar Colunas Ocultas
                    If String.Compare(csw.Oculto, MonthView.TextEditMADErStatus__ST__ST, True) = 0 Then
                        ' The column is hidden when Oculto equals this constant, ignoring case,
                        ' and shown otherwise.
                        csw.OcultaColumna()
                    Else
                        csw.MuestraColumna()
                    End If

                End If


            Catch ex As Exception
                ' The message names the method where the exception was raised, followed by its
                ' text.
                MessageBox.Show(MESSAGES.MSG003_PROPIEDADES_FunctionName & ex.TargetSite.Name & MESSAGES.MESSAGE_Error_Message & ex.Message, MESSAGES.TITLE_PROPIEDADES_Error, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        End Sub
#End Region

    End Class

End Namespace
