' Copies rows from the header table of the book in txtbteEXCL into the header table of the book in
' txtbteMAP, after checking that the two tables match. Each lookup box keeps its book id in Tag,
' filled either by the F4/double-click picker or, on load, from the public id strings. CreateData
' resolves both ids to table names and stores them in fields that every later query reads. It then
' runs GetBT1, ValidarBTE (which calls CompletarNiveles) and SaveData in that order. GetBT1 stops
' the copy when the EXCL table has ids the MAP table lacks; SaveData expands each shared row into
' one or 32 inserts sent as one block. When both ids resolve to named books at load, the form runs
' the whole process without a click and then closes.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Public NotInheritable Class BookHeaderForm
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1


#Region "Declaración de Variables"
    ''' <summary>
    ''' Header table of the txtbteMAP book, set by CreateData; every insert in SaveData writes here,
    ''' and the queries compare ids against it.
    ''' </summary>
    Private IdBookIni As String = String.Empty
    ''' <summary>
    ''' Header table of the txtbteEXCL book; GetBT1, ValidarBTE and CompletarNiveles read their rows
    ''' from it.
    ''' </summary>
    Private IdBookEND As String = String.Empty
    ''' <summary>
    ''' Numeric id of the txtbteMAP book, written as ID_LIBRO in each insert and into the closing
    ''' summary row.
    ''' </summary>
    Private TBLNomREAL As Integer = 0
#End Region

#Region "Declaración de Variables PÚBLICAS"
    ''' <summary>
    ''' Parsed in the Load handler; a positive id whose book has a name fills txtbteMAP before the
    ''' form shows.
    ''' </summary>
    Public SourceIdText As String = String.Empty  'IdLibro de Origen
    ''' <summary>
    ''' Same for txtbteEXCL; when both ids fill their boxes the form runs in automatic mode.
    ''' </summary>
    Public TargetIdText As String = String.Empty  'IdLibro de Destino
    ''' <summary>
    ''' SourceCode and TargetCode are read only by GetBT1: when both are non-blank and mismatched
    ''' ids are found, SourceCode picks the book whose table gets its end date and time stamped on
    ''' rows whose PERIODO equals TargetCode.
    ''' </summary>
    Public SourceCode As String = String.Empty
    Public TargetCode As String = String.Empty
    Private idOrigen As Integer
    Private idDestino As Integer
    ''' <summary>
    ''' Set only by the Load handler; while True, CreateData and SaveData skip their "no data" and
    ''' success boxes, but error messages still show.
    ''' </summary>
    Private modoAutomatico As Boolean = False
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Botón Regresar a BT05"
    ''' <summary>
    ''' The return code of CreateData is not used here; results appear in the grid and in message
    ''' boxes.
    ''' </summary>
    Private Sub btnBT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBT1.Click

        Dim changes As Integer
        changes = CreateData()

    End Sub
#End Region

