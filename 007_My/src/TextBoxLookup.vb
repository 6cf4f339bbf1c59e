' Opens pick-lists for a Windows Forms text box and writes the chosen entry back into it.
' RunCommand is the single public entry point and picks a handler by a key string. Each handler
' loads a DataTable, either by SQL through CONN_STRING_BOOK or from a business class, and passes
' it with column names to ayudaF4x_. When that call returns a row, the handler puts a display
' value into Text and an identifier into Tag. When ayudaF4x_ returns Nothing the box is left as it
' was, and keys that match no handler fall back to a file dialog.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Imports LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

''' <summary>
''' Holds only Shared members, so it is used without creating an instance.
''' </summary>
Public NotInheritable Class TextBoxLookup
    ''' <summary>
    ''' Compares b against the keys below in order, and several keys share one handler: "Cubo",
    ''' "AyNomeclaturasResumenGenerar" and "AyNomeclaturasREC1" all go to AyTablasServer. An
    ''' unmatched key ends in the file dialog d, so d must be supplied whenever b can be an unlisted
    ''' key.
    ''' </summary>
    Public Shared Sub RunCommand(a As Object, b As String, ByRef c As Integer, d As OpenFileDialog)
        ' a is converted to a TextBox here, before any branch runs, so a caller passing another
        ' kind of object fails at this line whatever the key.
        Dim f As Windows.Forms.TextBox = a
        If b = "Cubo" Then
            Call AyTablasServer(a)
        ElseIf b = "AyCuentasGasto" Then
            Call AyTablasNomencD(a)
        ElseIf b = "CodigoEst" Then
            Call ayuda_ReportesOLAP(a)
        ElseIf b = "ayProyectos" Then
            Call AyVistasServer(a)
        ElseIf b = "ayNomenclaturasDiario" Then
            Call AyNomenclaturasDiario(a)
        ElseIf b = "ayTablaNomenclaturasDiario" Then
            Call AyTablaNomenclaturasDiario(a)
        ElseIf b = "ayTablaNomenclaturasResumen" Then
        ElseIf b = "AyNomeclaturasResumen" Then
            Call AyNomenclaturasD(a)
        ElseIf b = "AyNomeclaturasCuentas" Then
            Call AyCubosOLAP(a)
        ElseIf b = "Grupos" Then
            Call AyCubosOLAP(a)
        ElseIf b = "ayNomenclaturasCuentas" Then
            Call ShowTaskHelp(a)
        ElseIf b = "AyNomeclaturasResumenGenerar" Then
            Call AyTablasServer(a)
        ElseIf b = "AyNomeclaturasREC1" Then
            Call AyTablasServer(a)
        ElseIf b = "AyudaGruposAgrupacion" Then
            Call AyTablasNomencCtas(a)
        ElseIf b = "ByTableSubSet" Then
            Call SubSetHelp(a)
        ElseIf b = "AyOLAPCubesEx17" Then
            Call OLAPCubeHelp(a)
        ElseIf b = "AyPoliticas" Then
            Call ayuda_Politica(a)
        Else
            ' Only an OK result changes the box, and Cancel leaves Text as it was. Tag is not
            ' touched on this path.
            If d.ShowDialog = DialogResult.OK Then
                f.Text = d.FileName
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists server tables from SQL_TABLASSERVER_1. The selected row's "[name]" column, trimmed,
    ''' becomes Text and its objid becomes Tag. Any exception, including a failed query, makes the
    ''' method return silently without a message.
    ''' </summary>
    Private Shared Sub AyTablasServer(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            sqlAd = New SqlClient.SqlDataAdapter(SQL.SQL_TABLASSERVER_1, sqlConn)
            Dim dt1 As New DataTable
            ' Fill opens the connection when it is closed and closes it again afterwards, which is
            ' why no explicit Open call appears in these handlers.
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, a.Text, "Tablas Server", "[name]", "[name]")
            If Not ck Is Nothing Then
                a.Text = ck("[name]").Trim
                a.Tag = ck("objid")
            End If
        Catch ex As Exception
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as AyTablasServer but uses the OLAP cube list query under the same
    ''' picker title. The returned rows must still carry "[name]" and objid columns.
    ''' </summary>
    Private Shared Sub AyCubosOLAP(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            sqlAd = New SqlClient.SqlDataAdapter(SQL.SQL_CUOB_COMMON_OLAP_CUBE_LIST, sqlConn)
            Dim dt1 As New DataTable
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, a.Text, "Tablas Server", "[name]", "[name]")
            If Not ck Is Nothing Then
                a.Text = ck("[name]").Trim
                a.Tag = ck("objid")
            End If
        Catch ex As Exception
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Takes a template list from CLS_EXCEL_IMPORT_LIST instead of running a query. TITULO goes to
    ''' Text and NUMERO, as a trimmed string, goes to Tag. Unlike the silent SQL handlers, a failure
    ''' here is reported in a message box.
    ''' </summary>
    Private Shared Sub AyNomenclaturasD(ByRef a As Windows.Forms.TextBox)
        Dim ck As DataRow
        Dim exp As Exception
        Dim dt1 As New DataTable
        Try
            ck = ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllCommonTemplatesList, a.Text, "Nomenclaturas ", "TITULO", "TITULO")

            If Not ck Is Nothing Then
                a.Text = ck("TITULO").ToString.Trim
                a.Tag = ck("NUMERO").ToString.Trim

            End If
        Catch exp
            MessageBox.Show("Error al obtener los datos: " + exp.Message, "Error")
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Merges tables and views into one four-column table so the user picks from both in a single
    ''' list. Fila marks the source, "1" for a table and "2" for a view, and the other columns
    ''' change meaning with it. For a table Hoja holds objid and Accion is 0; for a view Hoja holds
    ''' TABLE_NAME and Accion holds objid.
    ''' </summary>
    Private Shared Sub AyTablasNomencD(ByRef a As Windows.Forms.TextBox)
        Dim sqlCon As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim dt As DataTable
        Dim ck As DataRow
        Dim ncols, i As Integer
        Dim SQLTexto As String
        Try
            dt = New DataTable
            Dim colNumero As New DataColumn("Fila")
            dt.Columns.Add(colNumero)
            Dim colNombre As New DataColumn("Hoja")
            dt.Columns.Add(colNombre)
            Dim colTabla As New DataColumn("Codigo")
            dt.Columns.Add(colTabla)
            Dim colNRows As New DataColumn("Accion")
            dt.Columns.Add(colNRows)

            sqlCon = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            SQLTexto = SQL.SQL_TABLASSERVER_1
            sqlAd = New SqlClient.SqlDataAdapter(SQLTexto, sqlCon)
            Dim dt1 As New DataTable
            sqlAd.Fill(dt1)
            ncols = dt1.Rows.Count
            ' Counting from 1 and reading Rows(i - 1) visits every row once; with zero rows the
            ' loop body never runs.
            For i = 1 To ncols
                Dim row1 As DataRow = dt.NewRow()
                row1("Fila") = "1"
                row1("Hoja") = dt1.Rows(i - 1)("objid")
                row1("Codigo") = dt1.Rows(i - 1)("[name]")
                row1("Accion") = 0
                dt.Rows.Add(row1)
            Next
            SQLTexto = SQL.SQL_VISTASSERVER
            sqlAd = New SqlClient.SqlDataAdapter(SQLTexto, sqlCon)
            dt1 = New DataTable
            sqlAd.Fill(dt1)
            ncols = dt1.Rows.Count
            For i = 1 To ncols
                Dim row2 As DataRow = dt.NewRow()
                row2("Fila") = "2"
                row2("Hoja") = dt1.Rows(i - 1)("TABLE_NAME")
                row2("Codigo") = dt1.Rows(i - 1)("TABLE_NAME")
                row2("Accion") = dt1.Rows(i - 1)("objid")

                dt.Rows.Add(row2)
            Next

            ck = ayudaF4x_(dt, a.Text, "Tablas Server", "Codigo", "[name]", "Fila", "Fila")
            If Not ck Is Nothing Then
                a.Text = ck("Codigo").Trim
                a.Tag = ck("Hoja")
                ' A view row gets a combined Tag of its objid, a semicolon and its name, while a
                ' table row keeps only its objid. For example, a view with Accion 42 and Hoja
                ' "V_DATOS" gives Tag "42;V_DATOS".
                If ck("Fila") = "2" Then
                    a.Tag = ck("Accion") & ";" & a.Tag
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Gene> 0 ciando la tabla de datos: " + ex.Message)
            Return
        Finally
            sqlCon.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same pattern as AyTablasServer over SQL_TABLASSERVER_5, with a nomenclature title.
    ''' Errors return silently.
    ''' </summary>
    Private Shared Sub AyTablasNomencCtas(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            sqlAd = New SqlClient.SqlDataAdapter(SQL.SQL_TABLASSERVER_5, sqlConn)
            Dim dt1 As New DataTable
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, a.Text, "Nomenclaturas ", "[name]", "[name]")
            If Not ck Is Nothing Then
                a.Text = ck("[name]").Trim
                a.Tag = ck("objid")
            End If
        Catch ex As Exception
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Public and takes an Object, so Text and Tag are reached by late binding. Column positions,
    ''' not names, drive the result: column 2 of the task help table becomes Text and column 0
    ''' becomes Tag. Reordering that table's columns therefore changes what is written.
    ''' </summary>
    Public Shared Sub ShowTaskHelp(ByVal value As Object)
        Dim dt1 As DataTable
        Dim ck As DataRow
        Try
            dt1 = New CLS_TaskList().GetSimpleHelpTable
            ck = ayudaF4x_(dt1, CStr(value.Text), "Grupos de Estudio", dt1.Columns(0).ColumnName, ResourceStrings.GetString(-389334618), dt1.Columns(2).ColumnName, "Nombre", "", "", "", "")
            If Not ck Is Nothing Then

                value.Text = ck(dt1.Columns(2).ColumnName).ToString.Trim()
                ' Concatenating with String.Empty stores a string in Tag rather than the raw cell
                ' object.
                value.Tag = String.Empty & ck(dt1.Columns(0).ColumnName)
            End If
        Catch exp As Exception
            MessageBox.Show(String.Format("<Ayuda_GrupoEstudio> {0}", exp.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Checks that the report table has rows before opening the picker, and tells the user when no
    ''' reports are defined. The acronimo column becomes Text and "Atributo OLAP" becomes Tag. The
    ''' empty Catch swallows every error, so a failure after Text is written leaves Text set and Tag
    ''' unchanged.
    ''' </summary>
    Private Shared Sub ayuda_ReportesOLAP(ByRef a As Windows.Forms.TextBox)
        Dim dt1 As DataTable
        Dim ck As DataRow
        Try
            dt1 = New DataTable
            dt1 = CLS_Reportes.getAllReports()

            If Not dt1 Is Nothing AndAlso dt1.Rows.Count > 0 Then
                ck = ayudaF4x_(dt1, a.Text, "Reportes OLAP", "acronimo", "objid")
                If Not ck Is Nothing Then

                    a.Text = ck("acronimo").Trim
                    a.Tag = ck("Atributo OLAP")
                End If
            Else
                MsgBox("No se han definido Reportes OLAP", MsgBoxStyle.OkOnly)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Picks a view and builds Tag as "objid;TABLE_NAME". When the chosen row has a positive
    ''' numeric objid, that value is used directly. Otherwise a second query, built from a value in
    ''' the chosen row, looks up matching tables and the objid is taken from its result.
    ''' </summary>
    Private Shared Sub AyVistasServer(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Dim SQLTexto As String
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            SQLTexto = SQL.SQL_VISTASSERVER
            sqlAd = New SqlClient.SqlDataAdapter(SQLTexto, sqlConn)
            dt1 = New DataTable
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, a.Text, ResourceStrings.GetString(-389334928), "TABLE_NAME", "[name]")
            If Not ck Is Nothing Then
                a.Text = ck("TABLE_NAME").Trim
                a.Tag = "" & ck("TABLE_NAME")
                ' AndAlso stops at the first failing test, so the > 0 comparison only runs on a
                ' non-null numeric value. For example, objid 15 and TABLE_NAME "VW" give Tag
                ' "15;VW".
                If Not IsDBNull(ck("objid")) AndAlso IsNumeric(ck("objid")) AndAlso ck("objid") > 0 Then
                    a.Tag = ck("objid") & ";" & a.Tag
                Else
                    SQLTexto = String.Format(ResourceStrings.GetString(-389334934), ck(ResourceStrings.GetString(-389334827)))
                    Dim sqlAdTablas As New SqlClient.SqlDataAdapter(SQLTexto, sqlConn)
                    dt2 = New DataTable
                    sqlAdTablas.Fill(dt2)
                    ' With several matches the user is asked again, one match is taken without
                    ' asking, and no match is reported. In the cancelled and empty cases both Text
                    ' and Tag are cleared, so no name is left without an id. For example, a single
                    ' match with objid 17 for view "VW" gives Tag "17;VW".
                    If dt2.Rows.Count > 1 Then
                        Dim ckTabla As DataRow = ayudaF4x_(dt2, "", "Tablas Server", "[name]", "[name]")
                        If Not ckTabla Is Nothing Then
                            a.Tag = ckTabla("objid") & ";" & a.Tag
                        Else
                            MessageBox.Show(ResourceStrings.GetString(-389334848), ResourceStrings.GetString(-389334802), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            a.Text = ""
                            a.Tag = ""
                        End If
                    ElseIf dt2.Rows.Count = 1 Then
                        a.Tag = dt2.Rows(0)("objid") & ";" & a.Tag
                    Else
                        MessageBox.Show(ResourceStrings.GetString(-389334895), ResourceStrings.GetString(-389334181), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        a.Text = ""
                        a.Tag = ""
                    End If
                End If
            End If
        Catch ex As Exception
            ' ck is set only when the first pick returns a row, so the box is cleared only if the
            ' failure came after a selection. A failure while loading the views leaves the box
            ' untouched.
            If Not ck Is Nothing Then
                a.Text = ""
                a.Tag = ""
            End If
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs a query taken from ResourceStrings and passes an empty string, not the box's current
    ''' text, to the picker. One column of the chosen row goes to Text and another, as a string,
    ''' goes to Tag. Error messages include the failing method's name from ex.TargetSite along with
    ''' the exception message.
    ''' </summary>
    Private Shared Sub AyNomenclaturasDiario(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            sqlAd = New SqlClient.SqlDataAdapter(ResourceStrings.GetString(-389334199), sqlConn)
            Dim dt1 As New DataTable
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, "", ResourceStrings.GetString(-389334060), ResourceStrings.GetString(-389334618), ResourceStrings.GetString(-389334618),
                           ResourceStrings.GetString(-389334068), "ayNomenclaturasDiario", ResourceStrings.GetString(-389334019), ResourceStrings.GetString(-389334034))
            If Not ck Is Nothing Then
                a.Text = ck(ResourceStrings.GetString(-389334068)).Trim
                a.Tag = "" & ck(ResourceStrings.GetString(-389334618))
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389334125) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message,
                            ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Differs from AyNomenclaturasDiario only in the query text and the first part of the error
    ''' message. The picker call and the columns read from the row are identical, so both queries
    ''' must return the same result columns.
    ''' </summary>
    Private Shared Sub AyTablaNomenclaturasDiario(ByRef a As Windows.Forms.TextBox)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlAd As SqlDataAdapter = Nothing
        Dim ck As DataRow
        Try
            sqlConn = New SqlClient.SqlConnection(CONN_STRING_BOOK)
            sqlAd = New SqlClient.SqlDataAdapter(ResourceStrings.GetString(-389334087), sqlConn)
            Dim dt1 As New DataTable
            sqlAd.Fill(dt1)
            ck = ayudaF4x_(dt1, "", ResourceStrings.GetString(-389334060), ResourceStrings.GetString(-389334618), ResourceStrings.GetString(-389334618),
                           ResourceStrings.GetString(-389334068), "ayNomenclaturasDiario", ResourceStrings.GetString(-389334019), ResourceStrings.GetString(-389334034))
            If Not ck Is Nothing Then
                a.Text = ck(ResourceStrings.GetString(-389334068)).Trim
                a.Tag = "" & ck(ResourceStrings.GetString(-389334618))
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389334515) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message,
                            ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        Finally
            sqlConn.Dispose()
            sqlAd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the policy help table from CLS_PolicyBAL. Dependencia becomes Text and Documento
    ''' becomes Tag, both as trimmed strings. Errors are reported in a message box.
    ''' </summary>
    Private Shared Sub ayuda_Politica(ByRef a As Windows.Forms.TextBox)
        Dim row As DataRow
        Dim exp As Exception
        Dim dt As New DataTable
        Try
            row = ayudaF4x_(New CLS_PolicyBAL().GetSimpleHelpTable, a.Text,
                "Cuerpos Dependencia", "Dependencia", "[name]", "Documento",
                "Documento", String.Empty, String.Empty, String.Empty, String.Empty)
            If Not row Is Nothing Then
                a.Text = row("Dependencia").ToString.Trim
                a.Tag = row("Documento").ToString.Trim
            End If
        Catch exp
            MessageBox.Show("Error al obtener los datos: " + exp.Message, "Error")
            Return
        End Try
    End Sub
End Class
