' Maintains the Clts rows, each a cyclic code with its station text, for one system chosen from a
' combo box. Load builds a SqlDataAdapter whose SELECT is limited to the selected system, has
' SqlCommandBuilder derive the insert, update and delete commands, and fills the shared DataSet.
' Leaving the combo refills that DataSet for the new system. Add, remove and the code box's
' lookups all search that in-memory table by system and code, and Add and Remove push their
' changes back through the same adapter. The blnFocus flag and the code box's focus handlers
' decide when the station is looked up and which buttons are enabled.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.[GLOBAL].CONFIG
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Partial Public NotInheritable Class SystemMaintenanceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by Load, ObtenerRegistros, Agregar and Quitar. Its SelectCommand text is rewritten
    ''' for each system, while its insert, update and delete commands are the ones derived once at
    ''' load.
    ''' </summary>
    Private adp As SqlDataAdapter
    Private cmb As SqlCommandBuilder
    Private ds As DataSet
    Private drs() As DataRow
    ''' <summary>
    ''' Lowered around each F4 lookup. If the code box loses focus while the lookup runs,
    ''' C_ciclico_LostFocus then skips the station search and leaves the picked values in place.
    ''' </summary>
    Dim blnFocus As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form_Clts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Cargar el combo Sistema
            Dim dtSistema As DataTable = CLS_SISTEMA.GetAllSistemas_()

            If dtSistema IsNot Nothing Then
                Me.cmbSistema.DataSource = dtSistema
                Me.cmbSistema.DisplayMember = "sistema"
                Me.cmbSistema.ValueMember = "Id"
            End If

            ' The filter uses the combo's selected value. If no systems table comes back,
            ' SelectedValue is Nothing and ToString throws. The catch then shows the message, and
            ' adp and ds stay unset.
            Me.adp = New SqlDataAdapter("SELECT * FROM Clts WHERE ID_Sistema = " & Me.cmbSistema.SelectedValue.ToString & " Order By Clts.C_ciclico", CONFIG.CONN_STRING_PASS)
            Me.cmb = New SqlCommandBuilder(Me.adp)
            ' The builder derives these commands from the SELECT's schema, so update and delete
            ' need a key column in that result. Fetching them here keeps them assigned after
            ' ObtenerRegistros swaps the SELECT text.
            Me.adp.UpdateCommand = Me.cmb.GetUpdateCommand
            Me.adp.DeleteCommand = Me.cmb.GetDeleteCommand
            Me.adp.InsertCommand = Me.cmb.GetInsertCommand
            Me.ds = New DataSet
            Me.adp.Fill(Me.ds, "Clts")

            Me.btnEditar.Enabled = False
            Me.btnQuitar.Enabled = False

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub Teclas(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next control like Tab. Every other key goes to the shared key handler
        ' together with the current user.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Me.ProcessTabKey(True)
        Else
            FUNCIONES.Teclas_(Me.ActiveControl, e, gUsuario)
        End If
    End Sub

    Private Sub txtC_ciclico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC_ciclico.KeyPress

        ' Only digits and control keys such as Backspace reach the box, which keeps typed codes
        ' numeric for the integer filters used below.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then _
        e.Handled = True

    End Sub

    Private Sub Agregar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Try

            If Not ValidarCampos() Then Exit Sub

            'Verificar que no exista un registro con igual id o nombre

            ' Se accede a la matriz de datos DataTable, a la colección
            ' de objetos DataRowCollection con la propiedad Rows
            Dim drs() As DataRow = Me.ds.Tables(0).Select("ID_Sistema = " & Me.cmbSistema.SelectedValue.ToString & " AND c_ciclico = " & Me.txtC_ciclico.Text)

            ' For example, system 3 and code 12 give the filter "ID_Sistema = 3 AND c_ciclico =
            ' 12". A match means Add only changes that row's station, which the Update after the
            ' branch writes. No match inserts a new row.
            If drs.Length > 0 Then
                Dim dr_Vieja As DataRow = drs(0)
                dr_Vieja.Item("estacion") = Me.txtEstacion.Text
            Else

                Dim dr_Nueva As DataRow = Me.ds.Tables(0).NewRow
                dr_Nueva.Item("ID_Sistema") = Me.cmbSistema.SelectedValue
                dr_Nueva.Item("c_ciclico") = CInt(Me.txtC_ciclico.Text)
                dr_Nueva.Item("estacion") = Me.txtEstacion.Text

                Me.ds.Tables(0).Rows.Add(dr_Nueva)
                ' The new row is saved before the log call, so Log_Estaciones runs only after the
                ' insert succeeded. The log call is skipped when no user matches the current
                ' login.
                Me.adp.Update(Me.ds.Tables(0))
                Dim usuario As LORVAVEX.DORVOVIK_NET.CLS_USUARIO = LORVAVEX.DORVOVIK_NET.CLS_USUARIO.GetByLogin(gUsuario.Login)

                If Not usuario Is Nothing Then
                    SqlHelper.ExecuteNonQuery("Exec Log_Estaciones " & _
                usuario.ID.ToString & ", " & _
                dr_Nueva("ID_Sistema").ToString & ", " & _
                 dr_Nueva("c_ciclico") & _
                ", ''", CONFIG.CONN_STRING_PASS)
                End If
            End If

            'Actualiza la base con los datos del ds
            Me.adp.Update(Me.ds.Tables(0))

            ' AcceptChanges after a successful Update marks the table's rows as saved. On any
            ' failure the catch calls RejectChanges, which rolls the uncommitted edits back
            ' instead.
            Me.ds.Tables(0).AcceptChanges()
            MessageBox.Show("El registro ha sido agregado con éxito.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.txtC_ciclico.Text = String.Empty
            Me.txtEstacion.Text = String.Empty
            Me.btnQuitar.Enabled = False
            Me.btnEditar.Enabled = False
            Me.cmbSistema.Focus()

        Catch ex As Exception
            If Not Me.ds Is Nothing Then Me.ds.Tables(0).RejectChanges()
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub cmbSistema_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSistema.LostFocus
        ' Leaving the combo reloads the table for the chosen system, so later Select filters and
        ' updates see only that system's rows.
        ObtenerRegistros(CInt(Me.cmbSistema.SelectedValue))
    End Sub

    ''' <summary>
    ''' F4 and a double-click on the code box open the same lookup, and both lower blnFocus for its
    ''' duration.
    ''' </summary>
    Private Sub F4x(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC_ciclico.KeyDown
        If e.KeyCode = Keys.F4 Then
            blnFocus = False
            CtrlF4x()
            blnFocus = True
        End If
    End Sub

    Private Sub txtC_ciclico_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC_ciclico.DoubleClick
        blnFocus = False
        CtrlF4x()
        blnFocus = True

    End Sub
    ''' <summary>
    ''' Edit is enabled only while the code box has focus. Its LostFocus handler disables it again unless focus has moved to Edit.
    ''' </summary>
    Private Sub Editar(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC_ciclico.GotFocus
        Me.btnEditar.Enabled = True
        ' Status panel 1 shows the mode while the code box is active, and LostFocus clears it.
        Me.StatusBar1.Panels(1).Text = "Editar"
    End Sub

    Private Sub C_ciclico_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC_ciclico.LostFocus

        ' Skipped while an F4 lookup runs. A code that fails Integer.TryParse, such as one too
        ' large for Integer, gives an empty match and clears the station.
        If blnFocus Then
            If Me.txtC_ciclico.Text.Trim <> String.Empty Then
                ' Se accede a la matriz de datos DataTable, a la colección
                ' de objetos DataRowCollection con la propiedad Rows
                Dim codigo As Integer
                Dim drs() As DataRow = If(Integer.TryParse(Me.txtC_ciclico.Text, codigo), Me.ds.Tables(0).Select("id_sistema = " & Me.cmbSistema.SelectedValue.ToString & " AND c_ciclico = " & codigo.ToString), New DataRow() {})

                If drs.Length > 0 Then
                    Dim dr_Vieja As DataRow = drs(0)
                    Me.txtEstacion.Text = dr_Vieja("estacion")
                    ' Remove is enabled only after the typed code matched a row of the loaded
                    ' system.
                    Me.btnQuitar.Enabled = True
                Else
                    Me.txtEstacion.Text = String.Empty
                    Me.btnQuitar.Enabled = False
                End If
            End If
        End If

        ' Clicking Edit takes focus from this box, so Edit stays enabled when it is the control
        ' receiving focus. Otherwise it stays disabled until the box gets focus again.
        If Not (Me.btnEditar.Focused OrElse Me.ActiveControl Is Me.btnEditar) Then Me.btnEditar.Enabled = False
        Me.StatusBar1.Panels(1).Text = String.Empty
    End Sub

    Private Sub Quitar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        Try

        ' Remove needs a non-blank code and a Yes answer. The row is then searched again, so the
        ' row deleted is the one matching the current text.
        If ValidarCampos() Then
            If MessageBox.Show("Está seguro que desea quitar la estación?", "Pregunta", MessageBoxButtons.YesNo _
                     , MessageBoxIcon.Question) = DialogResult.Yes Then

                ' Se accede a la matriz de datos DataTable, a la colección
                ' de objetos DataRowCollection con la propiedad Rows

                Dim drs() As DataRow = Me.ds.Tables(0).Select("id_sistema = " & Me.cmbSistema.SelectedValue.ToString & " AND c_ciclico = " & Me.txtC_ciclico.Text)

                If drs.Length > 0 Then
                    ' When no row matches, nothing is marked deleted and the sub returns without
                    ' reporting a removal.
                    drs(0).Delete()
                Else
                    Exit Sub
                End If
                'Actualiza la base con los datos del ds
                Me.adp.Update(Me.ds.Tables(0))

                ' Update sends the delete through the derived DeleteCommand, and AcceptChanges
                ' then drops the deleted row from the table.
                Me.ds.Tables(0).AcceptChanges()
                MessageBox.Show("El registro ha sido quitado con éxito.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.txtC_ciclico.Text = String.Empty
                Me.txtEstacion.Text = String.Empty
                Me.cmbSistema.Focus()

            End If
        End If

        Catch ex As Exception
            If Not Me.ds Is Nothing Then Me.ds.Tables(0).RejectChanges()
            MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub

    Private Sub BtnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        Try
            ' The lookup receives the loaded table and a query over every Clts row ordered by
            ' code, not just the selected system's rows. A Nothing result means nothing was
            ' picked, and the fields stay as they were.
            Dim row As DataRow = FUNCIONES.ayudaF4x_(Me.ds.Tables(0), _
                                                     "", _
                                                     "SELECT * FROM CLTS ORDER BY C_CICLICO", _
                                                     "C_ciclico", _
                                                     "Estacion", _
                                                     "Estacion", _
                                                     "C_ciclico", _
                                                     String.Empty, _
                                                     String.Empty, _
                                                     String.Empty, _
                                                     String.Empty)
            If row Is Nothing Then
                Exit Sub
            Else
                ' Values are trimmed here, while CtrlF4x copies them with CStr and does not trim
                ' them.
                Me.txtC_ciclico.Text = row("C_ciclico").ToString.Trim
                Me.txtEstacion.Text = row("Estacion").ToString.Trim
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub

    Private Sub CtrlF4x()
        Try
            Dim row As DataRow = FUNCIONES.ayudaF4x_(Me.ds.Tables(0), _
                                                     "", _
                                                     "SELECT * FROM CLTS ORDER BY C_CICLICO", _
                                                     "C_ciclico", _
                                                     "Estacion", _
                                                     "Estacion", _
                                                     "C_ciclico", _
                                                     String.Empty, _
                                                     String.Empty, _
                                                     String.Empty, _
                                                     String.Empty)
            If row Is Nothing Then
                Exit Sub
            Else
                Me.txtC_ciclico.Text = CStr(row("C_ciclico"))
                Me.txtEstacion.Text = CStr(row("Estacion"))
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub

    Private Sub Cancelar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Disposing closes the form, and nothing left in the fields is saved.
        Me.Dispose(True)
    End Sub

    Private Function ObtenerRegistros(ByVal sistema As Integer) As Integer

        Dim sql As String
        Try
            ' Clearing first keeps the previous system's rows out of the table, because Fill adds
            ' to what is already there. Only the SELECT text changes, so the derived commands are
            ' reused.
            ds.Clear()
            sql = "SELECT * FROM Clts WHERE ID_Sistema = " & sistema.ToString & " Order By Clts.C_ciclico"
            adp.SelectCommand.CommandText = sql
            adp.Fill(ds, "Clts")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Function

    Private Function ValidarCampos() As Boolean
        ' Only a blank code is rejected, and numeric form is left to the key filter. Focus returns
        ' to the box so the code can be entered.
        If Me.txtC_ciclico.Text.Trim = String.Empty Then
            MessageBox.Show("Por favor introduzca el C_cíclico", "Información",
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtC_ciclico.Focus()
            Return False
        Else
            Return True
        End If
    End Function

End Class