#Region "PEGADO 1"
    ''' <summary>
    ''' Returns -1 when a box is empty, both texts are equal, GetBT1 finds mismatched ids, or an
    ''' error is caught; otherwise 0, even when ValidarBTE fails or finds nothing. The table-name
    ''' fields must be set before GetBT1 and ValidarBTE build their queries.
    ''' </summary>
    Private Function CreateData() As Integer

        Dim dtAux As System.Data.DataTable = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Hides the previous result, so the grid only reappears when this run has rows to
            ' show.
            Me.dgr.Visible = False
            'Validando clave del libro.

            If Me.txtbteMAP.Text = String.Empty Then
                MessageBox.Show("Favor de ingresar el Libro Origen (DESTINO FINAL).")
                txtbteMAP.Focus()
                Return -1
            End If

            If Me.txtbteEXCL.Text = String.Empty Then
                MessageBox.Show("Favor de ingresar el Libro Destino (EXCLUIDO).")
                txtbteEXCL.Focus()
                Return -1
            End If

            ' The check compares display text, so two different books that share a name are also
            ' rejected.
            If Me.txtbteMAP.Text = Me.txtbteEXCL.Text Then
                MessageBox.Show("Los Libros Origen y Destino no pueden ser iguales.")
                txtbteMAP.Focus()
                Return -1
            End If

            Dim book As CLS_Book

            book = New CLS_Book
            ' Ids come from each box's Tag, not its text; the Tag is set by the Load handler or by
            ' the F4 picker.
            Dim BookReader1 As CLS_BookInfo = book.GetBook(CInt(txtbteMAP.Tag))
            Dim BookReader2 As CLS_BookInfo = book.GetBook(CInt(txtbteEXCL.Tag))
            IdBookIni = BookReader1.HeaderTableName
            IdBookEND = BookReader2.HeaderTableName

            TBLNomREAL = CInt(txtbteMAP.Tag)

            ' GetBT1 also returns False when its query fails; dtAux is then still Nothing, so the
            ' grid shows no rows.
            If Not Me.GetBT1(dtAux) Then
                Me.dgr.DataSource = dtAux
                Me.dgr.CaptionText = "Validación 1: Registros a actualizar"
                Me.dgr.Visible = True
                Return -1
            End If

            Dim dt As DataTable = ValidarBTE()

            ' Nothing means ValidarBTE has already reported an error, so no further message is
            ' shown here.
            If dt Is Nothing Then
                Return 0
            ElseIf dt.Rows.Count = 0 Then
                If Not Me.modoAutomatico Then
                    MessageBox.Show("No existe información válida para exportar. Por favor verificar.", "Súper")
                End If

                Return 0
            End If

            ' SaveData reports its own outcome; the grid below shows the validated rows whether or
            ' not the save worked.
            Me.SaveData(dt)

            Me.dgr.DataSource = dt
            Me.dgr.CaptionText = "Validación 3: Registros que se van a exportar o no cumplen con la información requerida para exportar"
            Me.dgr.Visible = True

            Return 0

        Catch ex As Exception
            MessageBox.Show("Err-010:" & ex.Message)
            Return -1
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function
#End Region

#Region "Preparación del Data Set"
    ''' <summary>
    ''' Returns True only when every ID_SISTEMA_IW in the EXCL table also exists in the MAP table;
    ''' otherwise dtAux holds the missing rows. Example: ids A and B in the EXCL table and only A in
    ''' the MAP table give one row, B, and False.
    ''' </summary>
    Private Function GetBT1(ByRef dtAux As DataTable) As Boolean
        Dim SQLcruce As String = "SELECT ID_SISTEMA_IW, PROCESADO, ETAPA FROM " & Me.IdBookEND & _
                                 " WHERE ID_SISTEMA_IW NOT IN (SELECT ID_SISTEMA_IW FROM " & Me.IdBookIni & ")"

        Try

            dtAux = SqlHelper.ExecuteDatatable(SQLcruce, CONFIG.SystemConnectionString)

            'Revisa si hay coincidencias...
            If dtAux.Rows.Count = 0 Then
                Return True
            Else
                ' The stamping step runs only when both codes were set; the closing message and
                ' the False result follow either way.
                If Me.SourceCode.Trim <> String.Empty And Me.TargetCode.Trim <> String.Empty Then
                    'Proceso de Actualizacion de la tabla "Exlusiones"
                    Dim bookEXCL As CLS_Book
                    Dim bookReaderEXCL As CLS_BookInfo
                    bookEXCL = New CLS_Book

                    'obtengo el Book de ORIGEN
                    bookReaderEXCL = bookEXCL.GetBook(Me.SourceCode.Trim)

                    ' Exit Try leaves the block with no Return, so the function ends with
                    ' Boolean's default False and skips the closing message.
                    If bookReaderEXCL.HeaderTableName.Length = 0 Then
                        MessageBox.Show(Application.ProductName & " - No hay nombre de tabla asociada a este libro. Favor de contactar al administrador.")
                        Exit Try
                    End If

                    Dim TBLexcl As String = bookReaderEXCL.HeaderTableName

                    'actualizando la fecha de fin y tiempo
                    Dim strSQLUPDEXCL As String = "UPDATE " & TBLexcl & " SET FECHA_OFF_LINE = TRUNC(SYSDATE)," & vbNewLine & _
                                                  " TIEMPO_END = TO_CHAR(SYSDATE, 'HH24:MI:SS')" & vbNewLine & _
                                                  " WHERE PERIODO = '" & Replace(Me.TargetCode, "'", "''") & "'"

                    Try
                        Dim debug2 As Integer = 0
                        debug2 = SqlHelper.ExecuteNonQuery(strSQLUPDEXCL, CONFIG.SystemConnectionString)
                        ' Only a nonzero count of updated rows shows a message; an update that
                        ' touches no rows stays silent.
                        If debug2 <> 0 Then
                            MessageBox.Show("Se ha actualizado la hora y fecha de fin.. en " & vbNewLine & TBLexcl)
                        End If
                    Catch ex As Exception
                        ' A failed update is shown with its statement text and error, and the
                        ' function still goes on to return False.
                        MessageBox.Show("Se ha actualizado la hora y fecha de fin.. en " & vbNewLine & strSQLUPDEXCL & ex.Message)
                    End Try
                End If

                MessageBox.Show("El LIBRO DESTINO contiene todos los registros del LIBRO ORIGEN.", "Registros existentes", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error al obtener los Registros que se van a actualizar." & vbNewLine & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns every column of the EXCL rows whose ids also exist in the MAP table, with NIVEL_1 to
    ''' NIVEL_8 added and filled. On any error, including one rethrown by CompletarNiveles, it shows
    ''' a message and returns Nothing.
    ''' </summary>
    Private Function ValidarBTE() As DataTable
        Dim dtValida As DataTable
        Dim columna As DataColumn
        Dim sql As String = "SELECT * FROM " & IdBookEND & " WHERE ID_SISTEMA_IW IN (SELECT ID_SISTEMA_IW FROM " & IdBookIni & ")"

        Try
            dtValida = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)

            ' Columns made with only a name hold strings, which matches the text that
            ' CompletarNiveles writes.
            columna = New DataColumn("NIVEL_1")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_2")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_3")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_4")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_5")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_6")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_7")
            dtValida.Columns.Add(columna)
            columna = New DataColumn("NIVEL_8")
            dtValida.Columns.Add(columna)

            Me.CompletarNiveles(dtValida)

            Return dtValida

        Catch ex As Exception
            MessageBox.Show("Error al validar los registros del libro." & vbNewLine & ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Fills the level columns of each row in place from a second read of the EXCL table. For each
    ''' id it starts at level 7 and takes the last match at or below that level. It stores that
    ''' match's DESCRIPCION under its NIVEL, then searches again one level lower, stopping at level
    ''' 1 or when nothing matches. Example: an id with one row at NIVEL 3 and description X gets X
    ''' in NIVEL_3; the next search (NIVEL &lt;= 2) finds nothing, so the other levels stay empty.
    ''' </summary>
    Private Sub CompletarNiveles(ByRef chapters As DataTable)
        Dim niveles() As String
        Dim fila As Integer
        Dim encontrados() As DataRow
        Dim nivel As Integer
        Dim clave As String
        Dim dtNiveles As DataTable
        Dim total As Integer
        Dim numNivel As Integer
        Dim sql As String = "SELECT ID_SISTEMA_IW, DESCRIPCION, NIVEL FROM " & IdBookEND & " ORDER BY ID_SISTEMA_IW"

        Try
            dtNiveles = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
            total = chapters.Rows.Count

            For fila = 1 To total
                ' ReDim gives a fresh array for each row, and the slots are set to empty strings
                ' so unfilled levels are written as empty text.
                ReDim niveles(7)
                clave = chapters.Rows(fila - 1)("ID_SISTEMA_IW").ToString.Trim
                niveles(0) = String.Empty
                niveles(1) = String.Empty
                niveles(2) = String.Empty
                niveles(3) = String.Empty
                niveles(4) = String.Empty
                niveles(5) = String.Empty
                niveles(6) = String.Empty
                niveles(7) = String.Empty
                nivel = 7

                Do
                    ' The filter keeps the id fixed, so each pass only moves down the levels of
                    ' that one id; since all matches share the id, the sort does not decide which
                    ' one is last.
                    encontrados = dtNiveles.Select("ID_SISTEMA_IW = '" & clave & "' AND NIVEL <= " & CStr(nivel), "ID_SISTEMA_IW", DataViewRowState.CurrentRows)

                    If encontrados.Length > 0 Then
                        ' NIVEL must be a whole number from 0 to 7 to index niveles. Otherwise the
                        ' error is caught below, reported and passed on, so nothing is written.
                        numNivel = CInt(encontrados(encontrados.Length - 1)("NIVEL").ToString.Trim)
                        niveles(numNivel) = encontrados(encontrados.Length - 1)("DESCRIPCION").ToString.Trim

                        If numNivel <= 1 Then Exit Do

                        nivel = numNivel - 1
                        clave = encontrados(encontrados.Length - 1)("ID_SISTEMA_IW").ToString.Trim
                    Else
                        niveles(nivel) = String.Empty
                        Exit Do
                    End If
                Loop

                chapters.Rows(fila - 1)("NIVEL_1") = niveles(1)
                chapters.Rows(fila - 1)("NIVEL_2") = niveles(2)
                chapters.Rows(fila - 1)("NIVEL_3") = niveles(3)
                chapters.Rows(fila - 1)("NIVEL_4") = niveles(4)
                chapters.Rows(fila - 1)("NIVEL_5") = niveles(5)
                chapters.Rows(fila - 1)("NIVEL_6") = niveles(6)
                chapters.Rows(fila - 1)("NIVEL_7") = niveles(7)
                ' NIVEL_8 is always left empty here because SaveData computes its own value for
                ' it; niveles(0) is never copied to a column.
                chapters.Rows(fila - 1)("NIVEL_8") = String.Empty
            Next

        Catch ex As Exception
            MessageBox.Show("Error al obtener los niveles de los registros." & vbNewLine & ex.Message)
            ' Rethrows after the message, so ValidarBTE reports the error too and returns Nothing,
            ' and nothing is saved.
            Throw
        End Try

    End Sub
#End Region

#Region "Acciones Auxiliares - Grabado"
    ''' <summary>
    ''' Collects every insert, plus a closing summary insert, into one BEGIN … END; block and runs
    ''' it with a single call.
    ''' </summary>
    Private Sub SaveData(ByVal chapters As DataTable)
        Dim codigos(), conceptos() As String
        Dim i As Integer
        Dim campos() As String
        Dim sql As String = "BEGIN"
        Dim j As Integer
        Dim etapa As String
        Dim columnas As String = String.Empty

        campos = New String() {"ID_SISTEMA_IW", "CVE_CONCEPTO", "CONCEPTO", "ID_CONCEPTO", "DESCRIPCION", "ETAPA", "NIVEL", _
                               "NIVEL_1", "NIVEL_2", "NIVEL_3", "NIVEL_4", "NIVEL_5", "NIVEL_6", "NIVEL_7", "NIVEL_8"}

        Dim qty As Integer
        Dim clave, descripcion, valorFinal, sentencia As String

        ' Each field name gets a leading ", " so the list can follow "ID_LIBRO, USUARIO" directly;
        ' its 15 names line up with the 15 values added after the id and the user.
        For i = 1 To campos.Length
            columnas = columnas & ", " & campos(i - 1)
        Next

        qty = 0

        'LLenando la estructura.
        For i = 1 To chapters.Rows.Count
            ' Quotes in the id and in NIVEL are doubled, while quotes in DESCRIPCION and in
            ' NIVEL_1 to NIVEL_7 are removed, so every value fits inside a single-quoted literal.
            clave = Replace(chapters.Rows(i - 1)("ID_SISTEMA_IW").ToString.Trim, "'", "''")
            descripcion = chapters.Rows(i - 1)("DESCRIPCION").ToString.Trim
            etapa = chapters.Rows(i - 1)("ETAPA").ToString.Trim

            Dim valCodigo, valConcepto, valIdConcepto As String
            Dim valNivel As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL").ToString.Trim, "'", "''") & "'"
            Dim valNivel1 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_1").ToString.Trim, "'", "") & "'"
            Dim valNivel2 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_2").ToString.Trim, "'", "") & "'"
            Dim valNivel3 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_3").ToString.Trim, "'", "") & "'"
            Dim valNivel4 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_4").ToString.Trim, "'", "") & "'"
            Dim valNivel5 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_5").ToString.Trim, "'", "") & "'"
            Dim valNivel6 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_6").ToString.Trim, "'", "") & "'"
            Dim valNivel7 As String = "'" & Replace(chapters.Rows(i - 1)("NIVEL_7").ToString.Trim, "'", "") & "'"
            ' This value is overwritten inside the loop below before it is used.
            valorFinal = "'" & Replace(chapters.Rows(i - 1)("NIVEL_8").ToString.Trim, "'", "") & "'"

            ' etapa must parse as a number; an empty or non-numeric value throws here, outside
            ' this method's Try, so CreateData reports it and nothing is sent. Stages 1 to 3 give
            ' one "00"/"General" insert, and any other stage gives 32.
            If CDbl(etapa) = 1 Or CDbl(etapa) = 2 Or CDbl(etapa) = 3 Then
                codigos = New String() {"00"}
                conceptos = New String() {"General"}
            Else
                codigos = New String() {"01", "02", "03", "04", "05", "06", "07", "08", _
                                        "09", "10", "11", "12", "13", "14", "15", "16", _
                                        "17", "18", "19", "20", "21", "22", "23", "24", _
                                        "25", "26", "27", "28", "29", "30", "31", "32"}
                conceptos = New String() {"Concepto 01", "Concepto 02", "Concepto 03", "Concepto 04", _
                                          "Concepto 05", "Concepto 06", "Concepto 07", "Concepto 08", _
                                          "Concepto 09", "Concepto 10", "Concepto 11", "Concepto 12", _
                                          "Concepto 13", "Concepto 14", "Concepto 15", "Concepto 16", _
                                          "Concepto 17", "Concepto 18", "Concepto 19", "Concepto 20", _
                                          "Concepto 21", "Concepto 22", "Concepto 23", "Concepto 24", _
                                          "Concepto 25", "Concepto 26", "Concepto 27", "Concepto 28", _
                                          "Concepto 29", "Concepto 30", "Concepto 31", "Concepto 32"}
            End If

            etapa = "'" & etapa & "'"

            For j = 1 To codigos.Length
                ' CInt drops the leading zero in CVE_CONCEPTO, while ID_CONCEPTO and NIVEL_8 keep
                ' both digits. Example: id A1, stage 4, description Caja and the third code give
                ' '3', 'Concepto 03', 'A103' and 'A103 - Caja'.
                valCodigo = "'" & CStr(CInt(codigos(j - 1))) & "'"
                valConcepto = "'" & conceptos(j - 1) & "'"
                valIdConcepto = "'" & clave & codigos(j - 1) & "'"
                valorFinal = "'" & clave & codigos(j - 1) & " - " & Replace(descripcion, "'", "") & "'"

                sentencia = " INSERT INTO " & IdBookIni & " (ID_LIBRO, USUARIO" & columnas & ") VALUES (" & CStr(TBLNomREAL) & _
                            ", '" & Replace(AppGlobals.CurrentUser.Iniciales, "'", "''") & "', '" & clave & "', " & _
                            valCodigo & ", " & valConcepto & ", " & valIdConcepto & ", '" & Replace(descripcion, "'", "") & "', " & _
                            etapa & ", " & valNivel & ", " & valNivel1 & ", " & valNivel2 & ", " & valNivel3 & ", " & _
                            valNivel4 & ", " & valNivel5 & ", " & valNivel6 & ", " & valNivel7 & ", " & valorFinal & ");"

                ' qty counts inserts, not source rows: two rows at stages 2 and 5 give 1 + 32 =
                ' 33.
                qty = qty + 1
                sql &= sentencia
            Next
        Next

        ' The summary row is added even when no inserts were built; it records the target table,
        ' the count and the MAP book id.
        sql = sql & " INSERT INTO eBOOK_TICKETS (STACK, LONG_DESCRIPTION, TICKET_NUMBER) VALUES ('" & IdBookIni & "', '" & _
              CStr(qty) & " EXCLUIDOS, lista para el cruce correspondiente', " & CStr(TBLNomREAL) & ");"
        sql &= " END;"

        Try
            ' The success message shows only when the call reports rows written; any other result
            ' is reported as a failure.
            If SqlHelper.ExecuteNonQuery(sql, CONFIG.SystemConnectionString) > 0 Then
                If Not Me.modoAutomatico Then
                    MessageBox.Show("Se ha realizado satisfactoriamente la acción. Favor de continuar.", "Súper", MessageBoxButtons.OK, MessageBoxIcon.None)
                End If
            Else
                MessageBox.Show("No se ha realizado la acción. Por favor, asegurarse que los libros seleccionados contengan la información correspondiente; de lo contrario, contacte al administrador del sistema.", "Súper", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("No se realizó el proceso cabece20rou" & ex.Message & vbNewLine & sql)
        End Try

    End Sub

    ''' <summary>
    ''' Disposing closes the form without running anything.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Dispose()

    End Sub
#End Region

#Region "ToolTip"

    Private Sub txtbteMAP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteMAP.TextChanged

    End Sub

    ''' <summary>
    ''' Focus on either book box shows the same hint in status panel 1, and leaving the box clears
    ''' it.
    ''' </summary>
    Private Sub txtbteMAP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteMAP.GotFocus

        Me.StaBar.Panels(1).Text = "1. Query 1. Limpiar la Información del Libro."

    End Sub

    Private Sub txtbteEXCL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteEXCL.TextChanged

    End Sub

    Private Sub txtbteEXCL_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteEXCL.GotFocus

        Me.StaBar.Panels(1).Text = "1. Query 1. Limpiar la Información del Libro."

    End Sub

    Private Sub txtbteEXCL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteEXCL.Leave

        Me.StaBar.Panels(1).Text = String.Empty

    End Sub

    Private Sub txtbteMAP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbteMAP.Leave

        Me.StaBar.Panels(1).Text = String.Empty

    End Sub

#End Region

#Region "F4x"
    ''' <summary>
    ''' Opens the lookup helper over the list of blocks and returns the chosen row's CVE_BLOQ. It
    ''' returns an empty string when nothing is chosen or the call fails; xbteOrigen is overwritten
    ''' with DES_BLOQ only when a row is chosen.
    ''' </summary>
    Private Function f4x_bteOrigen(ByRef xbteOrigen As String) As String
        Dim rowbteOrigen As System.Data.DataRow
        Dim dtbtes As New DataTable
        Dim datosActualesBTE As String = String.Empty

        Try

            rowbteOrigen = LORVAVEX.EVRERA.Funciones.ayudaF4x_(CLS_BLOQUE.GetAllDescBloques(), xbteOrigen, "Indicador", "DES_BLOQ", "IdIndicador", "CVE_BLOQ", "IdIndicador", String.Empty, String.Empty, String.Empty, String.Empty)

            ' No row means nothing was chosen; leaving the Try returns the still-empty result.
            If rowbteOrigen Is Nothing Then Exit Try

            xbteOrigen = rowbteOrigen("DES_BLOQ").ToString.Trim
            Dim xid As String = rowbteOrigen("CVE_BLOQ").ToString.Trim
            datosActualesBTE = xid

        Catch ex As Exception

            Return String.Empty
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return datosActualesBTE
    End Function

    ''' <summary>
    ''' Both book boxes share this handler, and F4 opens the picker for whichever box raised the
    ''' event, as a double-click does.
    ''' </summary>
    Private Sub BTE_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles txtbteMAP.KeyDown, txtbteEXCL.KeyDown

        If e.KeyCode = Keys.F4 Then

            Me.ayudaf4x(sender)

        End If

    End Sub
    ''' <summary>
    ''' coso is typed Object, so Text and Tag are resolved at run time; the box keeps its text and
    ''' Tag unless the picker returns an id.
    ''' </summary>
    Private Sub ayudaf4x(ByVal coso As Object)

        Dim valor As String = coso.Text
        ' valor is replaced ByRef with the chosen book's name (DES_BLOQ), shown; result is its id
        ' (CVE_BLOQ), kept in Tag as the form's load keeps it, or empty when nothing is chosen or the
        ' lookup fails.
        Dim result As String = Me.f4x_bteOrigen(valor)

        If result.Length > 0 Then

            coso.Text = valor
            coso.Tag = result

        End If

    End Sub
    Private Sub BTE_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbteMAP.DoubleClick, txtbteEXCL.DoubleClick

        Me.ayudaf4x(sender)

    End Sub
#End Region

#Region "Formulario"
    'Cargando
    Private Sub FRM_Grl1_BT1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim primero As Integer

        ' Each id string must pass IsNumeric and convert with CInt: "12.6" becomes 13, and a value
        ' too large for Integer lands in the Catch and becomes 0.
        If IsNumeric(SourceIdText) Then
            Try
                primero = CInt(SourceIdText)
                idOrigen = primero
            Catch
                idOrigen = 0
            End Try
        Else
            idOrigen = 0
        End If

        If IsNumeric(TargetIdText) Then
            Try
                primero = CInt(TargetIdText)
                idDestino = primero
            Catch
                idDestino = 0
            End Try
        Else
            idDestino = 0
        End If

        Dim objBOOKINI1 As CLS_BookInfo
        Dim objBOOKINI2 As CLS_BookInfo
        Dim objBookMan1 As New CLS_Book
        ' A book goes into a box only when its name is non-empty; otherwise the box text and Tag
        ' stay as they were.
        If idOrigen > 0 Then
            objBOOKINI1 = objBookMan1.GetBook(idOrigen)
            If objBOOKINI1.Name.Length > 0 Then
                Me.txtbteMAP.Text = objBOOKINI1.Name
                Me.txtbteMAP.Tag = idOrigen
            End If
        End If

        If idDestino > 0 Then
            objBOOKINI2 = objBookMan1.GetBook(idDestino)
            If objBOOKINI2.Name.Length > 0 Then
                Me.txtbteEXCL.Text = objBOOKINI2.Name
                Me.txtbteEXCL.Tag = idDestino

            End If
        End If

        ' When both boxes hold positive ids, CreateData runs without a click and with fewer
        ' messages, and the form is disposed right after, so it never stays open.
        If Me.txtbteEXCL.Tag > 0 And Me.txtbteMAP.Tag > 0 Then
            Me.modoAutomatico = True
            Me.CreateData()

            Me.Dispose()

        End If

    End Sub

#End Region

End Class
