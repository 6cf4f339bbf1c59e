Imports LORVAVEX.EVRERA.DataAccess

Public NotInheritable Class MaintenanceForm

  '-------------------------------------------------------------------------------------
  '   VARIABLES DE INSTANCIA
  '-------------------------------------------------------------------------------------
  Private datosParcial As CLS_DATA
  ''' <summary>
  ''' Opened in the Load handler against the same connection string as datosParcial, and it fills
  ''' the INFO_TITULOS table into the shared DataSet.
  ''' </summary>
  Private datosTitulos As CLS_DATA
  ''' <summary>
  ''' Holds both in-memory tables, TA_PARCIAL_SOLICITUD_TITULO and INFO_TITULOS, under those exact
  ''' names. Every handler that looks up or saves a code reads the table through these names, so a
  ''' table renamed in Load must be renamed everywhere.
  ''' </summary>
  Private dsDatos As DataSet
  ''' <summary>
  ''' Cleared just before BuscarParcial runs from the F4 and double-click handlers on txtCodigo, and
  ''' set back to True when the help search returns.
  ''' </summary>
  Private ayudaActiva As Boolean = True
  ''' <summary>
  ''' Starts True so the Activated handler moves focus only on the first activation. After that it
  ''' stays False for the life of the form.
  ''' </summary>
  Private primeraActivacion As Boolean = True

  Public Sub New()
    InitializeComponent()
  End Sub

  '-------------------------------------------------------------------------------------
  '   SUBRUTINAS Y MÉTODOS DE INSTANCIA
  '-------------------------------------------------------------------------------------

  '-------------------------------------------------------------------------------------
  '   SUBRUTINAS: __    métodos asociados a los eventos de los controles en Windows
  '-------------------------------------------------------------------------------------
  Private Sub MaintenanceForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim _sql As String
    ' Both queries fill the same DataSet, so a failure partway leaves only the tables loaded so
    ' far. The error is reported, but the form stays open.
    Try
      Cursor = Cursors.WaitCursor

      _sql = "SELECT * FROM TA_PARCIAL_SOLICITUD_TITULO ORDER BY CODI_TPARCI_TITUL ASC"
      ' datosParcial is kept in a field because its DataAdapter is reused in btnGrabar_Click.
      ' Update must go through the adapter that filled the table.
      datosParcial = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
      dsDatos = New DataSet
      datosParcial.SetDataAdapter_(_sql)
      datosParcial.DataAdapter.Fill(dsDatos, "TA_PARCIAL_SOLICITUD_TITULO")
      _sql = "SELECT * FROM INFO_TITULOS"
      datosTitulos = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
      datosTitulos.SetDataAdapter_(_sql)
      datosTitulos.DataAdapter.Fill(dsDatos, "INFO_TITULOS")

      ' Finally also calls txtCodigo.Focus, so the code box gets the caret even when loading
      ' fails.
      ActiveControl = txtCodigo

    Catch ex As Exception
      MessageBox.Show("Error al cargar el formulario. Descripción: " & ex.Message)
    Finally
      Cursor = Cursors.Default
      txtCodigo.Focus()
    End Try
  End Sub
  Private Sub MaintenanceForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    ' Escape disposes the form and closes it. Enter acts like Tab, because ProcessTabKey(True)
    ' moves focus forward to the next control in tab order.
    If e.KeyCode = Keys.Escape Then
      Dispose()
    ElseIf e.KeyCode = Keys.Enter Then
      ProcessTabKey(True)
    End If
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
    ' The code is trimmed only for this emptiness check. A code of spaces is rejected, but the
    ' untrimmed text is what goes into the filter and the row below.
    If txtCodigo.Text.Trim.Length = 0 Then
      MessageBox.Show("Debe ingresar un cadigo para el parcial...", "Validación")
      txtCodigo.Focus()
      Exit Sub
    End If
    Try
      Dim _combo() As DataRow
      Dim _dra As DataRow
      Dim _lista As Integer
      Dim _cad As String

      'Verifica si el código ingresado ya existe en la tabla en la memoria
      _combo = dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO").Select("CODI_TPARCI_TITUL = " & txtCodigo.Text & "")
      ' _lista stays 0 for a new code, so the related-update block below runs only when an
      ' existing row was edited.
      _lista = 0

      'Si la variable _combo contiene uan o más filas, quiere decir que el código ya existe
      'y que la operación a realizar es actualización
      If _combo.Length > 0 Then
        _dra = _combo(0)
        _dra("CODI_TPARCI_TITUL") = txtCodigo.Text
        _dra("NOMB_TPARCI_TITUL") = txtNomParcial.Text
        _dra("RESO_TPARCI_TITUL") = txtNroParcial.Text
        ' The existing row's COST_TPARCI_TITUL value becomes the key passed to the follow-up SQL
        ' command. New rows never set this column.
        _lista = _dra("COST_TPARCI_TITUL")
      Else
        'Si es un código nuevo entonces agrega una nueva fila a la tabla en la memoria
        Dim _nuevo As DataRow = dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO").NewRow
        _nuevo("CODI_TPARCI_TITUL") = txtCodigo.Text
        _nuevo("NOMB_TPARCI_TITUL") = txtNomParcial.Text
        _nuevo("RESO_TPARCI_TITUL") = txtNroParcial.Text
        ' A new row is only added in memory here. It reaches the database through the Update call
        ' that follows, together with any edited row.
        dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO").Rows.Add(_nuevo)
      End If
      ' Update sends every pending change in the table to the database, not just the row touched
      ' in this click. If it throws, the changes stay pending in memory and are sent again on the
      ' next successful save.
      datosParcial.DataAdapter.Update(dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO"))

      'Solo si el código del programa existía en la lista, se actualiza todas las instancias relacionadas
      'de acuerdo a la nueva descripción
      If _lista > 0 Then
        _cad = txtCodigo.Text.Trim
        ' Every Case, including Case Else, runs the identical statement, so which code matched
        ' does not change what is executed.
        Select Case _cad
          Case ResourceStrings.GetString(-389338226)
            ' The name is trimmed and each single quote is doubled before it is placed inside the
            ' SQL text. For example, d'Arte becomes d''Arte. _lista is appended last as the
            ' numeric key.
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338189)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338203)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338198)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338530)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338506)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338521)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338594)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338622)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338580)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338571)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338568)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338401)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case ResourceStrings.GetString(-389338430)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
          Case Else
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389348085) & txtNomParcial.Text.Trim.Replace("'", "''") & ResourceStrings.GetString(-389347885) & _lista, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST)
        End Select
      End If
      MessageBox.Show("Datos actualizaros satisfactoriamente.", "GUARDAR", MessageBoxButtons.OK, MessageBoxIcon.Information)
      ' Clearing the boxes only after both database steps succeed means a failed save leaves the
      ' typed values on screen so they can be retried.
      txtCodigo.Text = String.Empty
      txtNomParcial.Text = String.Empty
      txtDescripcion.Text = String.Empty
      txtNroParcial.Text = String.Empty
      txtCodigo.Focus()
    Catch ex As Exception
      MessageBox.Show("Error al modificar la tabla. Descripción: " & ex.Message)
      Exit Sub
    End Try
  End Sub
  ''' <summary>
  ''' Fills the form when the code typed already exists in memory. Unknown codes leave the other
  ''' boxes as they were.
  ''' </summary>
  Private Sub txtCodigo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.Leave
    Dim _combo() As DataRow
    Dim _dra As DataRow

    ' Any failure here is ignored. An empty box gives the filter "CODI_TPARCI_TITUL = " and
    ' throws, and the user sees nothing.
    Try
      'Verifica si el código ingresado ya existe en la tabla en la memoria
      _combo = dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO").Select("CODI_TPARCI_TITUL = " & txtCodigo.Text & "")

      'Si la variable _combo contiene uan o más filas, quiere decir que el código ya existe
      'y que la operación a realizar es actualización
      If _combo.Length > 0 Then
        _dra = _combo(0)
        ' Unlike BuscarParcial, these assignments do not check for DBNull. A null column throws
        ' into the silent Catch after the earlier boxes have already been set.
        txtCodigo.Text = _dra("CODI_TPARCI_TITUL")
        txtNomParcial.Text = _dra("NOMB_TPARCI_TITUL")
        txtDescripcion.Text = String.Empty
        txtNroParcial.Text = _dra("RESO_TPARCI_TITUL")
      End If
    Catch ex As Exception
      Exit Sub
    End Try
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub txtNomParcial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNomParcial.KeyDown
    ' F4 in the name box lets the user pick a .txt file, and the chosen full path replaces the
    ' box's text.
    If e.KeyCode = Keys.F4 Then
      OpenFileDialog1.Filter = "Texto|*.txt"
      If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
        txtNomParcial.Text = OpenFileDialog1.FileName
      End If
    End If
  End Sub
  Private Sub txtNroParcial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNroParcial.KeyDown
    If e.KeyCode = Keys.F4 Then
      ' Each filter entry is a label|pattern pair. This one offers .txt and .mdb as two separate
      ' choices.
      OpenFileDialog1.Filter = "Documentos|*.txt|Libros|*.mdb"
      If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
        txtNroParcial.Text = OpenFileDialog1.FileName
      End If
    End If
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
    If e.KeyCode = Keys.F4 Then
      ' The flag is lowered only for the duration of the search and restored right after it
      ' returns.
      ayudaActiva = False
      BuscarParcial()
      ayudaActiva = True
    End If
  End Sub
  Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
    ' Panels(1) is the status bar's second panel, which holds the per-field hint. Each LostFocus
    ' handler clears it.
    sbRutinas.Panels(1).Text = "Haga uso de las teclas <F4> para la ayuda"
  End Sub
  Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
    sbRutinas.Panels(1).Text = String.Empty
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub txtNomParcial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomParcial.GotFocus
    sbRutinas.Panels(1).Text = "Haga uso de las teclas <F4> para obtener ayuda"
  End Sub
  Private Sub txtNomParcial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomParcial.LostFocus
    sbRutinas.Panels(1).Text = String.Empty
  End Sub

  '-------------------------------------------------------------------------------------
  '   FUNCIONES: _      métodos asociados a las ventanas de ayuda en el sistema
  '-------------------------------------------------------------------------------------
  Private Sub BuscarParcial()
    Try
      ' Passes the in-memory table, the current code text, the code and name column names, and
      ' display texts to the shared help window. A returned row is the user's choice.
      Dim _dr As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dsDatos.Tables("TA_PARCIAL_SOLICITUD_TITULO"), txtCodigo.Text, ResourceStrings.GetString(-389348319), "CODI_TPARCI_TITUL", ResourceStrings.GetString(-389333348), "NOMB_TPARCI_TITUL", ResourceStrings.GetString(-389348129), "", "", "", "")
      If Not _dr Is Nothing Then
        txtCodigo.Text = _dr("CODI_TPARCI_TITUL")
        txtNomParcial.Text = _dr("NOMB_TPARCI_TITUL")
        ' RESO_TPARCI_TITUL is copied only when it is neither null nor blank, so an empty value in
        ' the chosen row keeps whatever txtNroParcial already shows.
        If Not IsDBNull(_dr("RESO_TPARCI_TITUL")) Then
          If Trim(_dr("RESO_TPARCI_TITUL")) <> String.Empty Then
            txtNroParcial.Text = _dr("RESO_TPARCI_TITUL")
          End If
        End If
      End If
    Catch ex As Exception
      ' Errors from the help window or the row reads end up here, after any of the boxes above may
      ' already have been updated.
      MessageBox.Show("Error acceso datos. Descripción: " & ex.Message)
      Exit Sub
    End Try
  End Sub

  '-------------------------------------------------------------------------------------
  '   SUBRUTINAS: __    métodos asociados a los eventos de los controles en Windows
  '-------------------------------------------------------------------------------------
  Private Sub txtCodigo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.DoubleClick
    ' Gives the mouse the same help search as F4 in txtCodigo_KeyDown, with the same flag handling
    ' around it.
    ayudaActiva = False
    BuscarParcial()
    ayudaActiva = True
  End Sub
  Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
    ' Disposing the form closes it without saving, the same as Escape in the form's KeyDown
    ' handler.
    Dispose()
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub txtNomParcial_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomParcial.DoubleClick
    ' Same dialog and filter as F4 in this box, so both ways of picking a file give the same
    ' result.
    OpenFileDialog1.Filter = "Texto|*.txt"
    If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
      txtNomParcial.Text = OpenFileDialog1.FileName
    End If
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub txtNroParcial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNroParcial.GotFocus
    sbRutinas.Panels(1).Text = "Haga uso de las teclas <F4> para obtener ayuda"
  End Sub
  Private Sub txtNroParcial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNroParcial.LostFocus
    sbRutinas.Panels(1).Text = String.Empty
  End Sub
  Private Sub txtNroParcial_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNroParcial.DoubleClick
    ' Mirrors the F4 handler for txtNroParcial, including the two-entry filter.
    OpenFileDialog1.Filter = "Documentos|*.txt|Libros|*.mdb"
    If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
      txtNroParcial.Text = OpenFileDialog1.FileName
    End If
  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub MaintenanceForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    ' Focusing the form first and then txtCodigo puts the caret in the code box when the window is
    ' first shown. Later activations leave focus where the user left it.
    If primeraActivacion Then
      primeraActivacion = False
      Focus()
      txtCodigo.Focus()
    End If
  End Sub

End Class
