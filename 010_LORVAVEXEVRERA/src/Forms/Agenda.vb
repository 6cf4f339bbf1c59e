' A Windows Forms editor for the rows of the "agenda" table, kept in memory in one DataSet. On
' load, the data-access adapter fills the table, and the table is keyed on nit_ageenda so that
' Rows.Find can look up a code. The user types a code or picks one with F4 or a double click. When
' focus leaves the code box, a lookup fills the other boxes and sets estadoConsulta_, and that
' flag makes Grabar either update the found row or add a new one. Saving and deleting only change
' the in-memory rows; the adapter's Update sends them to the database when the form is disposed.
Namespace Forms
Partial Public Class Agenda
    ''' <summary>
    ''' Holds the single "agenda" table that every lookup, insert and delete works on; its pending
    ''' row changes reach the database only in grabar.
    ''' </summary>
    Private dtsGeneral As DataSet
#Region " controles del formulario "
    ''' <summary>
    ''' Created in Generic_Load. Its DataAdapter both fills the table there and writes it back in
    ''' grabar.
    ''' </summary>
    Private Dao_ As DataAccess.CLS_DATA

    ''' <summary>
    ''' False only while the F4 help is open, so that focus leaving txtCodigo during that time does
    ''' not run the LostFocus lookup.
    ''' </summary>
    Dim f4ProveePress_ As Boolean = True

    ''' <summary>
    ''' True after the LostFocus lookup finds the typed code, which makes Grabar update that row;
    ''' False after a failed lookup, which makes Grabar insert a new row.
    ''' </summary>
    Dim estadoConsulta_ As Boolean = False
    Dim posDtsGeneral_ As Integer = -1
