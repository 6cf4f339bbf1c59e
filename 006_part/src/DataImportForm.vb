Imports System.Data.SqlClient
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

''' <summary>
''' Drives a four-page import wizard whose pages are connection, table, column and block name.
''' Exactly one page is enabled and brought to front at a time, and every navigation handler repeats
''' that pattern. The source is either a SQL Server database reached through the four connection
''' boxes or a file chosen in file mode. FinishBlock then turns the chosen table and columns into a
''' template, a block and their registration rows on the system database.
''' </summary>
Public NotInheritable Class DataImportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the source connection string. It stays empty until Go2Page2 accepts the connection
    ''' fields in database mode, and it is cleared again when validation fails. loadTransactionTable
    ''' reads columns through it, and FinishBlock refuses to continue in database mode while it is
    ''' empty.
    ''' </summary>
    Dim sConnectionString As String
    ''' <summary>
    ''' Holds one DataTable per worksheet of the chosen spreadsheet. LoadSchema fills it through its
    ''' ByRef parameter and sets it to Nothing when loading fails. LoadSchemaSource_ picks a table
    ''' from it by TableListBox.SelectedIndex, so its table order must match the sheet order shown
    ''' in the list.
    ''' </summary>
    Private ds1 As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Starting empty makes FinishBlock treat the form as not connected until Go2Page2 has
        ' built a string.
        sConnectionString = String.Empty
    End Sub

    ''' <summary>
    ''' Builds the string from the trimmed boxes: ServerTextBox feeds DataSource, DatabaseTextBox
    ''' feeds UserID, PasswordTextBox feeds Password and UserTextBox feeds InitialCatalog. The same
    ''' boxes play the same roles later: DatabaseTextBox is the remote login in
    ''' sp_addlinkedsrvlogin, and UserTextBox is the database part of four-part names. Renaming or
    ''' rewiring one place therefore means changing all of them. SqlConnectionStringBuilder quotes
    ''' each value, so characters such as semicolons cannot split the string.
    ''' </summary>
    Private Function BuildConnectionString() As String
        Dim builder As New SqlConnectionStringBuilder()
        builder.DataSource = ServerTextBox.Text.Trim
        builder.UserID = DatabaseTextBox.Text.Trim
        builder.Password = PasswordTextBox.Text.Trim
        builder.InitialCatalog = UserTextBox.Text.Trim
        Return builder.ConnectionString
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' literal, in concatenated SQL
    ''' or in a DataTable.Select filter. The caller supplies the surrounding quotes; for example
    ''' O'Brien becomes O''Brien. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket inside it, so my]tab becomes
    ''' [my]]tab]. The preview query uses it for each part of its four-part name.
    ''' </summary>
    Private Shared Function SqlName(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return "[" & value.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Items are DataRowView objects only when the checklist is bound to the INFORMATION_SCHEMA
    ''' column table in database mode. In file mode the items are plain column-name strings, so the
    ''' fallback is returned instead. TABLE_SCHEMA then becomes an empty string, and COLUMN_NAME
    ''' falls back to the item text itself.
    ''' </summary>
    Private Shared Function CheckedItemField(ByVal item As Object, ByVal field As String, ByVal fallback As String) As String
        Dim rowView As DataRowView = TryCast(item, DataRowView)
        If rowView Is Nothing Then Return fallback
        Return rowView(field).ToString
    End Function

    ''' <summary>
    ''' Every page's cancel button disposes the form at once, without confirmation and without going
    ''' through Close.
    ''' </summary>
    Private Sub CancelOperation(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionCancelButton.Click, TableCancelButton.Click, ColumnCancelButton.Click, BlockNameCancelButton.Click
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the same check as Next on the connection page, including its side effect of registering
    ''' a linked server. CanConnect reports its own failures, so only success shows a message here.
    ''' </summary>
    Private Sub ReportarEntity(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestConnectionButton.Click
        Try
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            If CanConnect() Then
                MsgBox("Mueve los elementos en la plantilla de importación para q mapees el documento.")
            End If

        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' On load, the wizard starts on the connection page. It passes True to prilazaRedDOHelpProv,
    ''' which enables the database fields and disables the file fields whatever the checkbox shows.
    ''' </summary>
    Private Sub Page1toStep1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ConnectionPage.Enabled = True
            ConnectionPage.BringToFront()
            TablePage.Enabled = False
            ColumnPage.Enabled = False
            BlockNamePage.Enabled = False
            Me.prilazaRedDOHelpProv(True)
            Me.ServerTextBox.Focus()
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the first page through IsEntityCorrect, then fills the table page. In database
    ''' mode it lists user tables (sysobjects rows with xtype 'U') over the source connection. In
    ''' file mode LoadFileSource chooses and shows the next page itself, so Exit Sub skips the
    ''' generic page switch below while Finally still resets the status text and cursor.
    ''' </summary>
    Private Sub Go2Page2(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionNextButton.Click
        Dim dt As DataTable
        Try
            If IsEntityCorrect() Then
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                StatusBar.Panels(1).Text = "Listing Documents..."
                ' DoEvents lets the status text and wait cursor repaint before the blocking query
                ' runs.
                System.Windows.Forms.Application.DoEvents()
                If Not ImportFromFileCheckBox.Checked Then
                    Me.sConnectionString = BuildConnectionString()
                    Dim da As New CLS_DATA(Me.sConnectionString)
                    da.SetDataAdapter_("SELECT name FROM sysobjects WHERE xtype ='U'")
                    dt = New DataTable("DOCUMENTO")
                    da.DataAdapter.Fill(dt)
                    ' With zero tables, the table page is still shown but its Next button is
                    ' disabled.
                    If dt.Rows.Count = 0 Then
                        TableNextButton.Enabled = False
                    Else
                        TableNextButton.Enabled = True
                    End If
                    ' Both DisplayMember and ValueMember are "name", so SelectedValue later yields
                    ' the bare table name used in INFORMATION_SCHEMA filters and in the four-part
                    ' names.
                    TableListBox.DataSource = dt
                    TableListBox.DisplayMember = "name"
                    TableListBox.ValueMember = "name"
                    TableTitleLabel.Text = "Define the transaccion."
                    TableDescriptionLabel.Text = "Seleccione la tabla de la base de datos."
                Else
                    TableTitleLabel.Text = "Defina la hoja de datos."
                    TableDescriptionLabel.Text = "Seleccione la hoja que contiene los datos."
                    LoadFileSource()
                    Exit Sub
                End If
                TableBackButton.Enabled = True
                TablePage.Enabled = True
                TablePage.BringToFront()
                ConnectionPage.Enabled = False
                ColumnPage.Enabled = False
                BlockNamePage.Enabled = False
                TableListBox.Focus()
            Else
                ' Clearing the string on failed validation keeps FinishBlock's connection guard
                ' active, even when an earlier attempt had succeeded.
                Me.sConnectionString = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            StatusBar.Panels(1).Text = String.Empty
            Cursor = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Goes back from the table page to the connection page. The stored connection string is kept
    ''' until Next is pressed again.
    ''' </summary>
    Private Sub Page1toStep2(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableBackButton.Click
        ConnectionPage.Enabled = True
        ConnectionPage.BringToFront()
        TablePage.Enabled = False
        ColumnPage.Enabled = False
        BlockNamePage.Enabled = False
        ServerTextBox.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Goes back from the column page. Database mode and .XLS files return to the sheet or table
    ''' list. Other files never showed the table page, because LoadFileSource went straight to the
    ''' columns, so they return to the connection page. The extension is upper-cased first, so
    ''' ".xls" matches but ".xlsx" takes the connection-page branch.
    ''' </summary>
    Private Sub Page2toStep1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnBackButton.Click
        If Not ImportFromFileCheckBox.Checked Then
            TablePage.Enabled = True
            TablePage.BringToFront()
            ConnectionPage.Enabled = False
            ColumnPage.Enabled = False
            BlockNamePage.Enabled = False
            TableListBox.Focus()
        Else
            If UCase(Path.GetExtension(Me.FilePathTextBox.Text.Trim)) = ".XLS" Then
                TablePage.Enabled = True
                TablePage.BringToFront()
                ConnectionPage.Enabled = False
                ColumnPage.Enabled = False
                BlockNamePage.Enabled = False
                TableListBox.Focus()
            Else
                ConnectionPage.Enabled = True
                ConnectionPage.BringToFront()
                TablePage.Enabled = False
                ColumnPage.Enabled = False
                BlockNamePage.Enabled = False
            End If
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Next on the table page and a double-click on TableListBox both run loadTransactionTable.
    ''' </summary>
    Private Sub Go2Page3(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableNextButton.Click
        Me.loadTransactionTable()
    End Sub

    ''' <summary>
    ''' Opens the block-name page only when at least one column is checked. This handler has no
    ''' Finally, so it restores the cursor and status text inside the success branch.
    ''' </summary>
    Private Sub Page3toStep2(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnNextButton.Click
        Try
            If ColumnCheckedListBox.CheckedItems.Count > 0 Then
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                StatusBar.Panels(1).Text = "Listing Documents..."
                System.Windows.Forms.Application.DoEvents()
                BlockNameBackButton.Enabled = True
                BlockNamePage.Enabled = True
                BlockNamePage.BringToFront()
                ConnectionPage.Enabled = False
                TablePage.Enabled = False
                ColumnPage.Enabled = False
                BlockNameTextBox.Focus()
                StatusBar.Panels(1).Text = String.Empty
                Cursor = System.Windows.Forms.Cursors.Default
                System.Windows.Forms.Application.DoEvents()
            Else
                MessageBox.Show("You should select at least one operation.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the column page; the checked columns are left as they were.
    ''' </summary>
    Private Sub Page2toRevisarDatos(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlockNameBackButton.Click
        ColumnPage.Enabled = True
        ColumnPage.BringToFront()
        ConnectionPage.Enabled = False
        TablePage.Enabled = False
        BlockNamePage.Enabled = False
        Me.ColumnCheckedListBox.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Creates the block in a fixed order. It validates the inputs, then inserts a template, then a
    ''' block that points at the template's id. It registers the linked server if needed, records
    ''' the source table, and seeds key and order from the block's first field. It then validates
    ''' the required fields, creates the detail, links block to template, records each checked
    ''' column, generates the script and opens the template detail form. Each statement runs on its
    ''' own, so rows already written stay in place when a later step aborts.
    ''' </summary>
    Private Sub FinishBlock(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlockNameFinishButton.Click
        Dim blockId As Integer
        Dim block As CLS_BLOQUE
        Dim templateId As Integer
        Dim linkedServers As DataTable
        Dim serverExists As Boolean
        Dim sql As String
        Dim blockData As DataTable
        ' Only the input guards set keepOpen, so the user can correct a field. Any other exit,
        ' including errors after the template exists, closes the form in Finally.
        Dim keepOpen As Boolean = False
        Try
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            StatusBar.Panels(1).Text = "Listing Documents..."
            System.Windows.Forms.Application.DoEvents()
            If Not ImportFromFileCheckBox.Checked Then
                ' The connection is required only in database mode; file mode skips this guard.
                If sConnectionString = String.Empty Then
                    MessageBox.Show("Debe establecer la conexion antes de continuar.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Cursor = System.Windows.Forms.Cursors.Default
                    StatusBar.Panels(1).Text = String.Empty
                    ConnectionPage.BringToFront()
                    ServerTextBox.Focus()
                    System.Windows.Forms.Application.DoEvents()
                    ServerTextBox.Focus()
                    keepOpen = True
                    Exit Sub
                End If
            End If
            ' This applies in both modes; in file mode the list holds sheet names or the
            ' text-document placeholder row.
            If TableListBox.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione una tabla.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Cursor = System.Windows.Forms.Cursors.Default
                StatusBar.Panels(1).Text = String.Empty
                TablePage.BringToFront()
                TableListBox.Focus()
                System.Windows.Forms.Application.DoEvents()
                TableListBox.Focus()
                keepOpen = True
                Exit Sub
            End If
            ' Re-checks the column selection because the user may have returned to the column page
            ' and cleared every check.
            If ColumnCheckedListBox.CheckedItems.Count = 0 Then
                MessageBox.Show("Seleccione al menos una columna.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Cursor = System.Windows.Forms.Cursors.Default
                StatusBar.Panels(1).Text = String.Empty
                ColumnPage.BringToFront()
                ColumnCheckedListBox.Focus()
                System.Windows.Forms.Application.DoEvents()
                ColumnCheckedListBox.Focus()
                keepOpen = True
                Exit Sub
            End If
            ' The trimmed block name is used as both the block description and the template
            ' description, so it must not be blank.
            If BlockNameTextBox.Text.Trim = String.Empty Then
                MessageBox.Show("Escriba el nombre del bloque.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Cursor = System.Windows.Forms.Cursors.Default
                StatusBar.Panels(1).Text = String.Empty
                BlockNameTextBox.Focus()
                keepOpen = True
                Exit Sub
            End If
            block = New CLS_BLOQUE
            ' A name counts as taken when either lookup returns a value above zero, so a block may
            ' not share its name with an existing block or with an existing template.
            If block.GetBloquebyNombre(BlockNameTextBox.Text.Trim) > 0 OrElse block.GetPlantillabyNombre(BlockNameTextBox.Text.Trim) > 0 Then
                MessageBox.Show("El bloque ya existe.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Cursor = System.Windows.Forms.Cursors.Default
                keepOpen = True
                Exit Sub
            End If
            ' The template is inserted first because the block stores the template's id in
            ' CVE_DOC. An id of zero or less is treated as failure.
            Dim template As New CLS_PLANTILLA With {.DESC_DOC = BlockNameTextBox.Text.Trim}
            templateId = template.insert()
            If templateId <= 0 Then
                MessageBox.Show("Error al crear la plantilla.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            block = New CLS_BLOQUE
            block.DES_BLOQ = BlockNameTextBox.Text.Trim
            block.CVE_DOC = templateId
            ' Blocks created here get BOOKVIRTUAL = 1, and the detail form at the end is opened
            ' with esVirtual set to True.
            block.BOOKVIRTUAL = 1
            blockId = block.insert()
            ' A block id of zero or less aborts. The template inserted above remains, and the form
            ' closes because keepOpen is still False.
            If blockId <= 0 Then
                MessageBox.Show("Error al crear el bloque.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The linked-server list is read through AppGlobals.PrimaryData on the system side,
            ' not through the source connection. serverExists keeps its default False when the
            ' list is empty or in file mode.
            If Not ImportFromFileCheckBox.Checked Then
                AppGlobals.PrimaryData.SetDataAdapter_("SELECT srvname AS name FROM master.dbo.sysservers")
                linkedServers = New DataTable
                AppGlobals.PrimaryData.DataAdapter.Fill(linkedServers)
                If linkedServers.Rows.Count > 0 Then
                    ' DataTable.Select compares strings without regard to case by default, so a
                    ' server typed as srv matches a stored SRV.
                    If linkedServers.Select("name = '" & SqlLiteral(ServerTextBox.Text.Trim) & "'").Length = 0 Then
                        serverExists = False
                    Else
                        serverExists = True
                    End If
                End If
            End If
            ' Runs the same three registration calls as CanConnect: add the server, enable data
            ' access, and map CONFIG.Username to the remote login and password from
            ' DatabaseTextBox and PasswordTextBox. A negative return aborts. An exception is only
            ' reported, and the method then continues with the inserts below.
            If Not ImportFromFileCheckBox.Checked AndAlso Not serverExists AndAlso Not serverExists Then
                Try
                    sql = "EXEC sp_addlinkedserver '" & SqlLiteral(ServerTextBox.Text.Trim) & "'"
                    If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el servidor [" & ServerTextBox.Text.Trim & "].", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    sql = "EXEC sp_serveroption '" & SqlLiteral(ServerTextBox.Text.Trim) & "', 'data access', 'true'"
                    If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el servidor [" & ServerTextBox.Text.Trim & "].", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    sql = "EXEC sp_addlinkedsrvlogin '" & SqlLiteral(ServerTextBox.Text.Trim) & "', 'false', '" & SqlLiteral(CONFIG.Username) & "', '" & SqlLiteral(DatabaseTextBox.Text.Trim) & "', '" & SqlLiteral(PasswordTextBox.Text.Trim) & "'"
                    If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el acceso al servidor.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error durante el proceso " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Positional VALUES puts the block id first and a dotted source name second, built as
            ' server.database.schema.table. Its schema comes from the first checked item. For
            ' server SRV, database SALES, schema dbo and table Orders the text is
            ' 'SRV.SALES.dbo.Orders'. In file mode the schema part is empty, giving a name such as
            ' 'SRV.SALES..Sheet1'.
            sql = "INSERT INTO eBook_BLOQUE_TABLA VALUES (" & CStr(blockId) & ", '" & SqlLiteral(ServerTextBox.Text.Trim) & "." & SqlLiteral(UserTextBox.Text.Trim) & "." & SqlLiteral(Trim(CheckedItemField(ColumnCheckedListBox.CheckedItems(0), "TABLE_SCHEMA", String.Empty))) & "." & SqlLiteral(TableListBox.SelectedValue.ToString.Trim) & "')"
            Try
                If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                    MessageBox.Show("Error al registrar la tabla origen.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            Catch ex As Exception
                ' When the insert throws, the user can choose to continue. Choosing No aborts, and
                ' the form then closes.
                If MessageBox.Show("Error al registrar la tabla origen. ¿Desea continuar? " & ex.Message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End Try
            ' Reads this block's rows in eBook_CAMPO_DET_L ordered by ORDEN. The first COLUMN_NAME
            ' is used as the argument for modes 1 and 2 of eBook_ACTUALIZA_BLOQUE and for both
            ' arguments of eBook_ASIGNA_LLAVE and eBook_ASIGNA_ORDEN. When the block has no rows
            ' yet, all four calls are skipped. Their results are not checked, and an exception
            ' falls to the outer handler.
            sql = "SELECT COLUMN_NAME FROM eBook_CAMPO_DET_L WHERE CVE_BLOQ = " & CStr(blockId) & " ORDER BY ORDEN"
            AppGlobals.PrimaryData.SetDataAdapter_(sql)
            blockData = New DataTable("CAMPOS")
            AppGlobals.PrimaryData.DataAdapter.Fill(blockData)
            If blockData.Rows.Count > 0 Then
                sql = "EXEC eBook_ACTUALIZA_BLOQUE " & CStr(blockId) & ", 1, '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "'"
                SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)
                sql = "EXEC eBook_ASIGNA_LLAVE " & CStr(blockId) & ", '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "', '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "'"
                SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)
                sql = "EXEC eBook_ACTUALIZA_BLOQUE " & CStr(blockId) & ", 2, '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "'"
                SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)
                sql = "EXEC eBook_ASIGNA_ORDEN " & CStr(blockId) & ", '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "', '" & SqlLiteral(blockData.Rows(0)("COLUMN_NAME").ToString.Trim) & "'"
                SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)
            End If
            ' A False result aborts here. CheckBlockFields has already shown any message it
            ' needed.
            If Not CheckBlockFields(blockId) Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' Uses sqlCamposDET from the same CLS_BLOQUE instance that inserted the block, quoted
            ' as a single literal argument.
            sql = "EXEC eBook_CREA_DETALLE " & CStr(blockId) & ", '" & SqlLiteral(block.sqlCamposDET) & "'"
            Try
                SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)
            Catch ex As Exception
                If MessageBox.Show("Error al crear el detalle. ¿Desea continuar? " & ex.Message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End Try
            ' Links the block to the template, with NO_HOJA and ORDEN both set to the block id.
            sql = "INSERT INTO eBook_BLOQUE_DOC (CVE_BLOQ, CVE_DOC, NO_HOJA, ORDEN) VALUES (" & CStr(blockId) & ", " & CStr(templateId) & ", " & CStr(blockId) & ", " & CStr(blockId) & ")"
            Try
                If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                    MessageBox.Show("Error al registrar el documento.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            Catch ex As Exception
                If MessageBox.Show("Error al registrar el documento. ¿Desea continuar? " & ex.Message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End Try
            ' Writes one eBook_BLOQUE_ORIGEN row per checked column. Each row holds the block id,
            ' the server, DatabaseTextBox, PasswordTextBox and UserTextBox values, then schema,
            ' table and column, and the block id again in the last position. In file mode the
            ' disabled connection boxes still supply whatever text they hold, the schema is empty
            ' and the column name is the item string.
            For Each item As Object In ColumnCheckedListBox.CheckedItems
                sql = "INSERT INTO eBook_BLOQUE_ORIGEN VALUES (" & CStr(blockId) & ", '" & SqlLiteral(ServerTextBox.Text.Trim) & "', '" & SqlLiteral(DatabaseTextBox.Text.Trim) & "', '" & SqlLiteral(PasswordTextBox.Text.Trim) & "', '" & SqlLiteral(UserTextBox.Text.Trim) & "', '" & SqlLiteral(CheckedItemField(item, "TABLE_SCHEMA", String.Empty).Trim) & "', '" & SqlLiteral(TableListBox.SelectedValue.ToString.Trim) & "', '" & SqlLiteral(CheckedItemField(item, "COLUMN_NAME", item.ToString).Trim) & "', " & CStr(blockId) & ")"
                Try
                    If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar la columna.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                Catch ex As Exception
                    If MessageBox.Show("Error al registrar la columna. ¿Desea continuar? " & ex.Message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End Try
            Next
            ' Generates the block's script only after every registration row exists. It then shows
            ' the template's detail form modally and disposes it when it closes, before the
            ' success message and the closing Finally.
            Dim generator As New ScriptGenerator
            generator.GenerateScript(blockId, True, 0)
            Dim detailForm As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC100013(templateId) With {.esVirtual = True}
            detailForm.ShowDialog()
            detailForm.Dispose()
            MessageBox.Show("El bloque se creo correctamente.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.None)
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            StatusBar.Panels(1).Text = String.Empty
            Cursor = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            ' Closes the form on success and on every non-guard exit, so a failed run cannot be
            ' retried without reopening the wizard.
            If Not keepOpen Then
                Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ItemCheck fires before CheckedItems is updated, so the count does not yet include the item
    ''' being checked. Blocking at a count of four therefore caps the selection at four columns.
    ''' Setting NewValue to Unchecked cancels the check. The event also fires when
    ''' loadTransactionTable pre-checks key columns, so keys beyond the fourth are refused with this
    ''' same message.
    ''' </summary>
    Private Sub ColumnCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ColumnCheckedListBox.ItemCheck
        Try
            If e.NewValue = CheckState.Checked Then
                If ColumnCheckedListBox.CheckedItems.Count >= 4 Then
                    MessageBox.Show("With supply document isn't including several transaction documents.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.NewValue = CheckState.Unchecked
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name.Trim & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Database mode validates by connecting, and file mode validates by checking the chosen file.
    ''' </summary>
    Private Function IsEntityCorrect() As Boolean
        If Not ImportFromFileCheckBox.Checked Then
            Return CanConnect()
        Else
            Return ExistFile()
        End If
    End Function

    ''' <summary>
    ''' A blank path or a missing file shows a message and returns False. Otherwise the result comes
    ''' from SheetUtilities.IsExcelFile, which receives the untrimmed text.
    ''' </summary>
    Private Function ExistFile() As Boolean
        If Me.FilePathTextBox.Text.Trim.Length = 0 Then
            MessageBox.Show("Select an File Data.", Application.ProductName)
            Return False
        End If

        If Not FileExists(Me.FilePathTextBox.Text.Trim) Then
            MessageBox.Show("File doesn't exist: '" & Me.FilePathTextBox.Text & "'", Application.ProductName)
            Return False
        End If

        Return SheetUtilities.IsExcelFile(Me.FilePathTextBox.Text)
    End Function

    ''' <summary>
    ''' FileInfo.Exists is False for a directory and for a path that cannot be read. A path
    ''' containing invalid characters makes the FileInfo constructor throw, and Go2Page2's handler
    ''' reports that.
    ''' </summary>
    Public Function FileExists(ByVal Path As String) As Boolean
        Return New System.IO.FileInfo(Path).Exists
    End Function

    ''' <summary>
    ''' Requires all four connection fields, proves them by opening and closing a connection, then
    ''' makes sure the server is registered as a linked server on the system side. Returns True once
    ''' the test connection works and the lookup completes. An exception thrown during registration
    ''' is reported, and the function still returns True.
    ''' </summary>
    Private Function CanConnect() As Boolean
        Dim conn As New SqlConnection
        Dim servers As DataTable
        Dim serverExists As Boolean

        ' Any blank field, after trimming, gives the same single message.
        If Me.ServerTextBox.Text.Trim = String.Empty _
        OrElse Me.DatabaseTextBox.Text.Trim = String.Empty _
        OrElse Me.PasswordTextBox.Text.Trim = String.Empty _
        OrElse Me.UserTextBox.Text.Trim = String.Empty Then

            MessageBox.Show("Valor invalido.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Try
            Try
                conn.ConnectionString = BuildConnectionString()
                ' The connection is opened only to test the credentials and is not kept; Finally
                ' closes it if an exception left it open.
                conn.Open()
                conn.Close()
            Catch ex As Exception
                MessageBox.Show("Conexion Fallida: " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End Try
            AppGlobals.PrimaryData.SetDataAdapter_("SELECT srvname AS name FROM master.dbo.sysservers")
            servers = New DataTable
            AppGlobals.PrimaryData.DataAdapter.Fill(servers)
            If servers.Rows.Count > 0 Then
                ' SqlLiteral keeps a quote in the server name from breaking the filter. A name of
                ' SRV produces the filter name = 'SRV'.
                If servers.Select("name = '" & SqlLiteral(ServerTextBox.Text.Trim) & "'").Length = 0 Then
                    serverExists = False
                Else
                    serverExists = True
                End If
            End If
            ' An empty sysservers list leaves serverExists False, which triggers registration.
            If Not serverExists Then
                Try
                    If SqlHelper.ExecuteNonQuery("EXEC sp_addlinkedserver '" & SqlLiteral(ServerTextBox.Text.Trim) & "'", CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el servidor [" & ServerTextBox.Text.Trim & "].", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If SqlHelper.ExecuteNonQuery("EXEC sp_serveroption '" & SqlLiteral(ServerTextBox.Text.Trim) & "', 'data access', 'true'", CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el servidor [" & ServerTextBox.Text.Trim & "].", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If SqlHelper.ExecuteNonQuery("EXEC sp_addlinkedsrvlogin '" & SqlLiteral(ServerTextBox.Text.Trim) & "', 'false', '" & SqlLiteral(CONFIG.Username) & "', '" & SqlLiteral(DatabaseTextBox.Text.Trim) & "', '" & SqlLiteral(PasswordTextBox.Text.Trim) & "'", CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("Error al registrar el acceso al servidor.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error durante el proceso " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the whole eBook_CAMPO_DET_L table and filters it in memory for this block, collecting
    ''' which of twelve required column names are absent. Returns True after the update call even
    ''' when names are missing. It returns False when the table has no rows at all, when the call
    ''' throws, or on any other exception. If the table holds rows only for other blocks, all twelve
    ''' names are reported missing and the result is still True.
    ''' </summary>
    Private Function CheckBlockFields(ByVal blockId As Integer) As Boolean
        Dim dtFields As DataTable
        Dim msg As String
        Dim isValid As Boolean = False
        msg = String.Empty
        Try
            AppGlobals.PrimaryData.SetDataAdapter_("SELECT * FROM eBook_CAMPO_DET_L")
            dtFields = New DataTable("CAMPOS")
            AppGlobals.PrimaryData.DataAdapter.Fill(dtFields)
            If dtFields.Rows.Count > 0 Then

                ' Each missing name is appended with a trailing ", ", so the list grows left to
                ' right in the order checked here.
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CONCEPTO'").Length <= 0 Then msg = msg & "CONCEPTO, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'COSTO'").Length <= 0 Then msg = msg & "COSTO, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'UNIDADES'").Length <= 0 Then msg = msg & "UNIDADES, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CFACOSTOUNITARIO'").Length <= 0 Then msg = msg & "CFACOSTOUNITARIO, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CFAVTATOT'").Length <= 0 Then msg = msg & "CFAVTATOT, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CFAVTAUD'").Length <= 0 Then msg = msg & "CFAVTAUD, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CFACOSTO'").Length <= 0 Then msg = msg & "CFACOSTO, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'NOINVENTARIABLE'").Length <= 0 Then msg = msg & "NOINVENTARIABLE, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'TASAIVA'").Length <= 0 Then msg = msg & "TASAIVA, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'TASAIEPS'").Length <= 0 Then msg = msg & "TASAIEPS, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'CVEIMPUESTO'").Length <= 0 Then msg = msg & "CVEIMPUESTO, "
                If dtFields.Select("CVE_BLOQ = " & CStr(blockId) & " AND COLUMN_NAME = 'PROVEEDOR'").Length <= 0 Then msg = msg & "PROVEEDOR, "

                ' Removes the final ", ": missing COSTO and TASAIVA gives "COSTO, TASAIVA, " and
                ' then "COSTO, TASAIVA". An empty list is left as it is.
                If msg.Length > 2 Then msg = Mid(msg, 1, msg.Length - 2)
                ' The list follows "--", so SQL Server treats it as a comment. The procedure
                ' receives only the block id, 0 and NULL.
                Dim Sql As String = "EXEC eBook_ACTUALIZA_BLOQUE " & CStr(blockId) & ", 0, NULL -- " & msg

                Try
                    SqlHelper.ExecuteNonQuery(Sql, CONFIG.SystemConnectionString)
                Catch ex As Exception
                    MessageBox.Show("Error en el bloque " & CStr(blockId) & ": " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor = Cursors.Default
                    Return False
                End Try

                ' Reaching this line means the update ran without throwing, whatever the list
                ' held.
                isValid = True
            Else
                isValid = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = Cursors.Default
        End Try

        Return isValid
    End Function

    ''' <summary>
    ''' Escape disposes the form in the same way as the cancel buttons.
    ''' </summary>
    Private Sub KeyDownEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            MyBase.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the column page. In database mode it reads the selected table's columns over the
    ''' source connection and refuses tables with reserved column names. It warns about TEXT, NTEXT
    ''' or IMAGE columns but continues. It pre-checks key columns and previews 50 rows through the
    ''' linked server on the system side. In file mode it loads columns from the workbook DataSet or
    ''' from the text document.
    ''' </summary>
    Private Sub loadTransactionTable()
        Dim row As DataRow
        Dim columnsTable As DataTable
        Dim DaConsult As CLS_DATA
        Dim checkedTable As DataTable
        Dim hasLargeColumns As Boolean
        Dim previewTable As DataTable
        Dim owner As String = String.Empty
        Try
            If Not ImportFromFileCheckBox.Checked Then
                If TableListBox.SelectedValue IsNot Nothing AndAlso TableListBox.SelectedValue.Trim <> String.Empty Then

                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    StatusBar.Panels(1).Text = "Listing Documents..."
                    System.Windows.Forms.Application.DoEvents()

                    hasLargeColumns = False
                    DaConsult = New CLS_DATA(Me.sConnectionString)
                    ' The filter uses TABLE_NAME only, so same-named tables in different schemas
                    ' all contribute rows, and the schema is taken from the first row returned.
                    DaConsult.SetDataAdapter_("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & SqlLiteral(Trim(CStr(TableListBox.SelectedValue))) & "'")
                    columnsTable = New DataTable("COLUMNAS")
                    DaConsult.DataAdapter.Fill(columnsTable)
                    If columnsTable.Rows.Count > 0 Then
                        ' This schema later names the preview source and, through each checked
                        ' item's TABLE_SCHEMA, the rows FinishBlock writes.
                        owner = columnsTable.Rows(0)("TABLE_SCHEMA").ToString.Trim
                        For Each row In columnsTable.Rows
                            If ModFunciones.isReservedName(row("COLUMN_NAME").ToString.Trim) Then
                                MessageBox.Show("La tabla contiene columnas con nombre reservado.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                            ' Type names are upper-cased before comparison, so ntext and NTEXT are
                            ' treated alike.
                            If row("DATA_TYPE").ToString.ToUpper.Trim = "NTEXT" OrElse row("DATA_TYPE").ToString.ToUpper.Trim = "TEXT" OrElse row("DATA_TYPE").ToString.ToUpper.Trim = "IMAGE" Then
                                hasLargeColumns = True
                            End If
                        Next
                    End If
                    If hasLargeColumns Then
                        MessageBox.Show("La tabla contiene columnas de tipo IMAGE o TEXT.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ColumnCheckedListBox.DataSource = columnsTable
                    ColumnCheckedListBox.DisplayMember = "COLUMN_NAME"
                    ColumnCheckedListBox.ValueMember = "COLUMN_NAME"
                    ' KEY_COLUMN_USAGE lists columns of primary, foreign and unique key
                    ' constraints. Each one found is pre-checked by its exact display text.
                    DaConsult.SetDataAdapter_("SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.KEY_COLUMN_USAGE WHERE TABLE_NAME = '" & SqlLiteral(Trim(CStr(TableListBox.SelectedValue))) & "'")
                    checkedTable = New DataTable("LLAVES")
                    DaConsult.DataAdapter.Fill(checkedTable)
                    For Each row In checkedTable.Rows
                        ColumnCheckedListBox.SetItemChecked(ColumnCheckedListBox.FindStringExact(Trim(CStr(row("COLUMN_NAME")))), True)
                    Next
                    Try
                        ' Reads the preview through a four-part name on the system side, each part
                        ' bracketed, such as [SRV].[SALES].[dbo].[Orders]. This works only after
                        ' CanConnect has registered the linked server.
                        AppGlobals.PrimaryData.SetDataAdapter_("SELECT TOP 50 * FROM " & SqlName(ServerTextBox.Text.Trim) & "." & SqlName(UserTextBox.Text.Trim) & "." & SqlName(owner) & "." & SqlName(TableListBox.SelectedValue.ToString.Trim))
                        previewTable = New DataTable("VISTA")
                        AppGlobals.PrimaryData.DataAdapter.Fill(previewTable)
                        PreviewDataGrid.DataSource = previewTable
                    Catch
                        ' Any preview failure is reported as missing access from CONFIG.Server to
                        ' the source server and stops before the column page is shown.
                        MessageBox.Show("El servidor " & CONFIG.Server & " no tiene acceso al servidor [" & ServerTextBox.Text.Trim & "].", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try
                    ColumnPage.Enabled = True
                    ColumnPage.BringToFront()
                    ConnectionPage.Enabled = False
                    TablePage.Enabled = False
                    BlockNamePage.Enabled = False
                    ColumnCheckedListBox.Focus()
                    ColumnNextButton.Enabled = True
                Else
                    MessageBox.Show("Before continue you should select a document.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' An .XLS file takes its columns from the sheet selected in ds1; any other file is
                ' read again as a text document.
                If UCase(Path.GetExtension(FilePathTextBox.Text.Trim)) = ".XLS" Then
                    Me.LoadSchemaSource_()
                    ColumnPage.Enabled = True
                    ColumnPage.BringToFront()
                    ConnectionPage.Enabled = False
                    TablePage.Enabled = False
                    BlockNamePage.Enabled = False
                    ColumnCheckedListBox.Focus()
                    ColumnNextButton.Enabled = True
                Else
                    Me.LoadSchemaDoc_()
                    ColumnPage.Enabled = True
                    ColumnPage.BringToFront()
                    ConnectionPage.Enabled = False
                    TablePage.Enabled = False
                    BlockNamePage.Enabled = False
                    ColumnCheckedListBox.Focus()
                    ColumnNextButton.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error durante " & ex.TargetSite.Name & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            StatusBar.Panels(1).Text = String.Empty
            Cursor = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a table acts like Next on the table page.
    ''' </summary>
    Private Sub TableListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableListBox.DoubleClick
        Me.loadTransactionTable()
    End Sub

    ''' <summary>
    ''' Toggling file mode flips which group of inputs is usable: checked disables the database
    ''' fields and enables the file fields.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportFromFileCheckBox.CheckedChanged
        Dim Opt As CheckBox
        Opt = sender
        Call prilazaRedDOHelpProv(Not Opt.Checked)
    End Sub

    ''' <summary>
    ''' True enables the four connection boxes, their labels and the test button, and disables the
    ''' file path box, its label and the browse button. False does the reverse, so the two groups
    ''' are never enabled together.
    ''' </summary>
    Private Sub prilazaRedDOHelpProv(ByVal lValor As Boolean)

        Me.ServerTextBox.Enabled = lValor
        Me.DatabaseTextBox.Enabled = lValor
        Me.PasswordTextBox.Enabled = lValor
        Me.UserTextBox.Enabled = lValor
        Me.ServerLabel.Enabled = lValor
        Me.DatabaseLabel.Enabled = lValor
        Me.PasswordLabel.Enabled = lValor
        Me.UserLabel.Enabled = lValor
        Me.TestConnectionButton.Enabled = lValor

        Me.FilePathTextBox.Enabled = Not lValor
        Me.FilePathLabel.Enabled = Not lValor
        Me.BrowseFileButton.Enabled = Not lValor

    End Sub

    ''' <summary>
    ''' The dialog starts from the current path. An empty result leaves the path box unchanged.
    ''' </summary>
    Private Sub BuscarFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseFileButton.Click
        Dim strFileName As String
        strFileName = SheetUtilities.ShowOpenFileDialog(String.Empty, FilePathTextBox.Text)
        If strFileName.Length > 0 Then FilePathTextBox.Text = strFileName
    End Sub

    ''' <summary>
    ''' ds is ByRef, so the caller's field is replaced. For .XLS, SpreadsheetGear opens the
    ''' workbook, GetDataSet builds the tables and the sheet names fill TableListBox in sheet order.
    ''' Other files get one placeholder row and a one-table DataSet from SheetUtilities.LoadSheet.
    ''' On any exception ds becomes Nothing, which LoadFileSource checks.
    ''' </summary>
    Private Sub LoadSchema(ByRef ds As DataSet, ByVal sFileName As String)
        Dim dt As DataTable
        Dim dr As DataRow
        Dim column As DataColumn
        Dim wb As SpreadsheetGear.IWorkbook
        Dim ws As SpreadsheetGear.ISheets
        Dim i As Integer
        Dim indIni As Integer

        Try
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            If UCase(Path.GetExtension(sFileName)) = ".XLS" Then
                wb = SpreadsheetGear.Factory.GetWorkbook(sFileName)
                ws = wb.Sheets
                ds = wb.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))

                indIni = ws.Count
                dt = New DataTable
                column = New DataColumn("name", System.Type.GetType("System.String"))

                dt.Columns.Add(column)

                ' The loop counts from 1 but reads ws(i - 1), because the sheet collection is
                ' indexed from zero.
                For i = 1 To indIni

                    Dim varworksheet As String = ws(i - 1).Name.Trim
                    dr = dt.NewRow()
                    dr("name") = varworksheet
                    dt.Rows.Add(dr)
                Next

                Me.TableListBox.DataSource = dt
                Me.TableListBox.DisplayMember = "name"
                Me.TableListBox.ValueMember = "name"

            Else
                indIni = 1
                dt = New DataTable
                column = New DataColumn("name", System.Type.GetType("System.String"))

                dt.Columns.Add(column)
                dr = dt.NewRow()
                dr("name") = "DOC EN FORMATO TEXTO"
                dt.Rows.Add(dr)
                TableListBox.DataSource = dt
                TableListBox.DisplayMember = "name"
                TableListBox.ValueMember = "name"
                ds = New DataSet
                Dim sNam As String = Path.GetFileNameWithoutExtension(sFileName)
                Dim sPath As String = Path.GetDirectoryName(sFileName)
                Dim myTable As DataTable = SheetUtilities.LoadSheet(sNam, sPath)
                ds.Tables.Add(myTable)
            End If
            ' Selecting the first entry gives LoadSchemaSource_ a valid SelectedIndex. A workbook
            ' with no sheets skips this, because setting index 0 on an empty list would throw.
            If indIni > 0 Then Me.TableListBox.SelectedIndex = 0
            Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ds = Nothing
            MessageBox.Show("Error." & ex.Message)
        Finally
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub BuscarFileToReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' F4 in the path box opens the same file dialog as the browse button. The Nothing EventArgs is
    ''' never read.
    ''' </summary>
    Private Sub buscarCuadernillo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilePathTextBox.KeyDown

        If e.KeyCode = Keys.F4 Then
            Me.BuscarFile(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reads the text document through SheetUtilities.LoadSheet, using the file name without
    ''' extension and its folder. Its column names fill the checklist as unchecked plain strings, so
    ''' CheckedItemField falls back to them. The table list becomes a single placeholder row, which
    ''' satisfies FinishBlock's table guard and becomes the table name in the rows it writes.
    ''' </summary>
    Private Sub LoadSchemaDoc_()
        Dim pFile As String = FilePathTextBox.Text.Trim
        Dim oFile As String = Path.GetFileNameWithoutExtension(pFile)
        Dim strFolder As String = Path.GetDirectoryName(pFile)
        Dim i As Integer
        Dim dt As DataTable
        Dim dtDocs As DataTable
        Dim dr As DataRow

        dtDocs = SheetUtilities.LoadSheet(oFile, strFolder)
        Dim column As DataColumn

        Me.ColumnCheckedListBox.Items.Clear()
        For i = 1 To dtDocs.Columns.Count
            Me.ColumnCheckedListBox.Items.Add(dtDocs.Columns(i - 1).ColumnName, False)
        Next i

        Me.PreviewDataGrid.DataSource = dtDocs

        dt = New DataTable
        column = New DataColumn("name", System.Type.GetType("System.String"))

        dt.Columns.Add(column)
        dr = dt.NewRow()
        dr("name") = "DOC EN FORMATO TEXTO"
        dt.Rows.Add(dr)
        TableListBox.DataSource = dt
        TableListBox.DisplayMember = "name"
        TableListBox.ValueMember = "name"

    End Sub

    ''' <summary>
    ''' Takes the DataTable at the selected sheet's index in ds1. This relies on GetDataSet
    ''' returning tables in the same order that LoadSchema listed the sheets.
    ''' </summary>
    Private Sub LoadSchemaSource_()
        Dim dtVta As DataTable = ds1.Tables(TableListBox.SelectedIndex)
        Dim i As Integer
        ColumnCheckedListBox.Items.Clear()
        For i = 1 To dtVta.Columns.Count
            ColumnCheckedListBox.Items.Add(dtVta.Columns(i - 1).ColumnName, False)
        Next i
        PreviewDataGrid.DataSource = dtVta
    End Sub

    ''' <summary>
    ''' An .XLS file goes to the sheet list; LoadSchema has already shown an error when ds1 comes
    ''' back as Nothing, so that case just stays on the current page. Any other file skips the table
    ''' page and opens the column page directly, which is why Page2toStep1 sends those files back to
    ''' the connection page.
    ''' </summary>
    Private Sub LoadFileSource()
        Dim fileName As String = FilePathTextBox.Text.Trim
        Try
            If UCase(Path.GetExtension(fileName)) = ".XLS" Then
                Me.LoadSchema(ds1, fileName)
                If ds1 Is Nothing Then Exit Sub
                TableBackButton.Enabled = True
                TablePage.Enabled = True
                TablePage.BringToFront()
                ConnectionPage.Enabled = False
                ColumnPage.Enabled = False
                BlockNamePage.Enabled = False
                TableListBox.Focus()
            Else
                Me.LoadSchemaDoc_()
                ColumnPage.Enabled = True
                ColumnPage.BringToFront()
                ConnectionPage.Enabled = False
                TablePage.Enabled = False
                BlockNamePage.Enabled = False
                ColumnCheckedListBox.Focus()
                ColumnNextButton.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar el archivo: " & ex.Message, Application.ProductName)
        End Try
    End Sub

End Class
