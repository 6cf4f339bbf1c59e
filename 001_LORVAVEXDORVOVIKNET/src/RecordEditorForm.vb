' Maintains a table of codes, names and observations in PARAM_UPLPV through a single form. At load
' the whole table is read into the in-memory DataTable dtbLocal, and every lookup, save and delete
' searches that cached copy by COD_CLIPRV. Changes go back to the server through the
' SqlDataAdapter, using commands generated by SqlCommandBuilder. The bLoad flag lets the F4 or
' double-click search run without the lost-focus lookup firing while the search window has focus.
#Region " Imports "

Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

#End Region

Public NotInheritable Class RecordEditorForm

#Region " Declaraciones "

    ''' <summary>
    ''' Created at load: the adapter with its builder-generated insert, update and delete commands,
    ''' used by both save and delete.
    ''' </summary>
    Private dtaLocal As SqlDataAdapter
    Private cmsLocal As SqlCommandBuilder
    ''' <summary>
    ''' The only copy of the data the form reads; it is filled once at load and never refetched, so
    ''' rows changed elsewhere are not seen until the form is reopened.
    ''' </summary>
    Private dtbLocal As DataTable
    ''' <summary>
    ''' When False, the lost-focus handler does nothing; it is cleared only for the duration of
    ''' Ayuda.
    ''' </summary>
    Private bLoad As Boolean = True

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Load "

    Private Sub Formulario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' SqlCommandBuilder derives its commands from this SELECT's schema; generating the
            ' update and delete commands requires a primary key or unique column, otherwise the
            ' call throws and the message below is shown.
            dtaLocal = New SqlDataAdapter("SELECT * FROM PARAM_UPLPV", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            cmsLocal = New SqlCommandBuilder(dtaLocal)
            dtaLocal.InsertCommand = cmsLocal.GetInsertCommand
            dtaLocal.DeleteCommand = cmsLocal.GetDeleteCommand
            dtaLocal.UpdateCommand = cmsLocal.GetUpdateCommand

            dtbLocal = New DataTable
            dtaLocal.Fill(dtbLocal)
            ' Cancel starts disabled; focusing the code box enables it and leaving the box
            ' disables it again.
            CmdCancelar.Enabled = False

        Catch ex As Exception
            Windows.Forms.MessageBox.Show("Se presentó un error al cargar: " & ex.Message)
        End Try

    End Sub

#End Region

#Region " KeyDown "

    Private Sub Formulario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Enter moves focus to the next control like Tab; every other key is passed, with the
        ' active control and gUsuario, to Funciones.Teclas_.
        If e.KeyCode = Keys.Enter Then

            ProcessTabKey(True)

        Else

            Funciones.Teclas_(Me.ActiveControl, e, gUsuario)

        End If

    End Sub

#End Region

#Region " Botones "

#Region " Grabar "

    Private Sub CmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGrabar.Click

        Try

            If ValidaEntrada_() = False Then

                Exit Sub

            End If

            Dim dtrLocal As DataRow()
            Dim drwLocal As DataRow

            ' Only the first matching row is used; the filter compares the code text exactly,
            ' without trimming.
            dtrLocal = dtbLocal.Select("COD_CLIPRV = '" & txtCOD_CLIPRV.Text & "'")

            ' Acts as an upsert: an existing row becomes Modified and is sent as UPDATE, a missing
            ' code becomes an Added row sent as INSERT. Example: for code "A1" not cached, one new
            ' row is added and Update issues one INSERT.
            If dtrLocal.Length > 0 Then

                drwLocal = dtrLocal(0)
                drwLocal("NOM_CLIPRV") = txtNOM_CLIPRV.Text
                drwLocal("OBSERVACIONES") = txtOBSERVACIONES.Text

            Else

                drwLocal = dtbLocal.NewRow
                drwLocal("COD_CLIPRV") = txtCOD_CLIPRV.Text
                drwLocal("NOM_CLIPRV") = txtNOM_CLIPRV.Text
                drwLocal("OBSERVACIONES") = txtOBSERVACIONES.Text
                dtbLocal.Rows.Add(drwLocal)

            End If

            ' Update sends only rows whose state changed; if it throws, the row keeps its pending
            ' state in dtbLocal and is sent again on the next save.
            dtaLocal.Update(dtbLocal)
            dtbLocal.AcceptChanges()
            Windows.Forms.MessageBox.Show("Datos almacenados en el Servidor.", "Tablas Especiales", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCOD_CLIPRV.Text = String.Empty
            txtNOM_CLIPRV.Text = String.Empty
            txtOBSERVACIONES.Text = String.Empty
            txtCOD_CLIPRV.Focus()

        Catch ex As Exception

            Windows.Forms.MessageBox.Show("Error al intentar almacenar los datos en el Servidor: " & ex.Message)

        End Try

    End Sub

#End Region

#Region " Eliminar "

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEliminar.Click

        Try

            ' Deleting uses the same validation, so the name box must also be filled.
            If ValidaEntrada_() = False Then

                Exit Sub

            End If

            Dim result As DialogResult = MessageBox.Show("Se va a proceder a eliminar una codificación desde el Servidor." & Chr(13) & Chr(13) & _
                "¿Continua?", "Eliminar", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then

                Dim dtrLocal As DataRow()
                Dim drwLocal As DataRow

                dtrLocal = dtbLocal.Select("COD_CLIPRV = '" & txtCOD_CLIPRV.Text & "'")

                ' When no cached row matches, nothing is marked for deletion, Update sends
                ' nothing, and the confirmation is still shown.
                If dtrLocal.Length > 0 Then

                    drwLocal = dtrLocal(0)
                    drwLocal.Delete()

                End If

                dtaLocal.Update(dtbLocal)
                dtbLocal.AcceptChanges()
                Windows.Forms.MessageBox.Show("Codificación eliminada desde el Servidor.", "Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCOD_CLIPRV.Text = String.Empty
                txtNOM_CLIPRV.Text = String.Empty
                txtOBSERVACIONES.Text = String.Empty
                txtCOD_CLIPRV.Focus()

            End If

        Catch ex As Exception

            MessageBox.Show("Error al intentar almacenar los datos en el Servidor: " & ex.Message)

        End Try

    End Sub

#End Region

#Region " Cancelar (Nuevo) "

    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNuevo.Click

        ' Disposing the form closes it.
        Me.Dispose(True)

    End Sub

#End Region

#Region " Nuevo (Cancelar) "

    ''' <summary>
    ''' Runs when the code box loses focus. For a known code it fills the name and observations from
    ''' the cached row; for an unknown code it clears them so a new entry starts blank; for an empty
    ''' code it leaves them as they are.
    ''' </summary>
    Private Sub CmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCOD_CLIPRV.LostFocus

        Try

            If bLoad = True Then

                If txtCOD_CLIPRV.Text.Trim <> String.Empty Then

                    Dim dtrLocal As DataRow()
                    Dim drwLocal As DataRow

                    dtrLocal = dtbLocal.Select("COD_CLIPRV = '" & txtCOD_CLIPRV.Text & "'")

                    If dtrLocal.Length > 0 Then

                        drwLocal = dtrLocal(0)
                        txtNOM_CLIPRV.Text = drwLocal("NOM_CLIPRV")
                        ' IIf evaluates both branches; a DBNull observation is shown as an empty
                        ' string.
                        txtOBSERVACIONES.Text = IIf(IsDBNull(drwLocal("OBSERVACIONES")), String.Empty, drwLocal("OBSERVACIONES"))

                    Else

                        txtNOM_CLIPRV.Text = String.Empty
                        txtOBSERVACIONES.Text = String.Empty

                    End If

                End If

                CmdCancelar.Enabled = False
                StatusBar.Panels(1).Text = String.Empty

            End If

        Catch ex As Exception

            MessageBox.Show("Error al intentar almacenar los datos en el Servidor: " & ex.Message)

        End Try

    End Sub

#End Region

#End Region

#Region " Funciones "

    ''' <summary>
    ''' Checks the code first, then the name, and focuses the first empty one; text made only of
    ''' spaces counts as empty because of Trim.
    ''' </summary>
    Private Function ValidaEntrada_() As Boolean

        If txtCOD_CLIPRV.Text.Trim = String.Empty Then

            MessageBox.Show("No ha indicado el codigo del cliente.", "Tablas Especiales", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCOD_CLIPRV.Focus()
            Return False

        End If

        If txtNOM_CLIPRV.Text.Trim = String.Empty Then

            MessageBox.Show("No ha indicado el nombre del cliente.", "Tablas Especiales", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNOM_CLIPRV.Focus()
            Return False

        End If

        Return True

    End Function

#End Region

#Region " Focus "

    Private Sub Anoexistente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCOD_CLIPRV.GotFocus

        CmdCancelar.Enabled = True
        ' The hint goes into the second status panel and is cleared by the lost-focus handler.
        StatusBar.Panels(1).Text = "F4 Buscador"

    End Sub

#End Region

#Region " Arriba/Abajo, F4 Buscador "

    Private Sub txtDesde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCOD_CLIPRV.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.F4 Then

            ' Clearing bLoad keeps the lookup from running when focus moves to the search window;
            ' it is restored afterwards.
            bLoad = False
            Ayuda()
            bLoad = True

        End If

    End Sub

    Private Sub Fooder1_AyudaClick_Procesos(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCOD_CLIPRV.DoubleClick

        bLoad = False
        Ayuda()
        bLoad = True

    End Sub

    Private Sub Ayuda()

        Try

            ' Passes the cached table and the trimmed code to Funciones.ayudaF4x_, which returns
            ' the chosen row or Nothing. The code written below is looked up the next time the box
            ' loses focus with bLoad True.
            Dim dtrLocal As DataRow = Funciones.ayudaF4x_(dtbLocal, txtCOD_CLIPRV.Text.Trim, "COD_CLIPRV", "COD_CLIPRV", "cliPrv", _
                                                          "NOM_CLIPRV", "X_clien", "", "", "", "")
            If dtrLocal Is Nothing = False Then

                txtCOD_CLIPRV.Text = dtrLocal("COD_CLIPRV")

            End If

        Catch ex As Exception

            MessageBox.Show("Error cargando el Buscador: " & ex.Message)

        End Try


    End Sub

#End Region

End Class