#End Region

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para Windows Forms
        InitializeComponent()

    End Sub

    Public Sub New(ByVal path As String)
        MyBase.New()

        'Llamada necesaria para Windows Forms
        InitializeComponent()

    End Sub

    Private Sub Generic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pks(0) As DataColumn

        Try
            Me.Dao_ = New DataAccess.CLS_DATA([GLOBAL].CONFIG.CONN_STRING_PASS)
            Me.dtsGeneral = New DataSet("dtsProveedor")

            ' Every column of the table is loaded, so the column names used by the text boxes must
            ' exist in the result.
            Me.Dao_.SetDataAdapter_("select * from agenda")


            Me.Dao_.DataAdapter.Fill(Me.dtsGeneral, "agenda")
            ' The primary key is what lets Rows.Find work in the lookup, in Grabar's update path
            ' and in delete.
            If Me.dtsGeneral.Tables.Count > 0 Then
                pks(0) = Me.dtsGeneral.Tables(0).Columns("nit_ageenda")
                Me.dtsGeneral.Tables(0).PrimaryKey = pks
            End If

            ' Delete starts disabled; txtCodigo_TextChanged turns it on once the code box holds
            ' non-blank text.
            Me.btnEliminar.Enabled = False

        Catch ex As Exception
            MessageBox.Show("ERROR : " & ex.Message)
        End Try


    End Sub

    Private Sub DirectaCodigo(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        ' Enter moves to the next control by sending a Tab keystroke; leaving the code box this
        ' way also runs txtCodigo_LostFocus.
        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If
    End Sub

    Private Sub DirectaNombre(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress

        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If
    End Sub

    Private Sub DirectaCiudad(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCiudad.KeyPress

        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If

    End Sub
    Private Sub DirectaDireccion(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDireccion.KeyPress

        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If

    End Sub

    Private Sub DirectaTelefono1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefono1.KeyPress

        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If

        ' After the Enter check, any key that is neither a digit nor a control character is
        ' swallowed. For example, "5" is kept, "-" is rejected, and Backspace or Enter (character
        ' 13) pass because they are control characters.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    Private Sub DirectaTelefono2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefono2.KeyPress

        If e.KeyChar = ChrW(13) Then
            LORVAVEX.EVRERA.Components.Keysend.Sendkey("{Tab}", 0)
        End If

        ' Same digit-only filter as the first telephone box.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Disposing the form raises Disposed, so grabar runs and sends the pending changes to the
        ' database.
        Me.Dispose(True)
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Dim dtrClienteTab As DataRow

        Try
            If Me.ValidaEntradaDatos() Then
                ' The update path relies on the row having been found by the LostFocus lookup that
                ' set the flag; the key column is written back with the same trimmed code.
                If Me.estadoConsulta_ Then


                    dtrClienteTab = Me.dtsGeneral.Tables(0).Rows.Find(Me.txtCodigo.Text.Trim)
                    With dtrClienteTab
                        .Item("nit_ageenda") = Me.txtCodigo.Text.Trim
                        .Item("nom_ageenda") = Me.txtNombre.Text.Trim
                        .Item("ciu_ageenda") = Me.txtCiudad.Text.Trim

                        .Item("dir_ageenda") = Me.txtDireccion.Text.Trim

                        .Item("tel1_ageenda") = Me.txtTelefono1.Text.Trim

                        .Item("tel2_ageenda") = Me.txtTelefono2.Text.Trim


                        .Item("observaciones_ageenda") = Me.txtObservacion.Text.Trim

                        .Item("mail_ageenda") = Me.txtMail.Text.Trim

                    End With

                Else
                    ' New row for a code the lookup did not find. Rows.Add raises an exception for
                    ' a code already in the table, and the catch below shows it.
                    dtrClienteTab = Me.dtsGeneral.Tables(0).NewRow()

                    dtrClienteTab("nit_ageenda") = Me.txtCodigo.Text.Trim
                    dtrClienteTab("nom_ageenda") = Me.txtNombre.Text.Trim
                    dtrClienteTab("ciu_ageenda") = Me.txtCiudad.Text.Trim

                    dtrClienteTab("dir_ageenda") = Me.txtDireccion.Text.Trim

                    dtrClienteTab("tel1_ageenda") = Me.txtTelefono1.Text.Trim

                    dtrClienteTab("tel2_ageenda") = Me.txtTelefono2.Text.Trim


                    dtrClienteTab("observaciones_ageenda") = Me.txtObservacion.Text.Trim

                    dtrClienteTab("mail_ageenda") = Me.txtMail.Text.Trim

                    Me.dtsGeneral.Tables(0).Rows.Add(dtrClienteTab)

                End If


                MessageBox.Show("Registro Correctamente Salvado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.txtCodigo.Focus()
                ' Limpiar empties txtCodigo, which fires TextChanged and disables delete again.
                Me.Limpiar()


            End If

        Catch exp As Exception
            MessageBox.Show("ERROR : " & exp.Message)
        End Try



    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F4 Then
            ' The flag is lowered for the whole call, so the lookup in LostFocus is skipped while
            ' the help has focus; it is raised again once the help returns.
            Me.f4ProveePress_ = False
            Me.Ayudaf4()
            Me.f4ProveePress_ = True
        End If

    End Sub

    Private Sub Ayudaf4()
        Dim RowProveedor As DataRow

        ' The boxes change only when the help returns a row. estadoConsulta_ is not set here; the
        ' LostFocus lookup sets it the next time focus leaves the code box.
        RowProveedor = Funciones.ayudaF4x_(Me.dtsGeneral.Tables("agenda"), Me.txtCodigo.Text.Trim(), "agenda", "nit_ageenda", "nom_ageenda", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        If RowProveedor IsNot Nothing Then
            ' The columns after the code use ToString, which turns a database null into an empty
            ' string.
            Me.txtCodigo.Text = CType(RowProveedor("nit_ageenda"), String)
            Me.txtNombre.Text = RowProveedor.Item("nom_ageenda").ToString
            Me.txtCiudad.Text = RowProveedor.Item("ciu_ageenda").ToString
            Me.txtDireccion.Text = RowProveedor.Item("dir_ageenda").ToString
            Me.txtTelefono1.Text = RowProveedor.Item("tel1_ageenda").ToString
            Me.txtTelefono2.Text = RowProveedor.Item("tel2_ageenda").ToString
            Me.txtObservacion.Text = RowProveedor.Item("observaciones_ageenda").ToString

            ' Only the mail value is trimmed on display.
            Me.txtMail.Text = RowProveedor.Item("mail_ageenda").ToString.Trim

        End If

    End Sub


    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        ' Panel 1 of the status bar shows the F4 hint while the code box has focus; the other
        ' GotFocus handlers empty it.
        Me.stbnotificacion.Panels(1).Text = "Presione la tecla F4 para buscar el proveedor"
    End Sub


    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub

    Private Sub txtCiudad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCiudad.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub


    Private Sub txtDireccion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDireccion.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub


    Private Sub txtTelefono1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefono1.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub


    Private Sub txtTelefono2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefono2.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub


    Private Sub btnGrabar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub

    Private Sub txtMail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMail.GotFocus
        Me.stbnotificacion.Panels(1).Text = ""
    End Sub


    Private Sub DataBingControls()
        ' Old bindings are cleared first because adding a second Text binding to the same control
        ' raises an exception.
        Me.LimpiarEnlaces()


        Me.txtCodigo.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "nit_ageenda")
        Me.txtNombre.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "nom_ageenda")
        Me.txtDireccion.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "dir_ageenda")
        Me.txtCiudad.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "ciu_ageenda")
        Me.txtTelefono1.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "tel1_ageenda")
        Me.txtTelefono2.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "tel2_ageenda")
        Me.txtObservacion.DataBindings.Add("Text", Me.dtsGeneral.Tables("Proveedor"), "observaciones_ageenda")


    End Sub

    ''' <summary>
    ''' Removes the bindings from the seven boxes that DataBingControls binds; txtMail is not among
    ''' them.
    ''' </summary>
    Private Sub LimpiarEnlaces()
        Me.txtCodigo.DataBindings.Clear()

        Me.txtNombre.DataBindings.Clear()

        Me.txtDireccion.DataBindings.Clear()

        Me.txtCiudad.DataBindings.Clear()

        Me.txtTelefono1.DataBindings.Clear()

        Me.txtTelefono2.DataBindings.Clear()

        Me.txtObservacion.DataBindings.Clear()


    End Sub

    Private Sub Limpiar()
        ' Empties all eight input boxes, txtMail included.
        Me.txtCodigo.Text = String.Empty

        Me.txtNombre.Text = String.Empty

        Me.txtDireccion.Text = String.Empty

        Me.txtCiudad.Text = String.Empty

        Me.txtTelefono1.Text = String.Empty

        Me.txtTelefono2.Text = String.Empty

        Me.txtObservacion.Text = String.Empty

        Me.txtMail.Text = String.Empty

    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus


        ' Skipped while the F4 help is open, because Ayudaf4 fills the boxes itself.
        If Me.f4ProveePress_ Then

            ' A blank code does nothing here, so estadoConsulta_ keeps its previous value.
            If Not Me.txtCodigo.Text.Trim() = String.Empty Then
                Dim dtrDatos As DataRow

                dtrDatos = Me.dtsGeneral.Tables("agenda").Rows.Find(Me.txtCodigo.Text.Trim())
                If dtrDatos IsNot Nothing Then
                    ' Same column reads as Ayudaf4.
                    Me.txtCodigo.Text = CType(dtrDatos("nit_ageenda"), String)

                    Me.txtNombre.Text = dtrDatos.Item("nom_ageenda").ToString
                    Me.txtCiudad.Text = dtrDatos.Item("ciu_ageenda").ToString
                    Me.txtDireccion.Text = dtrDatos.Item("dir_ageenda").ToString
                    Me.txtTelefono1.Text = dtrDatos.Item("tel1_ageenda").ToString
                    Me.txtTelefono2.Text = dtrDatos.Item("tel2_ageenda").ToString

                    Me.txtObservacion.Text = dtrDatos.Item("observaciones_ageenda").ToString

                    Me.txtMail.Text = dtrDatos.Item("mail_ageenda").ToString.Trim


                    Me.estadoConsulta_ = True

                Else
                    Me.estadoConsulta_ = False
                    Me.txtNombre.Text = String.Empty

                    Me.txtDireccion.Text = String.Empty
                    Me.txtCiudad.Text = String.Empty
                    Me.txtTelefono1.Text = String.Empty

                    Me.txtTelefono2.Text = String.Empty

                    Me.txtObservacion.Text = String.Empty

                    Me.txtMail.Text = String.Empty
                End If

            End If
        End If

    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Try
            Dim ProveeEliminar As DataRow
            ' The lookup uses the code text as typed, without Trim.
            ProveeEliminar = Me.dtsGeneral.Tables("agenda").Rows.Find(Me.txtCodigo.Text)

            If Not ProveeEliminar Is Nothing Then
                If MessageBox.Show("Confirmar_ operación ?", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Delete removes a row added during this session outright, while a loaded row
                    ' is marked Deleted so that the Update in grabar deletes it in the database.
                    ProveeEliminar.Delete()

                    MessageBox.Show("Registro Eliminado Correctamente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' The boxes are cleared and focus returns to the code box whether the user
                ' confirmed or not.
                Me.Limpiar()
                Me.txtCodigo.Focus()

            End If

        Catch exp As Exception
        End Try
    End Sub

    Private Sub grabar(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            ' Update sends every added, modified and deleted row of the table through Dao_'s
            ' adapter; if it fails, only the message is shown.
            Me.Dao_.DataAdapter.Update(Me.dtsGeneral.Tables("agenda"))


        Catch expgraba As Exception
            MessageBox.Show(expgraba.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The only rule checked is a non-blank code. On failure a warning is shown, focus moves to the
    ''' code box and Grabar saves nothing.
    ''' </summary>
    Private Function ValidaEntradaDatos() As Boolean
        Dim validarDatos_ As Boolean = True

        If Me.txtCodigo.Text.Trim() = String.Empty Then
            MessageBox.Show("Codigo.... no pueden quedar vacio", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            validarDatos_ = False
            Me.txtCodigo.Focus()
        End If


        Return validarDatos_
    End Function


    Private Sub val(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        ' Blank or whitespace-only text, such as "   ", disables delete; any other text enables
        ' it.
        If Me.txtCodigo.Text.Trim.Length = 0 Then
            Me.btnEliminar.Enabled = False

        Else
            Me.btnEliminar.Enabled = True

        End If
    End Sub

    Private Sub txtCodigo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.DoubleClick
        ' A double click opens the same F4 help, with the same guard around the LostFocus lookup.
        Me.f4ProveePress_ = False
        Me.Ayudaf4()
        Me.f4ProveePress_ = True
    End Sub

End Class
End Namespace
