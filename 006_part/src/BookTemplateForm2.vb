' Copies one attribute column from a source block's table into a destination block's table. The
' two rows of values are matched on a key attribute chosen for each block. The form works in two
' stages. In the first panel the user picks the source block, loads its fields into dgTabla1, and
' chooses a key and a value attribute. The source block's table name is kept in m_cadenaTabla. In
' the second panel the user picks the destination block and its matching key and value attributes.
' The text boxes' Tag values hold the block code and the physical column codes. The m_CadenaCodigo
' fields hold each attribute's COD_ENT for cross-checking. The final UPDATE is built from those
' Tags.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Public NotInheritable Class BookTemplateForm2

#Region " INICIALIZACION "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private m_SeleccionBloque As DataGrid.HitTestInfo
    Private m_cadenaTabla As String = String.Empty
    Private m_DatosEBook As DataSet
    Private colWidth1() As Integer
    Private dgCols1() As DataGridTextBoxColumn
    ''' <summary>
    ''' Set on the first Activated event and not read by any shown code.
    ''' </summary>
    Private m_Buscador1 As Boolean = True
    Private m_Buscador2 As Boolean = True
    Private m_ArrCadenasBQPS() As String
    ''' <summary>
    ''' m_CadenaCodigo1 and 2 hold the COD_ENT of the source key and value attributes, and 3 and 4
    ''' those of the destination ones. Validaciones_PanelBuscador2 compares 1 with 3 and 2 with 4.
    ''' </summary>
    Private m_CadenaCodigo1 As String
    Private m_CadenaCodigo2 As String
    Private m_CadenaCodigo3 As String
    Private m_CadenaCodigo4 As String

#Region "EVENTOS BUSCADOR 1"

    ''' <summary>
    ''' The form opens on the source panel, and the destination panel is disabled until the first
    ''' stage validates.
    ''' </summary>
    Private Sub BookTemplateForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlHeader2.Enabled = True
        pnlHeader2.BringToFront()
        pnlTopHeader2.Enabled = False

    End Sub

    Private Sub btnActualizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnActualizar.Click

        Generic_InitPage2()

    End Sub

    ''' <summary>
    ''' Blanking the source block clears both attribute boxes and disables them. This is needed
    ''' because their lookups parse txtCod2.Tag as the block code.
    ''' </summary>
    Private Sub txtCod2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod2.TextChanged

        If txtCod2.Text.Trim.Length = 0 Then
            txtDesc2.Text = String.Empty
            txtDesc2.Enabled = False
            txtDesc1.Text = String.Empty
            txtDesc1.Enabled = False
        Else
            txtDesc2.Enabled = True
            txtDesc1.Enabled = True
        End If

    End Sub

    Private Sub txtCod2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCod2.KeyDown

        If e.KeyCode = Keys.F4 Then Generic_F4()

    End Sub

    ''' <summary>
    ''' Selecting a block stores its description in Text and its code in Tag. It then records the
    ''' source header table name and fills dgTabla1. Earlier attribute choices are reset because
    ''' they belonged to the previous block. A Nothing row from the lookup means nothing was picked,
    ''' and nothing changes.
    ''' </summary>
    Private Sub Generic_F4()

        Dim dtblContenidoCodigo As New DataTable
        Dim drFila As DataRow

        ' Exceptions from the lookup or the book load are reported and the block is cleared; the
        ' Finally still restores the cursor.
        Try
            drFila = Funciones.ayudaF4x_(CLS_BLOQUE.GetAllDescBloques(), txtCod2.Text, _
                "BQ_DESCRIPCION", "COD_BLOQUE", "NOMBRE_CORTO", _
                "DESCRIPCION", "COD_DISC", String.Empty, String.Empty, String.Empty, String.Empty)

            If Not drFila Is Nothing Then

                ' GeneralCargarGrilla restores the default cursor in its own Finally, so the wait
                ' cursor lasts only until the grid fill ends.
                Me.Cursor = Cursors.WaitCursor
                txtCod2.Text = drFila("BQ_DESCRIPCION").ToString.Trim
                txtCod2.Tag = drFila("COD_BLOQUE").ToString.Trim

                Dim bEBook As CLS_BookInfo = New CLS_Book().GetBook(CInt(txtCod2.Tag))
                ' m_cadenaTabla is the only place the source table name is kept. Aplicar_SYNC and
                ' ExecuteQuery1 both read it, so choosing a destination block must not touch it.
                m_cadenaTabla = bEBook.HeaderTableName
                Call GeneralCargarGrilla(CStr(txtCod2.Tag), dgTabla1)
                txtDesc1.Text = String.Empty
                txtDesc1.Tag = String.Empty
                txtDesc2.Text = String.Empty
                txtDesc2.Tag = String.Empty
                txtDesc1.Focus()

            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar el bloque: " & ex.Message, "MINETRA")
            txtCod2.Text = String.Empty
            txtCod2.Tag = String.Empty
        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT over the block's TAB_ENC table with one column per template field. It
    ''' binds the result to the given grid, whose DataSource later validations read as a DataTable.
    ''' If the fill throws, the message is shown and the grid keeps whatever it showed before.
    ''' </summary>
    Private Sub GeneralCargarGrilla(ByVal Code As String, ByVal GRILLA As DataGrid)
        'Evento usado para cargar la grilla de campos
        ' para cada tabla de la base de datos.

        Dim tablaCampos As New DataTable ' contiene el resultado de la querys

        Dim tablaContenido As New DataTable ' contiene el resultado de la querys

        'OBTENER TODOS LOS CAMPOS DE LA TABLA
        'Obtengo una lista de campos en una tabla dada de la codificación general.
        Dim lclsBLOQUE As New CLS_BLOQUE(CInt(Code))
        Dim NOMBRE_TABLA As String = lclsBLOQUE.TAB_ENC
        tablaCampos = lclsBLOQUE.GetAllTemplateFields
        Dim TMP_QueryPart As String = "SELECT "

        'UNIR LOS CAMPOS PARA HACER UNA SOLA QUERY
        For tmpI As Integer = 1 To tablaCampos.Rows.Count
            ' In T-SQL "a=b" in a select list names the output column a with the value of b. For
            ' example, rows (A1,X) and (A2,Y) build "SELECT X=A1 ,Y=A2  FROM T ".
            TMP_QueryPart &= tablaCampos.Rows(tmpI - 1)("NOMBRE_CORTO") & "=" & tablaCampos.Rows(tmpI - 1)("COD_ATRIB") & " "
            'Para separar los campos se usa una coma.
            If tmpI <> tablaCampos.Rows.Count Then TMP_QueryPart &= ","
        Next
        TMP_QueryPart &= " FROM " & NOMBRE_TABLA & " "


        'CARGO LOS CAMPOS PARA LLEVAR A LA GRILLA
        Dim elDA As New CLS_DATA(CONFIG.SystemConnectionString)
        elDA.SetDataAdapter_(TMP_QueryPart)


        tablaContenido = New DataTable("TMP_TAB")
        Try
            Me.Cursor = Cursors.WaitCursor
            elDA.DataAdapter.Fill(tablaContenido)
        Catch ex As Exception
            MessageBox.Show("Error cargando los datos: " & ex.Message, "PROCNASA")
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' DoEvents lets the grid repaint with the new rows before the caller moves focus to the
        ' next box.
        GRILLA.DataSource = tablaContenido
        'necesito actualizar la grilla ahora!!!
        Application.DoEvents()

    End Sub

    Private Sub BookTemplateForm2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If m_Buscador1 Then

            m_Buscador1 = False

        End If

    End Sub

