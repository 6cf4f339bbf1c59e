' Creates or completes the database records for a small set of internal books whose header
' (CABECERA) and detail (DETALLE) fields are hard-coded in getCampoData. checkBookStruct is the
' entry point. It looks the book up by name through getInternalBookId. When an id above zero comes
' back, it only adds the fields missing from INFO_DBC. Otherwise createInternalBook inserts the
' template, its block, one form control per header field, and the CAMPOSXTITULO, DOCUMENTOXTITULO
' and CATALOGOXDOCUM rows. Each method catches its own exceptions and shows them in a message box
' without rethrowing, so callers receive no failure signal.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Namespace eBook
Partial Public Class CLS_INTERNALBOOKSTRUCT
    ''' <summary>
    ''' Zero-based count of TextEdit controls given a letter so far. createbookDetail turns it into
    ''' A, B, C and so on, and the count carries over between calls on the same instance.
    ''' checkBookStruct always uses a new instance, so its count starts at 0.
    ''' </summary>
    Private letra As Integer

    Public Sub New()
        letra = 0
    End Sub

    ''' <summary>
    ''' Chooses between completing an existing book and creating a new one. A lookup result of 0
    ''' leads to creation; that result comes from a missing row, a missing configuration or a failed
    ''' query.
    ''' </summary>
    Public Shared Sub checkBookStruct(bookName As String)
        Dim objInternalBook As New CLS_INTERNALBOOKSTRUCT
        Try
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then
                If (getInternalBookId(bookName) > 0) Then

                    ' For an existing book only INFO_DBC rows for absent fields are added; this
                    ' path creates no controls and no CAMPOSXTITULO rows.
                    objInternalBook.createInternalBookStruct(bookName)


                Else
                    objInternalBook.createInternalBook(bookName)

                End If
            Else
                MessageBox.Show("Debe configurar la Cadena de conexion.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            ' ex.TargetSite names the method where the exception was raised, which may be a method
            ' called from here rather than this one.
            MessageBox.Show("Error al realizar la operación, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Inserts the template, then the block, then the controls, then one SQL batch, and each step
    ''' needs the id from the step before it. An early exit after a failed insert leaves the rows
    ''' already inserted in place.
    ''' </summary>
    Public Sub createInternalBook(BookName As String)
        Dim titId As Integer
        Dim insCLS_bloque As CLS_BLOQUE
        Dim bookId As Integer
        Dim qUERY As String
        Dim sqlBookCamp As String = String.Empty
        Dim sqlDetailCamp As String = String.Empty
        Try
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then

                Dim insCLS_PLantilla As New CLS_PLANTILLA

                insCLS_PLantilla.DESC_DOC = BookName
                ' insert returns the new template id; zero or less is treated as failure, and the
                ' method stops before any row that depends on it.
                bookId = insCLS_PLantilla.insert()

                If bookId <= 0 Then
                    MessageBox.Show("Error al Ingresar el libro.")
                    Exit Sub
                End If

                insCLS_bloque = New CLS_BLOQUE
                insCLS_bloque.CVE_DOC = bookId
                insCLS_bloque.DES_BLOQ = BookName
                insCLS_bloque.INTERNO = True
                ' The block id becomes the first VALUES item of both CAMPOSXTITULO rows and the
                ' catalog key in CATALOGOXDOCUM.
                titId = insCLS_bloque.insert


                If titId <= 0 Then
                    MessageBox.Show("Error al Ingresar la estructura del libro.")
                    Exit Sub
                End If

                ' Controls are inserted before the SQL batch runs, so a failing batch leaves the
                ' controls behind.
                createInternalBookStruct(BookName, bookId, titId)

                ' Each string is the field list built by getCampQuery and is empty for a book or
                ' tab without fields; an empty list adds nothing to the VALUES text below.
                sqlBookCamp = getCampQuery(BookName, "CABECERA")
                sqlDetailCamp = getCampQuery(BookName, "DETALLE")

                ' The header and detail statements differ only in the block's column text
                ' (sqlCamposENC or sqlCamposDET) and in the field list appended after a comma.
                qUERY = "INSERT into CAMPOSXTITULO (CVE_CAM,CVE_DOC,CVE_TIT,DES_CAM,DET_RPC,TIP_CAR,NOM_CAM) VALUES( " & titId & ", " & insCLS_bloque.sqlCamposENC & IIf(sqlBookCamp.Trim <> String.Empty, "," & sqlBookCamp, String.Empty) & ");" & vbCrLf

                qUERY = qUERY & (" INSERT into CAMPOSXTITULO (CVE_CAM,CVE_DOC,CVE_TIT,DES_CAM,DET_RPC,TIP_CAR,NOM_CAM) VALUES( " & titId & ", " & insCLS_bloque.sqlCamposDET & IIf(sqlDetailCamp.Trim <> String.Empty, "," & sqlDetailCamp, String.Empty) & ");" & vbCrLf)

                ' Links the template to the block in DOCUMENTOXTITULO and registers the block as a
                ' catalog of the template with module code 'R'; here the ids are written as quoted
                ' text.
                qUERY = qUERY & " INSERT into DOCUMENTOXTITULO (CVE_TDOC,CVE_TIT) VALUES(" & bookId & "," & titId & "); INSERT INTO CATALOGOXDOCUM (CVE_MOD, CVE_CAT,CVE_TDOC) values ('R','" & titId & "', '" & bookId & "'); "

                ' All four statements are sent in one ExecuteNonQuery call on the book connection
                ' string.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(qUERY, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

            Else
                MessageBox.Show("Debe configurar la Cadena de conexion.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al Crear el Libro Interno, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the form side of a new book: header controls through createbookDetail first, then
    ''' createBookCampos with the same ids.
    ''' </summary>
    Private Sub createInternalBookStruct(bookName As String, bookId As Integer, titId As Integer)
        createbookDetail(bookName, bookId, titId)
        createBookCampos(bookName, bookId, titId)

    End Sub

    ''' <summary>
    ''' Inserts one CLS_ControlBase per header field that has both a name and a type, laying them
    ''' out in columns; detail fields get no control here.
    ''' </summary>
    Private Sub createbookDetail(bookName As String, bookID As Integer, tipoID As Integer)
        Dim LnumCampos As CLS_ControlBase

        Dim dr As DataRow

        Dim dt As DataTable

        ' LlongCamp is the x of the current column and LLng the y of the next control; both start
        ' at 5.
        Dim LlongCamp As Integer = 5

        Dim LLng As Integer
        LLng = 5

        ' Counts only controls whose Insert succeeded, so TabIndex runs 0, 4, 8 and so on without
        ' gaps.
        Dim indexOfTab As Integer = 0

        Try

            dt = getCampoData(bookName, "CABECERA")

            If dt IsNot Nothing Then

                If dt.Rows.Count > 0 Then
                    For Each dr In dt.Rows
                        ' Rows with an empty name or an empty DET_RPC are skipped.
                        If Not dr("NOM_CAM").ToString.Trim = String.Empty Then
                            If Not dr("DET_RPC").ToString.Trim() = String.Empty Then
                                Dim newControl As New CLS_ControlBase
                                LnumCampos = newControl
                                ' Three book and field pairs get fixed settings ahead of the
                                ' generic type mapping. Names are trimmed and upper-cased, so case
                                ' does not matter. None of these branches assigns Letra.
                                If bookName.Trim.ToUpper = "ANTECEDENTES".Trim.ToUpper AndAlso dr("NOM_CAM").ToString.Trim.ToUpper = "FUELEMP" Then
                                    LnumCampos.TipoCampo = "CurrencyEdit"
                                    LnumCampos.esCampoBase = "0"
                                    LnumCampos.Obligatorio = "Si"
                                    LnumCampos.SoloLectura = "True"
                                    LnumCampos.Longitud = 4000
                                Else
                                    If bookName.Trim.ToUpper = "ANTECEDENTES".Trim.ToUpper AndAlso dr("NOM_CAM").ToString.Trim.ToUpper = "FUELTYP" Then
                                        LnumCampos.TipoCampo = "CurrencyEdit"
                                        LnumCampos.esCampoBase = "Si"
                                        LnumCampos.Obligatorio = "Si"
                                        LnumCampos.SoloLectura = "True"
                                        LnumCampos.Longitud = 1000

                                    Else
                                        ' For TYPFUEL in Recepción T72 only the type, esCampoBase
                                        ' and Longitud are set; Obligatorio and SoloLectura keep
                                        ' whatever the new control holds.
                                        If bookName.Trim.ToUpper = "Recepción T72".Trim.ToUpper AndAlso dr("NOM_CAM").ToString.Trim.ToUpper = "TYPFUEL" Then
                                            LnumCampos.TipoCampo = "CurrencyEdit"
                                            LnumCampos.esCampoBase = "Si"

                                            LnumCampos.Longitud = 500

                                        Else
                                            ' Maps the lower-cased DET_RPC to an editor type. A
                                            ' type not listed leaves TipoCampo unassigned, and the
                                            ' check below decides whether the row is inserted.
                                            ' Only the TextEdit group receives a letter.
                                            Select Case dr("DET_RPC").ToString.Trim.ToLower
                                                Case "string", "currency", "float"
                                                    LnumCampos.TipoCampo = "CurrencyEdit"
                                                Case "integer", "smallint"
                                                    LnumCampos.TipoCampo = "SpinEdit"
                                                Case "double", "short", "long", "memo", "char", "date", "text"
                                                    LnumCampos.TipoCampo = "TextEdit"
                                                    ' Chr(65 + letra) gives A for 0, B for 1, up to J
                                                    ' for 9. The counter advances before the insert
                                                    ' below, whether or not that insert succeeds.
                                                    LnumCampos.Letra = Chr(65 + letra)
                                                    letra = letra + 1
                                            End Select
                                        End If

                                    End If

                                End If


                                ' A row whose TipoCampo stays empty gets no control and does not
                                ' move the layout position or the tab counter.
                                If Not newControl.TipoCampo.Trim = String.Empty Then

                                    LnumCampos.ID_Plantilla = bookID

                                    LnumCampos.Nombre = dr("NOM_CAM").ToString.Trim
                                    LnumCampos.Descripcion = dr("DES_CAM").ToString.Trim

                                    LnumCampos.TabIndex = indexOfTab * 4
                                    ' Worked layout: y runs 5, 25 up to 205 for 11 controls. After
                                    ' the 11th insert LLng is 225, so the next control starts a
                                    ' new column at x 305, y 5.
                                    If LLng > 220 Then
                                        LLng = 5
                                        LlongCamp = LlongCamp + 300
                                    End If
                                    LnumCampos.Location = New System.Drawing.Point(LlongCamp, LLng)

                                    ' Letra is compared as a string. The 11th lettered field gets
                                    ' K, which fails this test, so a message is shown, no control
                                    ' is inserted, and the position stays where it is.
                                    If LnumCampos.Letra <= "J" Then
                                        ' Only a positive Insert result advances y and the tab
                                        ' counter, so the next field reuses the slot of a failed
                                        ' insert.
                                        If LnumCampos.Insert > 0 Then

                                            LLng = LLng + 20
                                            indexOfTab = indexOfTab + 1
                                        End If
                                    Else
                                        MessageBox.Show("XtraUserControl1 solo admite maximo 30 Campos.")
                                    End If


                                End If

                                LnumCampos = Nothing
                            End If

                        End If
                    Next

                End If

            End If


        Catch ex As Exception
            ' Any exception ends the loop, so fields after the failing row get no control.
            MessageBox.Show("Error al generar el detalle del libro, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the fixed fields of one book and tab as a DataTable of four string columns. Book and
    ''' tab names are compared trimmed and upper-cased. An unknown book or tab, or DETALLE for any
    ''' book but ANTECEDENTES, yields an empty table; only a caught exception yields Nothing.
    ''' </summary>
    Private Function getCampoData(BookName As String, TabName As String) As DataTable
        Dim dataResult As New DataTable
        Dim dr As DataRow
        Dim pBookName, tabName1 As String
        ' Stays Nothing if an exception is caught before the table is assigned at the end.
        getCampoData = Nothing


        Try
            dataResult.Columns.Add("NOM_CAM", GetType(String))
            dataResult.Columns.Add("DES_CAM", GetType(String))
            ' DET_RPC selects the editor type in createbookDetail, and each consumer in this class
            ' skips rows with an empty DET_RPC; TIP_CAR may be empty.
            dataResult.Columns.Add("DET_RPC", GetType(String))
            dataResult.Columns.Add("TIP_CAR", GetType(String))

            pBookName = BookName.Trim.ToUpper
            If pBookName = "ANTECEDENTES".Trim.ToUpper Then

                tabName1 = TabName.Trim.ToUpper

                ' For ANTECEDENTES, CABECERA holds four fields and DETALLE holds nine.
                Select Case tabName1
                    Case "CABECERA"

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "VEH"
                        dr("DES_CAM") = "VEHICLE INFORMATION"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "FUELEMP"
                        dr("DES_CAM") = "DECLARATION OF BONDED EMPLOYEE ADMINISTERING FUEL"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "String"
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "FUELTYP"
                        dr("DES_CAM") = "TYPES OF FUEL USED BY THE VEHICLES"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Text"
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "QUTYFUEL"
                        dr("DES_CAM") = "QUANTITY OF FUEL STORED (GALLONS)"
                        dr("DET_RPC") = "short"
                        dr("TIP_CAR") = "Numeric"
                        dataResult.Rows.Add(dr)

                    Case "DETALLE"

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "NAME"
                        dr("DES_CAM") = "FULL NAME"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "DAI"
                        dr("DES_CAM") = "DATE OF ATTACHMENT TO UNIT"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Date"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "AMOSK"
                        dr("DES_CAM") = "AMOUNT TO BE SOLD TO UNIT"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "SERI"
                        dr("DES_CAM") = "SERIAL FROM"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "APPTD"
                        dr("DES_CAM") = "APPOINTED DATE"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Date"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "SERIEC"
                        dr("DES_CAM") = "SERIES CODE"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Char"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "UIC"
                        dr("DES_CAM") = "UNIT IDENTIFICATION CODE"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Int"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "VOLUME"
                        dr("DES_CAM") = "KNOWN SUPPLY OF VOLUME IN GALLONS"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Text"
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "CERT"
                        dr("DES_CAM") = "CERTIFICATED"
                        dr("DET_RPC") = "date"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                End Select

            ElseIf pBookName = "Recepción T72".Trim.ToUpper Then

                Select Case TabName.Trim.ToUpper
                    Case "CABECERA"

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "VEH"
                        dr("DES_CAM") = "VEHICLE INFORMATION"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "LOCAT"
                        dr("DES_CAM") = "LOCATION"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "TYPFUEL"
                        dr("DES_CAM") = "TYPES OF FUEL USED BY THE VEHICLES"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Money"
                        dataResult.Rows.Add(dr)
                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "NOTES"
                        dr("DES_CAM") = "GENERAL NOTES"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                    ' DETALLE for this book has no rows, and the empty table makes callers skip
                    ' detail work.
                    Case "DETALLE"

                End Select

            ElseIf pBookName = "Recepción DA250".Trim.ToUpper Then

                Select Case TabName.Trim.ToUpper
                    Case "CABECERA"

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "CONSIGN"
                        dr("DES_CAM") = "CONSIGNED TO"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "AMMTYP"
                        dr("DES_CAM") = "03. AMMUNITION TYPE"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)

                    Case "DETALLE"

                End Select

            ElseIf pBookName = "ENTREGA DA-3039" Then

                Select Case TabName.Trim.ToUpper
                    Case "CABECERA"

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "DELIVTO"
                        dr("DES_CAM") = "DELIVERED TO"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "TYPMUN"
                        dr("DES_CAM") = "TYPE OF MUNITIONS"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "REMARK"
                        dr("DES_CAM") = "REMARKS"
                        dr("DET_RPC") = "memo"
                        dr("TIP_CAR") = String.Empty
                        dataResult.Rows.Add(dr)

                        dr = dataResult.NewRow
                        dr("NOM_CAM") = "TOTMUN"
                        dr("DES_CAM") = "04. TOTAL QUANTITY  OF MUNITIONS"
                        dr("DET_RPC") = "string"
                        dr("TIP_CAR") = "Varchar"
                        dataResult.Rows.Add(dr)

                    Case "DETALLE"

                End Select

            End If

            ' The table is returned even when it has no rows, so callers test both for Nothing and
            ' for a row count.
            getCampoData = dataResult

        Catch ex As Exception

            MessageBox.Show("Error al obtener los campos del libro, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Joins the fields of one tab into text for a VALUES list. Each field becomes NOM','DET','TIP,
    ''' fields are separated by a comma, and no quote is added at either end. Example: the VEH row
    ''' of ANTECEDENTES CABECERA gives VEH','memo',' . The result is empty when there are no usable
    ''' fields or an error occurs.
    ''' </summary>
    Private Function getCampQuery(BookName As String, TypeTable As String) As String
        Dim dataResult As DataTable
        Dim dr As DataRow
        Dim sqlResult As String = String.Empty
        getCampQuery = String.Empty
        Try

            dataResult = getCampoData(BookName, TypeTable)
            If dataResult IsNot Nothing Then
                If dataResult.Rows.Count > 0 Then
                    For Each dr In dataResult.Rows
                        If Not dr("NOM_CAM").ToString.Trim = String.Empty Then

                            If Not dr("DET_RPC").ToString.Trim = String.Empty Then

                                ' IIf evaluates both branches on every pass; only the choice
                                ' matters, and it leaves out the leading comma for the first
                                ' field.
                                sqlResult = sqlResult & IIf(sqlResult.Trim = String.Empty, dr("NOM_CAM").ToString.Trim & "','" & dr("DET_RPC").ToString.Trim & "','" & dr("TIP_CAR").ToString.Trim, "," & dr("NOM_CAM").ToString.Trim & "','" & dr("DET_RPC").ToString.Trim & "','" & dr("TIP_CAR").ToString.Trim)


                            End If

                        End If

                    Next

                End If

            End If

            getCampQuery = sqlResult

        Catch ex As Exception

            MessageBox.Show("Error al Permutar los Campos del libro, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' Returns the TIPO_DOC id whose DES_TDOC equals the name, with single quotes doubled for the
    ''' SQL literal. Assigning Nothing to an Integer gives 0, so a missing configuration or a caught
    ''' exception returns 0, which checkBookStruct reads as not found.
    ''' </summary>
    Public Shared Function getInternalBookId(bookName As String) As Integer
        getInternalBookId = Nothing


        Try
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then

                ' The scalar result is converted implicitly to Integer.
                Dim bookID As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("select CVE_TDOC from TIPO_DOC where DES_TDOC = '" & Replace(bookName, "'", "''") & "'", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                getInternalBookId = bookID

            Else
                MessageBox.Show("Debe configurar la Cadena de conexion.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al Leer el Id del libro 'Pase Vuelo y Uso del 3305', Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Brings an existing book up to date by inserting INFO_DBC rows for getCampoData fields not
    ''' already stored. Header fields are keyed by CVE_DOC and detail fields by CVE_TIT, both read
    ''' from CAMPOSXTITULO. The method only inserts, so running it again after success adds nothing.
    ''' </summary>
    Private Sub createInternalBookStruct(bookName As String)
        Dim dr As DataRow
        Dim dt, dtHead, dtDetail As DataTable
        Dim ret As String = String.Empty
        Try

            ' Rows with an empty DET_RPC are excluded. The name is trimmed here but not in
            ' getInternalBookId.
            dtHead = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select * from CAMPOSXTITULO where CVE_DOC IN( select CVE_DOC   from TIPO_DOC where DES_TDOC = '" & Replace(bookName.Trim, "'", "''") & "') and DET_RPC<>''", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            If dtHead IsNot Nothing AndAlso dtHead.Rows.Count > 0 Then

                ' Only the first matching row supplies the two keys; any further rows are ignored.
                Dim bookID As String = dtHead.Rows(0)("CVE_DOC").ToString.Trim()
                Dim tipoID As String = dtHead.Rows(0)("CVE_TIT").ToString.Trim()
                If bookID.Trim <> String.Empty AndAlso tipoID.Trim <> String.Empty Then

                    dt = getCampoData(bookName, "CABECERA")
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then

                            ' Loads the header rows already stored for this book. A Nothing result
                            ' ends the method, which also skips the detail step.
                            dtDetail = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select * from INFO_DBC where DOC_SCRIPT='" & bookID & "' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                            If dtDetail Is Nothing Then
                                Exit Sub
                            End If
                            For Each dr In dt.Rows

                                If Not dr("NOM_CAM").ToString.Trim = String.Empty Then
                                    ' The row filter embeds the field name as a literal; the names
                                    ' from getCampoData contain no quotes.
                                    If Not dr("DET_RPC").ToString.Trim = String.Empty AndAlso dtDetail.Select("NOM_CAM='" & dr("NOM_CAM").ToString.Trim & "'", String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                                        ' Triples follow getCampQuery's format, but each later
                                        ' one begins its own INSERT for this key. Only names not
                                        ' already in INFO_DBC for this key are added. The VALUES
                                        ' text at the insert below supplies the outer quotes.
                                        ret = ret & IIf(ret.Trim = String.Empty, dr("NOM_CAM").ToString.Trim & "','" & dr("DET_RPC").ToString.Trim & "','" & dr("TIP_CAR").ToString.Trim, "'); INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & bookID & "','" & dr("NOM_CAM").ToString.Trim & "','" & dr("DET_RPC").ToString.Trim & "','" & dr("TIP_CAR").ToString.Trim)
                                    End If
                                End If

                            Next

                            If ret.Trim <> String.Empty Then


                                ' Example with bookID 7 and missing fields A (memo, empty TIP_CAR)
                                ' and B (string, Varchar): ret is A','memo',''); INSERT INTO
                                ' INFO_DBC (...) VALUES( '7','B','string','Varchar, and wrapping
                                ' it here yields two complete INSERT statements.
                                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & bookID & "','" & ret & "');", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                            End If

                        End If
                    End If

                    ' Cleared so the detail batch does not repeat the header fields.
                    ret = String.Empty

                    dt = getCampoData(bookName, "DETALLE")

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        ' Detail rows are looked up and inserted under the block id (tipoID), not
                        ' the book id.
                        dtDetail = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select * from INFO_DBC where DOC_SCRIPT='" & tipoID & "' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                        If dtDetail Is Nothing Then
                            Exit Sub
                        End If

                        For Each drd As DataRow In dt.Rows
                            If drd("NOM_CAM").ToString.Trim <> String.Empty Then
                                If drd("DET_RPC").ToString.Trim <> String.Empty Then

                                    If dtDetail.Select("NOM_CAM='" & drd("NOM_CAM").ToString.Trim & "'", String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                                        ret = ret & IIf(ret.Trim = String.Empty, drd("NOM_CAM").ToString.Trim & "','" & drd("DET_RPC").ToString.Trim & "','" & drd("TIP_CAR").ToString.Trim, "'); INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & tipoID & "','" & drd("NOM_CAM").ToString.Trim & "','" & drd("DET_RPC").ToString.Trim & "','" & drd("TIP_CAR").ToString.Trim)
                                    End If
                                End If
                            End If

                        Next

                        If ret.Trim <> String.Empty Then


                            ' Builds the same chain as the header batch, keyed by tipoID.
                            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO INFO_DBC (DOC_SCRIPT,NOM_CAM,DET_RPC,TIP_CAR) VALUES( '" & tipoID & "','" & ret & "');", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                        End If
                    End If
                Else
                    ' A CAMPOSXTITULO row was found but its CVE_DOC or CVE_TIT is empty.
                    MessageBox.Show("La estructura del libro '" & bookName & "' no existe en la base de datos.")
                End If

            Else
                ' No CAMPOSXTITULO row with a non-empty DET_RPC matches this book name.
                MessageBox.Show("El libro '" & bookName & "' no existe en la base de datos.")
            End If


        Catch ex As Exception
            MessageBox.Show("Error al Verificar la Estructura del libro, Metodo: " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
End Namespace
