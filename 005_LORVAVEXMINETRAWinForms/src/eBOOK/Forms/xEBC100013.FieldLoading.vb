' Loads a template's field definitions from the database into the lvCampos list view. CargarCampos
' sends three queries, each keyed by the template number, through the form's shared SqlData
' adapter into one DataSet. It then walks each of the three result tables in turn, building one
' CLS_ListViewItem per row and appending it to lvCampos. Items appear in the order of the first
' table's rows, then the second's, then the third's. All three queries finish before any item is
' added, so a failed query leaves the list view unchanged.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.WinForms.eBOOK

Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm
    ''' <summary>
    ''' Plantilla is appended straight onto each query's text, so its decimal text becomes part of
    ''' the SQL. Existing items in lvCampos are not cleared here, so calling this twice adds the
    ''' fields twice.
    ''' </summary>
    Private Sub CargarCampos(ByVal Plantilla As Integer)
        ' A single DataSet holds all three result tables. The tables are told apart by the names
        ' passed to Fill and read back later through the same Global.y.a keys.
        Dim ds As New DataSet(Global.y.a(183045864))
        Dim dRow As DataRow
        Dim Row As CLS_ListViewItem
        Try
            ' The adapter and its SelectCommand are shared through SqlData. Each query overwrites
            ' the CommandText, so each Fill must run before the text is replaced for the next
            ' query.
            CType(SqlData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText =
                Global.y.a(183051279) _
                & Plantilla

            ' Fill with a table name loads the rows into a table of that name in ds. The loop
            ' below reads this table through the same key.
            CType(SqlData, CLS_SQL_DATA).DataAdapter.Fill(ds, Global.y.a(183045826))


            ' The second query reuses the same adapter with new text. Its rows go to a separate
            ' table, so they do not mix with the first result.
            CType(SqlData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText =
                Global.y.a(183052254) _
                & Plantilla

            CType(SqlData, CLS_SQL_DATA).DataAdapter.Fill(ds, Global.y.a(183053644))


            ' The third query fills its own table. Only after this call does the code start
            ' building list items.
            CType(SqlData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText =
                Global.y.a(183051388) _
                & Plantilla

            CType(SqlData, CLS_SQL_DATA).DataAdapter.Fill(ds, Global.y.a(183053657))


            ' The loop is skipped when the first query returns no rows.
            If ds.Tables(Global.y.a(183045826)).Rows.Count <> 0 Then

                For Each dRow In ds.Tables(Global.y.a(183045826)).Rows

                    ' Items from this table are built with the constructor argument True. Items
                    ' from the other two tables pass the form's Inserted value instead.
                    Row = New CLS_ListViewItem(True)

                    ' Every item gets the form's current ID and idMaximo, the same for all rows of
                    ' all three tables.
                    Row.ID = ID
                    Row.idMaximo = idMaximo

                    ' The numeric type column picks the item's TipoCampo. The values 1, 2 and 3
                    ' each map to their own string, and any other value, such as 4 or 0, falls to
                    ' the Else branch.
                    If dRow(Global.y.a(183046816)) = 1 Then
                        Row.TipoCampo = Global.y.a(183252574)
                    ElseIf dRow(Global.y.a(183046816)) = 2 Then
                        Row.TipoCampo = Global.y.a(183282273)
                    ElseIf dRow(Global.y.a(183046816)) = 3 Then
                        Row.TipoCampo = Global.y.a(183282291)
                    Else
                        Row.TipoCampo = Global.y.a(183282184)
                    End If

                    ' Each column is copied only when it is not DBNull. A null column leaves that
                    ' property at whatever CLS_ListViewItem sets by default. Text columns in this
                    ' loop are trimmed before assignment.
                    If Not IsDBNull(dRow(Global.y.a(183046737))) Then Row.TipoSec = dRow(Global.y.a(183046737)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046828))) Then Row.Descripcion = dRow(Global.y.a(183046828)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046847))) Then Row.Obligatorio = dRow(Global.y.a(183046847))
                    If Not IsDBNull(dRow(Global.y.a(183046792))) Then Row.Configuracion = dRow(Global.y.a(183046792))
                    If Not IsDBNull(dRow(Global.y.a(183046805))) Then Row.Campo_Padre = dRow(Global.y.a(183046805)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046885))) Then Row.Campo_Filtro = dRow(Global.y.a(183046885)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046906))) Then Row.Tabla_BNG = dRow(Global.y.a(183046906))
                    If Not IsDBNull(dRow(Global.y.a(183046852))) Then Row.Nombre_Campo_BNG = dRow(Global.y.a(183046852)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183000187))) Then Row.Es_Campo_Llave_BNG = dRow(Global.y.a(183000187))
                    If Not IsDBNull(dRow(Global.y.a(183046874))) Then Row.ID_Plantilla = dRow(Global.y.a(183046874))
                    ' Oculto is set to the same fixed value for every item, whatever the row
                    ' holds.
                    Row.Oculto = Global.y.a(183285221)
                    If Not IsDBNull(dRow(Global.y.a(183046921))) Then Row.SoloLectura = dRow(Global.y.a(183046921))
                    If Not IsDBNull(dRow(Global.y.a(183046943))) Then Row.Longitud = dRow(Global.y.a(183046943))
                    If Not IsDBNull(dRow(Global.y.a(183047022))) Then Row.Width = dRow(Global.y.a(183047022))
                    If Not IsDBNull(dRow(Global.y.a(183047034))) Then Row.TabIndex = dRow(Global.y.a(183047034))
                    ' ID_Datos is always reset to 0 for items built here.
                    Row.ID_Datos = 0
                    If Not IsDBNull(dRow(Global.y.a(183046996))) Then Row.Duplicado = dRow(Global.y.a(183046996))
                    If Not IsDBNull(dRow(Global.y.a(182993409))) Then Row.Multiple = dRow(Global.y.a(182993409))
                    If Not IsDBNull(dRow(Global.y.a(183047072))) Then Row.EsCampoBase = dRow(Global.y.a(183047072))
                    If Not IsDBNull(dRow(Global.y.a(183047090))) Then Row.Relacional = dRow(Global.y.a(183047090))
                    If Not IsDBNull(dRow(Global.y.a(183451185))) Then Row.Nombre = dRow(Global.y.a(183451185))
                    If Not IsDBNull(dRow(Global.y.a(183047100))) Then Row.Documentacion = dRow(Global.y.a(183047100))
                    If Not IsDBNull(dRow(Global.y.a(183047056))) Then Row.ValidacionEspecial = dRow(Global.y.a(183047056))
                    If Not IsDBNull(dRow(Global.y.a(183047140))) Then Row.FuncionEspecial = dRow(Global.y.a(183047140))
                    If Not IsDBNull(dRow(Global.y.a(183047157))) Then Row.FuncionAutomatica = dRow(Global.y.a(183047157))
                    If Not IsDBNull(dRow(Global.y.a(183046191))) Then Row.Multilinea = dRow(Global.y.a(183046191))
                    If Not IsDBNull(dRow(Global.y.a(183045839))) Then Row.HourType = dRow(Global.y.a(183045839))
                    If Not IsDBNull(dRow(Global.y.a(183046204))) Then Row.FieldIsEmail = dRow(Global.y.a(183046204))
                    ' addItem hands the finished item to lvCampos. A failure partway through a
                    ' later row leaves the items added so far in the list view.
                    Row.addItem(lvCampos)
                Next
            End If

            ' The second table's rows become items with a single fixed TipoCampo. They read some
            ' properties, such as Descripcion and Obligatorio, from columns with different keys
            ' than the first table uses.
            If ds.Tables(Global.y.a(183053644)).Rows.Count <> 0 Then

                For Each dRow In ds.Tables(Global.y.a(183053644)).Rows

                    ' This item starts from the form's Inserted flag rather than the literal True
                    ' used for the first table.
                    Row = New CLS_ListViewItem(Inserted)

                    Row.ID = ID
                    Row.idMaximo = idMaximo

                    ' Rows of the second table all share this one TipoCampo string; no per-row
                    ' type column is consulted.
                    Row.TipoCampo = Global.y.a(183270878)

                    If Not IsDBNull(dRow(Global.y.a(183046737))) Then Row.TipoSec = dRow(Global.y.a(183046737)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183294979))) Then Row.Descripcion = dRow(Global.y.a(183294979)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046281))) Then Row.Obligatorio = dRow(Global.y.a(183046281))
                    If Not IsDBNull(dRow(Global.y.a(183046299))) Then Row.Configuracion = dRow(Global.y.a(183046299))
                    ' In this loop only TipoSec and Descripcion are trimmed. Campo_Padre,
                    ' Campo_Filtro and Nombre_Campo_BNG are assigned as read.
                    If Not IsDBNull(dRow(Global.y.a(183046805))) Then Row.Campo_Padre = dRow(Global.y.a(183046805))
                    If Not IsDBNull(dRow(Global.y.a(183046885))) Then Row.Campo_Filtro = dRow(Global.y.a(183046885))
                    If Not IsDBNull(dRow(Global.y.a(183046906))) Then Row.Tabla_BNG = dRow(Global.y.a(183046906))
                    If Not IsDBNull(dRow(Global.y.a(183046852))) Then Row.Nombre_Campo_BNG = dRow(Global.y.a(183046852))
                    If Not IsDBNull(dRow(Global.y.a(183000187))) Then Row.Es_Campo_Llave_BNG = dRow(Global.y.a(183000187))
                    If Not IsDBNull(dRow(Global.y.a(183046874))) Then Row.ID_Plantilla = dRow(Global.y.a(183046874))
                    Row.Oculto = Global.y.a(183285221)
                    If Not IsDBNull(dRow(Global.y.a(183046921))) Then Row.SoloLectura = dRow(Global.y.a(183046921))
                    If Not IsDBNull(dRow(Global.y.a(183047034))) Then Row.TabIndex = dRow(Global.y.a(183047034))
                    ' Password, TablaPassword and WebService are filled only for items from the
                    ' second table. Items from the other two tables leave them at their defaults.
                    If Not IsDBNull(dRow(Global.y.a(183046373))) Then Row.Password = dRow(Global.y.a(183046373))
                    If Not IsDBNull(dRow(Global.y.a(183046388))) Then Row.TablaPassword = dRow(Global.y.a(183046388))
                    Row.ID_Datos = 0
                    If Not IsDBNull(dRow(Global.y.a(183046357))) Then Row.WebService = dRow(Global.y.a(183046357))
                    If Not IsDBNull(dRow(Global.y.a(183046996))) Then Row.Duplicado = dRow(Global.y.a(183046996))
                    If Not IsDBNull(dRow(Global.y.a(183047072))) Then Row.EsCampoBase = dRow(Global.y.a(183047072))
                    If Not IsDBNull(dRow(Global.y.a(183047090))) Then Row.Relacional = dRow(Global.y.a(183047090))
                    If Not IsDBNull(dRow(Global.y.a(183451185))) Then Row.Nombre = dRow(Global.y.a(183451185))
                    If Not IsDBNull(dRow(Global.y.a(183047100))) Then Row.Documentacion = dRow(Global.y.a(183047100))
                    If Not IsDBNull(dRow(Global.y.a(183047056))) Then Row.ValidacionEspecial = dRow(Global.y.a(183047056))
                    If Not IsDBNull(dRow(Global.y.a(183047140))) Then Row.FuncionEspecial = dRow(Global.y.a(183047140))
                    If Not IsDBNull(dRow(Global.y.a(183047157))) Then Row.FuncionAutomatica = dRow(Global.y.a(183047157))
                    Row.addItem(lvCampos)
                Next
            End If

            ' The third table's rows get their own fixed TipoCampo. Besides the properties the
            ' tables share, they carry Validacion, Formula, OrdenCalculo, Letra and the two link
            ' properties.
            If ds.Tables(Global.y.a(183053657)).Rows.Count <> 0 Then

                For Each dRow In ds.Tables(Global.y.a(183053657)).Rows

                    Row = New CLS_ListViewItem(Inserted)

                    Row.ID = ID
                    Row.idMaximo = idMaximo

                    ' Rows of the third table all share this one TipoCampo string.
                    Row.TipoCampo = Global.y.a(183282196)

                    If Not IsDBNull(dRow(Global.y.a(183046737))) Then Row.TipoSec = dRow(Global.y.a(183046737)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046442))) Then Row.Descripcion = dRow(Global.y.a(183046442)).Trim()
                    If Not IsDBNull(dRow(Global.y.a(183046453))) Then Row.Obligatorio = dRow(Global.y.a(183046453))
                    If Not IsDBNull(dRow(Global.y.a(183046401))) Then Row.Configuracion = dRow(Global.y.a(183046401))
                    If Not IsDBNull(dRow(Global.y.a(183046805))) Then Row.Campo_Padre = dRow(Global.y.a(183046805))
                    If Not IsDBNull(dRow(Global.y.a(183046885))) Then Row.Campo_Filtro = dRow(Global.y.a(183046885))
                    If Not IsDBNull(dRow(Global.y.a(183046906))) Then Row.Tabla_BNG = dRow(Global.y.a(183046906))
                    If Not IsDBNull(dRow(Global.y.a(183046852))) Then Row.Nombre_Campo_BNG = dRow(Global.y.a(183046852))
                    If Not IsDBNull(dRow(Global.y.a(183000187))) Then Row.Es_Campo_Llave_BNG = dRow(Global.y.a(183000187))
                    If Not IsDBNull(dRow(Global.y.a(183046874))) Then Row.ID_Plantilla = dRow(Global.y.a(183046874))
                    Row.Oculto = Global.y.a(183285221)
                    If Not IsDBNull(dRow(Global.y.a(183046921))) Then Row.SoloLectura = dRow(Global.y.a(183046921))
                    If Not IsDBNull(dRow(Global.y.a(183046996))) Then Row.Duplicado = dRow(Global.y.a(183046996))
                    If Not IsDBNull(dRow(Global.y.a(183047034))) Then Row.TabIndex = dRow(Global.y.a(183047034))
                    ' Validacion is read only from the third table.
                    If Not IsDBNull(dRow(Global.y.a(183046413))) Then Row.Validacion = dRow(Global.y.a(183046413))
                    Row.ID_Datos = 0
                    ' Formula, OrdenCalculo and Letra are set only for items from the third table.
                    ' A DBNull in any of them leaves the item's default in place.
                    If Not IsDBNull(dRow(Global.y.a(183046507))) Then Row.Formula = dRow(Global.y.a(183046507))
                    If Not IsDBNull(dRow(Global.y.a(183046517))) Then Row.OrdenCalculo = dRow(Global.y.a(183046517))
                    If Not IsDBNull(dRow(Global.y.a(183046472))) Then Row.Letra = dRow(Global.y.a(183046472))
                    If Not IsDBNull(dRow(Global.y.a(183047072))) Then Row.EsCampoBase = dRow(Global.y.a(183047072))
                    If Not IsDBNull(dRow(Global.y.a(183047090))) Then Row.Relacional = dRow(Global.y.a(183047090))
                    If Not IsDBNull(dRow(Global.y.a(183451185))) Then Row.Nombre = dRow(Global.y.a(183451185))
                    If Not IsDBNull(dRow(Global.y.a(183047100))) Then Row.Documentacion = dRow(Global.y.a(183047100))
                    If Not IsDBNull(dRow(Global.y.a(183047056))) Then Row.ValidacionEspecial = dRow(Global.y.a(183047056))
                    If Not IsDBNull(dRow(Global.y.a(183047140))) Then Row.FuncionEspecial = dRow(Global.y.a(183047140))
                    If Not IsDBNull(dRow(Global.y.a(183047157))) Then Row.FuncionAutomatica = dRow(Global.y.a(183047157))
                    If Not IsDBNull(dRow(Global.y.a(183046582))) Then Row.LinkaVista = dRow(Global.y.a(183046582))
                    If Not IsDBNull(dRow(Global.y.a(183046484))) Then Row.LinkToBook = dRow(Global.y.a(183046484))
                    ' The column is read only when the result set contains it. Indexing a DataRow
                    ' by a missing column name throws, which would end the whole load in the Catch
                    ' block.
                    If ds.Tables(Global.y.a(183053657)).Columns.Contains(Global.y.a(183046567)) Then

                        If Not IsDBNull(dRow(Global.y.a(183046567))) Then Row.UseColor = dRow(Global.y.a(183046567))

                    End If
                    ' Third-table items are appended after all first- and second-table items, so
                    ' they appear last in lvCampos.
                    Row.addItem(lvCampos)
                Next
            End If

        Catch ex As Exception
            ' Any exception ends the load and shows an error box built from the failing method's
            ' name and message. Nothing is rethrown, so the caller does not learn that loading
            ' failed, and lvCampos keeps any items already added.
            MessageBox.Show(String.Format(Global.y.a(183282503), ex.TargetSite.Name, ex.Message), Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