#End Region

#Region "PANEL DE TIPOS DE ENTIDADES"

    Private Sub txtDesc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc1.KeyDown

        If e.KeyCode = Keys.F4 Then Generic_F4__()

    End Sub

    ''' <summary>
    ''' Lookup for the source key attribute, drawn from the block's GetAllTemplateFields list. Text
    ''' gets the short name shown to the user. Tag gets COD_ATRIB, the column later used in SQL.
    ''' </summary>
    Private Sub Generic_F4__()

        Dim tablaContenido As New DataTable
        Dim drFila As DataRow

        tablaContenido = New CLS_BLOQUE(CInt(txtCod2.Tag)).GetAllTemplateFields

        drFila = Funciones.ayudaF4x_(tablaContenido, txtDesc1.Text, _
            "DESCRIPCION", "NOMBRE_CORTO", "DESCRIPCION", _
            "COD_ENT", "TIPO_ENTIDAD", "COD_DISC", "BQ_DESCRIPCION", String.Empty, String.Empty)

        If Not drFila Is Nothing Then

            ' Valida que el bloque seleccionado apunta a la disciplina
            If drFila("COD_DISC") <> CStr(1050) Then

                MessageBox.Show("El atributo seleccionado no es del tipo disciplina", "MINETRA")
                Exit Sub

            Else

                txtDesc1.Text = drFila("NOMBRE_CORTO")
                txtDesc1.Tag = drFila("COD_ATRIB")
                m_CadenaCodigo1 = drFila("COD_ENT")
                txtDesc2.Focus()

            End If

        End If

    End Sub

