Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Public NotInheritable Class DatabaseSetupWizard

    Private cNombre_DSN As String

    ''' <summary>
    ''' Starts with an empty connection string. BlockPage_PageValidating treats an empty value as
    ''' "no validated connection yet".
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        cNombre_DSN = String.Empty
    End Sub

    Private Sub DatabaseSetupWizard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    End Sub

    ''' <summary>
    ''' Double-clicking a template reloads its fields. CargarCampos wraps every failure in a new
    ''' exception, so only the message is shown here and the wizard stays where it is.
    ''' </summary>
    Private Sub TemplateList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateList.DoubleClick
        Try
            CargarCampos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSG_AST, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' HacerConexion does more than open a connection. When no row in the STR_SQL_DS result matches
    ''' the name in UserNameBox, it also runs the structure and access statements. Pressing this
    ''' button can therefore change the system database.
    ''' </summary>
    Private Sub TestConnectionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestConnectionButton.Click
        Try
            Cursor = Cursors.WaitCursor
            If HacerConexion() Then
                MsgBox("")
            End If
        Catch ex As Exception
            ' The Finally block still restores the cursor after this Exit Sub, because Exit Sub
            ' inside a Try runs Finally.
            MessageBox.Show("" & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#Region "Formularios"
    ''' <summary>
    ''' Shows the form's Name in the status bar item and puts focus on the first connection field so
    ''' the user can type at once.
    ''' </summary>
    Private Sub DatabaseSetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FormNameBarStaticItem.Caption = Me.Name
            UserNameBox.Focus()
        Catch ex As Exception
            MessageBox.Show(MSG_ERR & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so CheckedItems.Count does not yet include
    ''' the item being checked. With four already checked, a fifth check is turned back to
    ''' Unchecked, which caps the list at four. Unchecking is never blocked.
    ''' </summary>
    Private Sub FieldsCheckedList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles FieldsCheckedList.ItemCheck
        Try
            If e.NewValue = CheckState.Checked AndAlso FieldsCheckedList.CheckedItems.Count >= 4 Then
                MessageBox.Show("", MSG_AST, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.NewValue = CheckState.Unchecked
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name.Trim & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the database list from the server each time the combo gets focus. bEnableEvents is
    ''' cleared for the whole call so a nested Enter, such as one raised when a message box returns
    ''' focus, does not open a second connection.
    ''' </summary>
    Private Sub DatabaseComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatabaseComboBox.Enter
        Dim cConexion As String
        If bEnableEvents Then
            bEnableEvents = False
            SetProgramMessage("")
            Cursor = Cursors.WaitCursor
            Try
                ' The connection string is built from the three text boxes only. No catalog is
                ' named, because the database is what this query is about to list.
                cConexion = String.Format("", UserNameBox.Text, ServerNameBox.Text, PasswordBox.Text)
                Using gbConeccion As New SqlConnection(cConexion)
                    gbConeccion.Open()
                    Dim cmd As New SqlCommand("", gbConeccion)
                    Dim reader As SqlDataReader = cmd.ExecuteReader()
                    ' The old items are cleared only after the connection opens and the reader is
                    ' obtained, so a failed lookup leaves the previous list in place.
                    DatabaseComboBox.Properties.Items.Clear()
                    While reader.Read()
                        ' Only the first column of each row is used, as the item text.
                        DatabaseComboBox.Properties.Items.Add(reader(0).ToString())
                    End While
                    gbConeccion.Close()
                End Using
            Catch ex As Exception
                ' Exit Sub still runs the Finally block, so bEnableEvents is set back to True even
                ' after a failure; otherwise the list could never be reloaded.
                MessageBox.Show(String.Format("", ex.Message), MSG_AST, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moving forward from the connection page first checks the connection with HacerConexion, then
    ''' keeps its connection string in cNombre_DSN for CargarCampos and later pages. Setting e.Valid
    ''' to False keeps the wizard on this page.
    ''' </summary>
    Private Sub ConnectionPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ConnectionPage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If HacerConexion() Then
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage(MSG_BUS_DATA_OPC)
                    Application.DoEvents()
                    ' Same mapping of text boxes to keys as in HacerConexion, plus Initial Catalog
                    ' from the chosen database. CargarCampos reads field data through this string.
                    cNombre_DSN = _
                    "Data Source=" & UserNameBox.Text.Trim & _
                    ";User ID=" & ServerNameBox.Text.Trim & _
                    ";Password=" & PasswordBox.Text.Trim & _
                    ";Initial Catalog=" & DatabaseComboBox.Text.Trim
                    Dim db As New CLS_DATA(cNombre_DSN)
                    db.SetDataAdapter_(STR_SQL_O)

                    Dim Dt_ As New DataTable("OFF")
                    db.DataAdapter.Fill(Dt_)
                    ' An empty result blocks the move forward. The empty table is still bound
                    ' below, so the template list shows nothing.
                    If Dt_.Rows.Count = 0 Then
                        MessageBox.Show("No existen Entidades para de instalaciones")
                        e.Valid = False
                    End If
                    TemplateList.DataSource = Dt_
                    ' DisplayMember and ValueMember are the same column.
                    ' TemplateList.SelectedValue is therefore the template's text, and
                    ' CargarCampos and the block statements use it as a filter value.
                    TemplateList.DisplayMember = "DES_OFICIO"
                    TemplateList.ValueMember = "DES_OFICIO"
                    TemplateList.Focus()
                Else
                    ' Clearing the stored string after a failed check makes
                    ' BlockPage_PageValidating send the user back here instead of using an older
                    ' connection.
                    cNombre_DSN = String.Empty
                    e.Valid = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Valid = False
            Exit Sub
        Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the fields of the selected template when going forward. Any exception, including the
    ''' one for "nothing selected", keeps the wizard on this page.
    ''' </summary>
    Private Sub TemplatePage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles TemplatePage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                CargarCampos()
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, MSG_AST, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Going forward needs at least one checked field. Together with the ItemCheck limit, the
    ''' fields page always passes with one to four checked fields.
    ''' </summary>
    Private Sub FieldsPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles FieldsPage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If FieldsCheckedList.CheckedItems.Count > 0 Then
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage(MSG_BUS_DATA_OPC)
                    Application.DoEvents()
                    BlockNameBox.Focus()
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    Application.DoEvents()
                Else
                    MessageBox.Show("Favor de seleccionar por lo menos 1 Verificacion", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Valid = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Last page: turns the choices into stored data. It inserts a template row, then a block row
    ''' linked to it, runs a fixed series of statements keyed by the new block number, records each
    ''' checked field, generates the script and opens the eBook dialog. Steps run strictly in this
    ''' order because each statement uses cBloque or cPlantilla from the inserts.
    ''' </summary>
    Private Sub BlockPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles BlockPage.PageValidating
        Dim CLS_BLQ As CLS_BLOQUE
        Dim bExiste As Boolean
        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
            Try
                Dim pbSql As String
                Dim cBloque As Integer
                Dim Dt_Rel_ As DataTable
                Dim cPlantilla As Integer
                Dim DtBD As DataTable
                Dim icount As Integer
                Dim Cam As Object
                Dim sCampos_() As String

                Cursor = Cursors.WaitCursor
                SetProgramMessage(MSG_BUS_DATA_OPC)
                Application.DoEvents()
                ' The three guards below repeat the checks of earlier pages, because the user may
                ' have moved back and changed a page. Each guard selects the page to fix, keeps
                ' the wizard from advancing and focuses the control to correct.
                If cNombre_DSN = String.Empty Then
                    MessageBox.Show(MSG_WZ_REL_PRO, "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                    ConnectionPage.Select()
                    e.Valid = False
                    ' Focus is requested before and again after DoEvents, so the control still
                    ' gets focus after the page change has been processed.
                    UserNameBox.Focus()
                    Application.DoEvents()
                    UserNameBox.Focus()
                    Exit Sub
                End If
                If TemplateList.SelectedValue Is Nothing Then
                    MessageBox.Show(MSG_WZ_SELE_CATALOGO, "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                    TemplatePage.Select()
                    e.Valid = False
                    TemplateList.Focus()
                    Application.DoEvents()
                    TemplateList.Focus()
                    Exit Sub
                End If
                If FieldsCheckedList.CheckedItems.Count = 0 Then
                    MessageBox.Show(MSG_WZ_SELE_CPO_ENTI, "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                    FieldsPage.Select()
                    e.Valid = False
                    FieldsCheckedList.Focus()
                    Application.DoEvents()
                    FieldsCheckedList.Focus()
                    Exit Sub
                End If
                If BlockNameBox.Text.Trim = String.Empty Then
                    MessageBox.Show("", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Valid = False
                    Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                    BlockNameBox.Focus()
                    Exit Sub
                End If
                CLS_BLQ = New CLS_BLOQUE()
                ' The name must be unused both as a block and as a template name. A count above
                ' zero on either lookup stops the process before anything is inserted.
                If CLS_BLQ.GetBloquebyNombre(BlockNameBox.Text.Trim) > 0 OrElse CLS_BLQ.GetPlantillabyNombre(BlockNameBox.Text.Trim) > 0 Then
                    MessageBox.Show(MSG_BLOQ_FOUND, "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Cursor = Cursors.Default
                    e.Valid = False
                    Exit Sub
                End If
                ' insert returns the new key. A value of zero or less is treated as failure. From
                ' here on, a failure only sets e.Valid to False, and rows already inserted stay in
                ' the database.
                cPlantilla = (New CLS_PLANTILLA() With {.DESC_DOC = BlockNameBox.Text.Trim}).insert()
                If cPlantilla <= 0 Then
                    MessageBox.Show(MSG_ERR_PLANTILLA, ERR_GEN__TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Valid = False
                    Exit Sub
                End If
                'BLOQUE
                CLS_BLQ = New CLS_BLOQUE()
                CLS_BLQ.DES_BLOQ = BlockNameBox.Text.Trim
                ' Links the block to the template just created. BOOKVIRTUAL is set to 1, and the
                ' eBook dialog below is likewise opened with esVirtual = True.
                CLS_BLQ.CVE_DOC = cPlantilla
                CLS_BLQ.BOOKVIRTUAL = 1
                cBloque = CLS_BLQ.insert()
                If cBloque <= 0 Then
                    MessageBox.Show(MSG_ERR_BLOQUE, ERR_GEN__TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Valid = False
                    Exit Sub
                End If
                'Validar Estructura
                AppGlobals.PrimaryData.SetDataAdapter_(STR_SQL_DS)
                DtBD = New DataTable
                AppGlobals.PrimaryData.DataAdapter.Fill(DtBD)
                If DtBD.Rows.Count > 0 Then
                    ' Single quotes are doubled so the name can sit inside the quoted literal of a
                    ' DataTable.Select filter. If the STR_SQL_DS result has no rows, bExiste keeps
                    ' its default False and the creation steps run.
                    If DtBD.Select("Name='" & UserNameBox.Text.Trim.Replace("'", "''") & "'").Length = 0 Then
                        bExiste = False
                    Else
                        bExiste = True
                    End If
                End If
                If Not bExiste AndAlso Not bExiste Then
                    Try
                        'Creando Estructura
                        pbSql = STR_SQL_CE & UserNameBox.Text.Trim.Replace("]", "]]") & STR_SQL_CEX
                        If SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString) < 0 Then
                            MessageBox.Show(MSG_EST_SET & UserNameBox.Text.Trim & STR_SQL_PA_ES, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Valid = False
                            Exit Sub
                        End If
                        pbSql = "" & UserNameBox.Text.Trim & ""
                        If SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString) < 0 Then
                            MessageBox.Show(MSG_EST_SET & UserNameBox.Text.Trim & STR_SQL_PA_ES, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Valid = False
                            Exit Sub
                        End If
                        'DAR ACCESOS
                        Using cn As New SqlConnection(CONFIG.SystemConnectionString)
                            cn.Open()
                            ' Only the name is spliced into the command text. The system user,
                            ' login and password go in as parameters @Usuario, @Login and
                            ' @Password.
                            Dim cmd As New SqlCommand(STR_SQL_NU & UserNameBox.Text.Trim.Replace("]", "]]") & STR_SQL_LO, cn)
                            cmd.Parameters.AddWithValue("@Usuario", CONFIG.Username)
                            cmd.Parameters.AddWithValue("@Login", ServerNameBox.Text.Trim)
                            cmd.Parameters.AddWithValue("@Password", PasswordBox.Text.Trim)
                            If SqlHelper.ExecuteNonQuery(cmd, CONFIG.SystemConnectionString) < 0 Then
                                MessageBox.Show(MSG_ERR_DAR_ACCESO, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Cursor = Cursors.Default
                                e.Valid = False
                                Exit Sub
                            End If
                        End Using
                    Catch ex As Exception
                        ' An exception in the creation steps is only reported; execution goes on
                        ' to the block statements below.
                        MessageBox.Show(MSG_ERR_CE & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Only the first checked item's ETI_TAB is used in this statement. Per-field
                ' statements for every checked item come later in the loop.
                pbSql = "" & cBloque & "" & UserNameBox.Text.Trim & "" & DatabaseComboBox.Text.Trim & "" & Trim(FieldsCheckedList.CheckedItems(0)("ETI_TAB")) & "" & TemplateList.SelectedValue.ToString.Trim & ""
                Try
                    If SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("", ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        e.Valid = False
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Catch ex As Exception
                    ' On an exception the user chooses: Yes goes on to the next step, No stops the
                    ' page. Each later Yes/No prompt in this method works the same way.
                    If MessageBox.Show("" & ex.Message, ERR_TITLE, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        Cursor = Cursors.Default
                        e.Valid = False
                        Exit Sub
                    End If
                End Try
                ' Reads back rows for the new block. When any exist, the first row's NOM_CAMP
                ' feeds four statements whose results are not checked.
                pbSql = STR_SQL_REL_VAL & cBloque & ""
                AppGlobals.PrimaryData.SetDataAdapter_(pbSql)
                Dt_Rel_ = New DataTable("RELA_")
                AppGlobals.PrimaryData.DataAdapter.Fill(Dt_Rel_)
                If Dt_Rel_.Rows.Count > 0 Then
                    pbSql = "" & cBloque & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & ""
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                    pbSql = "" & cBloque & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & ""
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                    pbSql = "" & cBloque & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & ""
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                    pbSql = "" & cBloque & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & "" & Dt_Rel_.Rows(0)("NOM_CAMP").ToString.Trim & ""
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                End If
                ' CompletarCamposBloque returns False both when its lookup table is empty and when
                ' its statement fails. Either case stops the page here.
                If Not CompletarCamposBloque(cBloque) Then
                    Cursor = Cursors.Default
                    e.Valid = False
                    Exit Sub
                End If
                pbSql = "" & cBloque & "" & CLS_BLQ.sqlCamposDET & ""
                Try
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                Catch ex As Exception
                    If MessageBox.Show("" & ex.Message, ERR_TITLE, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        Cursor = Cursors.Default
                        e.Valid = False
                        Exit Sub
                    End If
                End Try
                pbSql = "" & cBloque & "" & cPlantilla & "" & cBloque & "" & cBloque & ""
                Try
                    If SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString) < 0 Then
                        MessageBox.Show("", ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = Cursors.Default
                        e.Valid = False
                        Exit Sub
                    End If
                Catch ex As Exception
                    If MessageBox.Show("" & ex.Message, ERR_TITLE, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        Cursor = Cursors.Default
                        e.Valid = False
                        Exit Sub
                    End If
                End Try
                'Grabar Campos Bloqueos
                ReDim sCampos_(FieldsCheckedList.CheckedItems.Count)
                icount = 0
                For Each Cam In FieldsCheckedList.CheckedItems
                    ' Items of a list bound to a DataTable are DataRowView objects, so
                    ' Cam("NOM_CAMP") reads the column through late binding.
                    sCampos_(icount) = Cam("NOM_CAMP").ToString.Trim
                    icount = icount + 1
                    ' One statement per checked field. It combines the new block number, the
                    ' connection details, the chosen database, the field's ETI_TAB and NOM_CAMP,
                    ' and the template value.
                    pbSql = "" & cBloque & "" & UserNameBox.Text.Trim & "" & ServerNameBox.Text.Trim & "" & PasswordBox.Text.Trim & "" & DatabaseComboBox.Text.Trim & "" & Cam("ETI_TAB").ToString.Trim & "" & TemplateList.SelectedValue.ToString.Trim & "" & Cam("NOM_CAMP").ToString.Trim & "" & cBloque & ""
                    Try
                        If SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString) < 0 Then
                            MessageBox.Show("", ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Cursor = Cursors.Default
                            e.Valid = False
                            Exit Sub
                        End If
                    Catch ex As Exception
                        If MessageBox.Show("" & ex.Message, ERR_TITLE, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                            Cursor = Cursors.Default
                            e.Valid = False
                            Exit Sub
                        End If
                    End Try
                Next
                Dim fr As New ScriptGenerator()
                ' Runs only after every field statement has either succeeded or been skipped by
                ' answering Yes.
                fr.GenerateScript(cBloque, True, 0)
                'Creando EBOOK'
                Dim cnf As New xEBC100013(cPlantilla) With {.esVirtual = True}
                ' The dialog is modal, so the success message below appears only after it closes.
                ' It is disposed right after, since ShowDialog does not dispose the form.
                cnf.ShowDialog()
                cnf.Dispose()
                MessageBox.Show("Se ha generado de manera satisfactoria la plantilla eBook y BP", ERR_GEN__TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Leaving here with e.Valid unchanged lets the wizard advance. The Finally block
                ' still clears the status message and cursor.
                Exit Sub
            Catch ex As Exception
                MessageBox.Show("" & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Valid = False
                Exit Sub
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                Application.DoEvents()
            End Try
        End If
    End Sub

#Region "Funciones y Procedimientos"
    ''' <summary>
    ''' Checks that all four connection inputs are filled, opens and closes a test connection built
    ''' from them, then makes sure matching structure exists on the system connection. It returns
    ''' True on success and False after showing a message on any failure.
    ''' </summary>
    Private Function HacerConexion() As Boolean
        Dim gbConeccion As New SqlConnection
        Dim bExiste As Boolean

        ' The database must also be chosen, so this check fails until DatabaseComboBox has text.
        ' Loading that list through its Enter event needs only the first three fields.
        If UserNameBox.Text.Trim = String.Empty OrElse ServerNameBox.Text.Trim = String.Empty OrElse PasswordBox.Text.Trim = String.Empty OrElse DatabaseComboBox.Text.Trim = String.Empty Then
            MessageBox.Show(Msg_Sql_User, ERR_GEN__TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Try
            'Iniciar conexion
            Try
                gbConeccion.ConnectionString = _
                   "Data Source=" & UserNameBox.Text.Trim & _
                   ";User ID=" & ServerNameBox.Text.Trim & _
                   ";Password=" & PasswordBox.Text.Trim & _
                   ";Initial Catalog=" & DatabaseComboBox.Text.Trim
                gbConeccion.Open()
                gbConeccion.Close()
            Catch ex As Exception
                MessageBox.Show(MSG_ERR_CONEC_ & ex.Message, ERR_GEN__TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End Try
            'Validar Estructura
            AppGlobals.PrimaryData.SetDataAdapter_(STR_SQL_DS)
            Dim dt As New DataTable
            AppGlobals.PrimaryData.DataAdapter.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' The lookup matches the whole trimmed name. With no rows at all, bExiste stays
                ' False and creation is attempted.
                If dt.Select("Name='" & UserNameBox.Text.Trim.Replace("'", "''") & "'").Length = 0 Then
                    bExiste = False
                Else
                    bExiste = True
                End If
            End If
            If Not bExiste Then
                Try
                    'Creando Estructura
                    Try
                        ' Each creation step has its own Try so the message can name the step's
                        ' failure and return False at once, without running later steps.
                        SqlHelper.ExecuteNonQuery(STR_SQL_CE & UserNameBox.Text.Trim.Replace("]", "]]") & STR_SQL_CEX, CONFIG.SystemConnectionString)
                    Catch ex As Exception
                        MessageBox.Show(MSG_EST_SET & UserNameBox.Text.Trim & STR_SQL_PA_ES & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    Try
                        SqlHelper.ExecuteNonQuery("" & UserNameBox.Text.Trim & "", CONFIG.SystemConnectionString)
                    Catch ex As Exception
                        MessageBox.Show(MSG_EST_SET & UserNameBox.Text.Trim & STR_SQL_PA_ES & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    'DAR ACCESOS
                    Try
                        ' The command text carries only the escaped name. Credentials are passed
                        ' as parameters, as in BlockPage_PageValidating.
                        Using cn As New SqlConnection(CONFIG.SystemConnectionString)
                            cn.Open()
                            Dim cmd As New SqlCommand(STR_SQL_NU & UserNameBox.Text.Trim.Replace("]", "]]") & STR_SQL_LO, cn)
                            cmd.Parameters.AddWithValue("@Usuario", CONFIG.Username)
                            cmd.Parameters.AddWithValue("@Login", ServerNameBox.Text.Trim)
                            cmd.Parameters.AddWithValue("@Password", PasswordBox.Text.Trim)
                            SqlHelper.ExecuteNonQuery(cmd, CONFIG.SystemConnectionString)
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(MSG_ERR_DAR_ACCESO & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = Cursors.Default
                        Return False
                    End Try
                Catch ex As Exception
                    ' An error that escapes the inner handlers is only shown, and the function
                    ' still returns True below.
                    MessageBox.Show(MSG_ERR_CE & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ERR_FRM & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, _
            ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The test connection is normally closed already. This covers exceptions raised
            ' between Open and Close.
            If gbConeccion.State = ConnectionState.Open Then
                gbConeccion.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the field list and the grid for the selected template, using the connection stored in
    ''' cNombre_DSN. Every failure is rethrown with the method name prepended, so callers only need
    ''' to show ex.Message.
    ''' </summary>
    Private Function CargarCampos() As Boolean
        Dim Dr_ As DataRow
        Dim Dt_ As DataTable
        Dim PRC_DATA_SQL As CLS_DATA
        Dim bTipoNoValido As Boolean
        Dim DtSel As DataTable
        Dim DtTD As DataTable
        Dim cEtiqueta As String = String.Empty
        Try
            If TemplateList.SelectedValue IsNot Nothing AndAlso TemplateList.SelectedValue.ToString <> String.Empty Then
                Cursor = Cursors.WaitCursor
                SetProgramMessage(MSG_BUS_DATA_OPC)
                Application.DoEvents()
                bTipoNoValido = False
                'Extraer Campos
                PRC_DATA_SQL = New CLS_DATA(cNombre_DSN)
                ' The template value is put inside a quoted literal, so its single quotes are
                ' doubled. STR_SQL_PIG supplies the opening quote.
                PRC_DATA_SQL.SetDataAdapter_(STR_SQL_PIG & Trim(TemplateList.SelectedValue).Replace("'", "''") & "'")
                Dt_ = New DataTable("CAMPOS_SQL")
                PRC_DATA_SQL.DataAdapter.Fill(Dt_)
                If Dt_.Rows.Count > 0 Then
                    ' The ETI_TAB of the first row labels the whole template, and the type-data
                    ' query below uses it. With no rows it stays empty and the list is bound to an
                    ' empty table.
                    cEtiqueta = Dt_.Rows(0)("ETI_TAB").ToString.Trim
                    For Each Dr_ In Dt_.Rows
                        ' A reserved field name aborts the whole load, while an unusual type only
                        ' sets a flag that gives a single notice after the loop.
                        If ModFunciones.isReservedName(Dr_("NOM_CAMP").ToString.Trim) Then
                            Throw New Exception("")
                        End If
                        If Dr_("TIP_CAMP").ToString.ToUpper.Trim = "" OrElse Dr_("TIP_CAMP").ToString.ToUpper.Trim = "" OrElse Dr_("TIP_CAMP").ToString.ToUpper.Trim = "" Then
                            bTipoNoValido = True
                        End If
                    Next
                End If
                If bTipoNoValido Then
                    MessageBox.Show("", MSG_AST, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                FieldsCheckedList.DataSource = Dt_
                FieldsCheckedList.DisplayMember = "NOM_CAMP"
                FieldsCheckedList.ValueMember = "NOM_CAMP"
                ' Pre-checks the fields already stored for this template. Matching by exact
                ' display text means a name absent from the list is skipped.
                PRC_DATA_SQL.SetDataAdapter_("select * from kernel_docperso_camp Where kernel_docperso_camp.DES_DOC ='" & Trim(TemplateList.SelectedValue).Replace("'", "''") & "'")
                DtSel = New DataTable("CPOS")
                PRC_DATA_SQL.DataAdapter.Fill(DtSel)
                For Each Dr_ In DtSel.Rows
                    Dim iPos As Integer = FieldsCheckedList.FindStringExact(Trim(Dr_("NOM_CAMP")))
                    If iPos >= 0 Then
                        ' SetItemChecked raises ItemCheck, so the four-item limit also applies
                        ' here. A fifth stored field shows the notice and stays unchecked.
                        FieldsCheckedList.SetItemChecked(iPos, True)
                    End If
                Next
                Try
                    AppGlobals.PrimaryData.SetDataAdapter_("" & UserNameBox.Text.Trim & "" & DatabaseComboBox.Text.Trim & "" & cEtiqueta & "" & TemplateList.SelectedValue.ToString.Trim & "")
                    DtTD = New DataTable(MSG_BUS_DATA_TIPO_DOC)
                    AppGlobals.PrimaryData.DataAdapter.Fill(DtTD)
                    FieldsGrid.DataSource = DtTD
                Catch ex As Exception
                    ' The failure of the grid query is reported with the configured server and the
                    ' entered name, then passes through the outer handler, which prefixes the
                    ' method name again.
                    Throw New Exception(MSG_READ_TIPO_DOC & CONFIG.Server & "" & UserNameBox.Text.Trim & ERR_CMD_AND & ex.Message)
                End Try
                FieldsCheckedList.Focus()
            Else
                Throw New Exception("")
            End If
        Catch ex As Exception
            ' Also rewraps the exception thrown for an empty selection, so the caller always
            ' receives one exception with a single combined message.
            Throw New Exception(ERR_FRM & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message)
        Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Function

    ''' <summary>
    ''' Builds one statement for block cveBloque from a set of twelve checks and runs it. It returns
    ''' True only when the lookup table has rows and the statement runs without an exception.
    ''' </summary>
    Private Function CompletarCamposBloque(ByVal cveBloque As Integer) As Boolean
        Dim Dt_ As DataTable
        Dim cCampos_ As String
        Dim bCompleto As Boolean = False
        cCampos_ = String.Empty
        Try
            AppGlobals.PrimaryData.SetDataAdapter_("")
            Dt_ = New DataTable("")
            AppGlobals.PrimaryData.DataAdapter.Fill(Dt_)
            If Dt_.Rows.Count > 0 Then
                ' Each of the twelve checks filters the loaded table for this block and appends a
                ' piece to cCampos_ only when the filter finds no row. The statement is therefore
                ' built from the pieces that are absent.
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                If Dt_.Select("" & cveBloque & "").Length <= 0 Then
                    cCampos_ = cCampos_ & ""
                End If
                ' Drops the last two characters when the text is longer than two. For example, a
                ' 10-character list keeps its first 8 via Mid(cCampos_, 1, 8). Text of two
                ' characters or fewer is left as it is.
                If cCampos_.Length > 2 Then
                    cCampos_ = Mid(cCampos_, 1, cCampos_.Length - 2)
                End If
                Dim pbSql As String = "" & cveBloque & "" & cCampos_
                Try
                    SqlHelper.ExecuteNonQuery(pbSql, CONFIG.SystemConnectionString)
                Catch ex As Exception
                    MessageBox.Show("" & cveBloque & "" & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor = Cursors.Default
                    ' The cursor is reset here because this function has no Finally. The caller
                    ' then also stops the page.
                    Return False
                End Try
                bCompleto = True
            Else
                bCompleto = False
            End If
        Catch ex As Exception
            ' An exception here leaves bCompleto False, so the caller stops the page after this
            ' message.
            MessageBox.Show("" & ex.TargetSite.Name & MSG_ERR_EXEC & ex.Message, ERR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = Cursors.Default
        End Try
        Return bCompleto
    End Function

#End Region

End Class