#End Region

#Region "Panel de borrado hace una busqueda de values"


    Private Sub txtDesc2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc2.TextChanged

    End Sub

    Private Sub txtDesc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc2.KeyDown

        If e.KeyCode = Keys.F4 Then Generic_F4____()

    End Sub

    ''' <summary>
    ''' Same flow as the key lookup, but for the source value attribute and drawn from
    ''' GetCamposPlantilla. The chosen COD_ATRIB becomes the column copied from in ExecuteQuery1.
    ''' </summary>
    Private Sub Generic_F4____()

        Dim tablaContenido As New DataTable
        Dim drFila As DataRow

        tablaContenido = New CLS_BLOQUE(CInt(txtCod2.Tag)).GetCamposPlantilla

        drFila = Funciones.ayudaF4x_(tablaContenido, txtDesc2.Text, _
            "DESCRIPCION", "NOMBRE_CORTO", "DESCRIPCION", _
            "COD_ENT", "TIPO_ENTIDAD", "COD_DISC", "BQ_DESCRIPCION", String.Empty, String.Empty)

        If Not drFila Is Nothing Then

            If drFila("COD_DISC") <> CStr(1050) Then

                MessageBox.Show("El atributo seleccionado no es del tipo disciplina", "MINETRA")
                Exit Sub

            Else

                txtDesc2.Text = drFila("NOMBRE_CORTO")
                txtDesc2.Tag = drFila("COD_ATRIB")
                m_CadenaCodigo2 = drFila("COD_ENT")

            End If

        End If

    End Sub

#End Region

#Region "EVENTOS PANEL BUSCADOR 2"

    ''' <summary>
    ''' Moves to the destination panel only when every source check and the database count check
    ''' pass. Otherwise focus stays where the failing check put it.
    ''' </summary>
    Private Sub Generic_InitPage2()

        If Validaciones_PanelBuscador1() Then

            pnlTopHeader2.Enabled = True
            pnlTopHeader2.BringToFront()
            txtCod3.Focus()
            pnlHeader2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure wins. The database is only queried by Aplicar_SYNC
    ''' after all on-screen fields and the loaded grid are present.
    ''' </summary>
    Private Function Validaciones_PanelBuscador1() As Boolean

        If txtCod2.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar el tipo de entidad", "MINETRA")
            txtCod2.Focus()
            Return False

        ElseIf txtDesc1.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar al menos la descripción", "MINETRA")
            txtDesc1.Focus()
            Return False

        ElseIf txtDesc2.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar al menos el nombre largo", "MINETRA")
            txtDesc2.Focus()
            Return False

        ElseIf dgTabla1.DataSource.Rows.Count = 0 Then

            MessageBox.Show("No hay campos que mostrar, seleccione otro bloque", "MINETRA")
            Return False

        Else

            ' Only this final branch can reach the database, so an incomplete form never opens a
            ' connection.
            Return Aplicar_SYNC()

        End If

    End Function

    ''' <summary>
    ''' Mirrors the source panel: blanking the destination block clears and disables its attribute
    ''' boxes.
    ''' </summary>
    Private Sub txtCod3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod3.TextChanged

        If txtCod3.Text.Trim.Length = 0 Then

            txtCod5.Text = String.Empty
            txtCod5.Enabled = False
            txtCod4.Text = String.Empty
            txtCod4.Enabled = False

        Else

            txtCod5.Enabled = True
            txtCod4.Enabled = True

        End If

    End Sub

    Private Sub txtCod3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCod3.KeyDown

        If e.KeyCode = Keys.F4 Then Generic_F4_()

    End Sub

    ''' <summary>
    ''' Destination block lookup. Unlike the source lookup it does not set m_cadenaTabla. The
    ''' destination table is resolved again from txtCod3.Tag in ExecuteQuery1.
    ''' </summary>
    Private Sub Generic_F4_()

        Dim dtblContenidoCodigo As New DataTable
        Dim drFila As DataRow

        Try
            drFila = Funciones.ayudaF4x_(CLS_BLOQUE.GetAllDescBloques(), txtCod3.Text, _
                "BQ_DESCRIPCION", "COD_BLOQUE", "NOMBRE_CORTO", _
                "DESCRIPCION", "COD_DISC", String.Empty, String.Empty, String.Empty, String.Empty)

            If Not drFila Is Nothing Then

                Me.Cursor = Cursors.WaitCursor
                txtCod3.Text = drFila("BQ_DESCRIPCION").ToString.Trim
                txtCod3.Tag = drFila("COD_BLOQUE").ToString.Trim

                Call GeneralCargarGrilla(CStr(txtCod3.Tag), dgTabla2)
                txtCod4.Text = String.Empty
                txtCod4.Tag = String.Empty
                txtCod5.Text = String.Empty
                txtCod5.Tag = String.Empty
                txtCod4.Focus()

            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar el bloque: " & ex.Message, "MINETRA")
            txtCod3.Text = String.Empty
            txtCod3.Tag = String.Empty
        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub txtCod4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod4.TextChanged

    End Sub

    Private Sub txtCod4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCod4.KeyDown

        If e.KeyCode = Keys.F4 Then Generic_F4_2()

    End Sub

    ''' <summary>
    ''' Destination key attribute lookup from the destination block's GetAllTemplateFields. Its
    ''' COD_ATRIB becomes the B-side join column.
    ''' </summary>
    Private Sub Generic_F4_2()

        Dim tablaContenido As New DataTable
        Dim drFila As DataRow

        tablaContenido = New CLS_BLOQUE(CInt(txtCod3.Tag)).GetAllTemplateFields

        drFila = Funciones.ayudaF4x_(tablaContenido, txtCod4.Text, _
            "DESCRIPCION", "NOMBRE_CORTO", "DESCRIPCION", _
            "COD_ENT", "TIPO_ENTIDAD", "COD_DISC", "BQ_DESCRIPCION", String.Empty, String.Empty)

        If Not drFila Is Nothing Then

            If drFila("COD_DISC") <> CStr(1050) Then

                MessageBox.Show("El atributo seleccionado no es del tipo disciplina", "MINETRA")
                Exit Sub

            Else

                txtCod4.Text = drFila("NOMBRE_CORTO")
                txtCod4.Tag = drFila("COD_ATRIB")
                ' Compared later with m_CadenaCodigo1, so the key attributes of both blocks must
                ' share a COD_ENT.
                m_CadenaCodigo3 = drFila("COD_ENT")
                txtCod5.Focus()

            End If

        End If

    End Sub

    Private Sub txtCod5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCod5.KeyDown

        If e.KeyCode = Keys.F4 Then
            Generic_F4_3()
        End If


    End Sub

    ''' <summary>
    ''' Destination value attribute lookup from GetCamposPlantilla. Its COD_ATRIB is the column the
    ''' UPDATE writes.
    ''' </summary>
    Private Sub Generic_F4_3()

        Dim tablaContenido As New DataTable
        Dim drFila As DataRow

        tablaContenido = New CLS_BLOQUE(CInt(txtCod3.Tag)).GetCamposPlantilla

        drFila = Funciones.ayudaF4x_(tablaContenido, txtCod5.Text, _
            "DESCRIPCION", "NOMBRE_CORTO", "DESCRIPCION", _
            "COD_ENT", "TIPO_ENTIDAD", "COD_DISC", "BQ_DESCRIPCION", String.Empty, String.Empty)

        If Not drFila Is Nothing Then

            If drFila("COD_DISC") <> CStr(1050) Then

                MessageBox.Show("El atributo seleccionado no es del tipo disciplina", "MINETRA")
                Exit Sub

            Else

                txtCod5.Text = drFila("NOMBRE_CORTO")
                txtCod5.Tag = drFila("COD_ATRIB")
                m_CadenaCodigo4 = drFila("COD_ENT")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns to the source panel without clearing destination selections. Running btnActualizar
    ''' again revalidates the source before reopening the destination panel.
    ''' </summary>
    Private Sub btnIniciar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIniciar2.Click

        pnlHeader2.Enabled = True
        pnlHeader2.BringToFront()
        txtCod2.Focus()
        pnlTopHeader2.Enabled = False

    End Sub

    Private Sub btnActualizar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnActualizar2.Click

        Generic_btnActualizar2()

    End Sub

    ''' <summary>
    ''' AndAlso keeps the UPDATE from running unless validation passes. The form closes only on
    ''' success. If the update reports zero affected rows, ExecuteQuery1 returns False and the form
    ''' stays open with no message.
    ''' </summary>
    Private Sub Generic_btnActualizar2()

        If Validaciones_PanelBuscador2() AndAlso ExecuteQuery1() Then
            MessageBox.Show("Transferencia de informacion exitosa.", "MINETRA")
            MyBase.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Besides required fields, requires matching COD_ENT codes between panels. It rejects a copy
    ''' whose block and both attributes are the same on both sides by text.
    ''' </summary>
    Private Function Validaciones_PanelBuscador2() As Boolean

        If txtCod3.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar el tipo de entidad", "MINETRA")
            txtCod3.Focus()
            Return False

        ElseIf txtCod4.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar al menos la descripción", "MINETRA")
            txtCod4.Focus()
            Return False

        ElseIf txtCod5.Text.Trim.Length = 0 Then

            MessageBox.Show("Debe indicar al menos el nombre largo", "MINETRA")
            txtCod5.Focus()
            Return False

        ElseIf dgTabla2.DataSource.Rows.Count = 0 Then

            MessageBox.Show("No hay campos que mostrar, seleccione otro bloque", "MINETRA")
            Return False

        ElseIf m_CadenaCodigo1 <> m_CadenaCodigo3 Then

            MessageBox.Show("La descripcion debe ser la misma que en el panel inferior", "MINETRA")
            Return False

        ElseIf m_CadenaCodigo2 <> m_CadenaCodigo4 Then

            MessageBox.Show("El nombre largo entre disciplinas debe ser el mismo", "MINETRA")
            Return False

        ElseIf txtCod2.Text.Trim = txtCod3.Text.Trim And _
            txtDesc1.Text.Trim = txtCod4.Text.Trim And _
            txtDesc2.Text.Trim = txtCod5.Text.Trim Then

            MessageBox.Show("No es posible realizar transferencias entre bloques del mismo tipo y atributos", "MINETRA")
            Return False

        Else

            Return True

        End If

    End Function

#End Region

#Region "CONSULTAS GENERALES"
    ''' <summary>
    ''' Compares the source table's total row count with the count of non-null values in the chosen
    ''' source key column. COUNT(column) skips NULLs, so the check passes only when every row has a
    ''' key. For example, 10 rows with 2 NULL keys give 10 and 8, and the method returns False.
    ''' </summary>
    Private Function Aplicar_SYNC() As Boolean

        Dim strQuery1 As String
        Dim strQuery2 As String
        strQuery1 = "SELECT COUNT(*) FROM " & m_cadenaTabla & " "

        strQuery2 = "SELECT COUNT(" & txtDesc1.Tag & ") FROM " & m_cadenaTabla & " "

        Dim myConn As New SqlConnection(CONFIG.SystemConnectionString)
        Dim myCommand1 As New SqlCommand(strQuery1, myConn)
        ' Both commands share one connection, opened once. The Finally closes it even when a
        ' Return inside the Try ends the method.
        Dim myCommand2 As New SqlCommand(strQuery2, myConn)

        Try
            Me.Cursor = Cursors.WaitCursor
            myConn.Open()

            ' COUNT returns a SQL int, so the scalar arrives as a boxed Integer and DirectCast
            ' unboxes it directly.
            Dim registrosEncontrados1 As Integer = DirectCast(myCommand1.ExecuteScalar(), Integer)
            Dim registrosEncontrados2 As Integer = DirectCast(myCommand2.ExecuteScalar(), Integer)

            If registrosEncontrados1 <> registrosEncontrados2 Then
                MessageBox.Show("El número de columnas en el bloque original es diferente del número de columnas del bloque destino, por lo que el proceso no podrá continuar", "MINETRA")
                Return False
            Else
                Return True
            End If

        Catch exp As Exception
            MessageBox.Show("Error al verificar: " & exp.Message, "MINETRA")
            Return False
        Finally
            myConn.Close()
            Me.Cursor = Cursors.Default

        End Try

    End Function

    ''' <summary>
    ''' Writes the chosen source value column into the chosen destination value column for every
    ''' destination row whose key equals a source row's key. Success means the helper reported more
    ''' than zero affected rows.
    ''' </summary>
    Private Function ExecuteQuery1() As Boolean

        Dim sqlQuery As String
        Dim nombreTabla As String
        Dim lclsBLOQUE As New CLS_BLOQUE(CInt(txtCod3.Tag))

        Try
            Me.Cursor = Cursors.WaitCursor

            nombreTabla = lclsBLOQUE.TAB_ENC

            ' T-SQL UPDATE ... FROM with a join. B is the destination block's TAB_ENC table and A
            ' is the source table. For example, a source row with key P-01 and value Bomba sets
            ' the value column of the destination row keyed P-01 to Bomba. Destination rows with
            ' no matching source key keep their value. If several source rows share a key, the
            ' statement does not fix which one supplies the value.
            sqlQuery = "UPDATE B SET B." & txtCod5.Tag & " = A." & txtDesc2.Tag & _
                        " FROM " & nombreTabla & " B INNER JOIN " & m_cadenaTabla & " A" & _
                        " ON B." & txtCod4.Tag & " = A." & txtDesc1.Tag & " "

            If SqlHelper.ExecuteNonQuery( _
                                         sqlQuery, _
                                         CONFIG.SystemConnectionString) > 0 Then

                Return True

            Else

                Return False

            End If

        Catch exp As Exception

            MessageBox.Show("Error al actualizar: " & exp.Message, "MINETRA")
            Return False

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Function

#End Region

#Region "MANEJO DE EXITS"
    ''' <summary>
    ''' Escape disposes the form at any stage, and nothing is written unless ExecuteQuery1 already
    ''' ran.
    ''' </summary>
    Private Sub BookTemplateForm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            MyBase.Dispose()
        End If

    End Sub

#End Region

#Region "REPORTES"

    Private Sub txtCod2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCod2.KeyPress
    End Sub

    ''' <summary>
    ''' Double-clicking any lookup box opens the same lookup as pressing F4 in it.
    ''' </summary>
    Private Sub txtCod3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod3.DoubleClick

        Generic_F4_()

    End Sub

    Private Sub txtCod4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod4.DoubleClick

        Generic_F4_2()

    End Sub

    Private Sub txtCod5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod5.DoubleClick

        Generic_F4_3()

    End Sub

    Private Sub txtCod2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod2.DoubleClick

        Generic_F4()

    End Sub

    Private Sub txtDesc1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc1.DoubleClick

        Generic_F4__()

    End Sub

    Private Sub txtDesc2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc2.DoubleClick

        Generic_F4____()

    End Sub

    ''' <summary>
    ''' Despite its name, this button opens the HTML Help viewer. The argument points to a page
    ''' named after the form inside the product's compiled help, so for this form the page is
    ''' BookTemplateForm2.htm.
    ''' </summary>
    Private Sub btnCancelar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar2.Click
        Dim tmpSatr As String = String.Format("{0}::/{1}.htm", AppResources.GetProductName(), Me.Name)
        System.Diagnostics.Process.Start("hh.exe", tmpSatr)
    End Sub
#End Region

End Class
