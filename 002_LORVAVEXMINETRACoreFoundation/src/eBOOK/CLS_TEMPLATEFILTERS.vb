Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Drawing
Namespace eBook
Public Class CLS_TEMPLATEFILTERS
    ''' <summary>
    ''' Name handed to the CLS_INTERNALBOOKSTRUCT helpers; checkBookStruct, getInternalBookId,
    ''' getEncTableName and getDetTableName all locate this class's structures by it.
    ''' </summary>
    Public Const bookName_ As String = "TemplateFilters_Sist"
    ''' <summary>
    ''' A value of zero or less makes save insert a new filter; a positive value makes it rewrite
    ''' the existing one.
    ''' </summary>
    Private _iFILTERID As Integer
    Private _iTEMPLATEID As Integer
    Private _sFILTERSELECTION As String = String.Empty
    Private _sFILTERDESCRIPTION As String = String.Empty
    ''' <summary>
    ''' Sent to the stored procedure inverted: True is written as 0 and False as 1, in both insert
    ''' and update.
    ''' </summary>
    Private _bMODIFIEDQUERY As Boolean = False
    ''' <summary>
    ''' Condition controls that insert and update turn into one detail EXEC each; Nothing entries
    ''' are skipped, and init fills it from the stored detail rows.
    ''' </summary>
    Private _objFILTERCOLLECTION() As CTRL_FILTRO

    ''' <summary>
    ''' Leaves every field at its default, so FILTERID stays 0 and a later save goes through insert
    ''' once the required properties are set.
    ''' </summary>
    Sub New()
        'empty constructor
    End Sub

    ''' <summary>
    ''' Loads header and detail data for an existing filter through init; if the id has no header
    ''' row, a message is shown and the fields keep their defaults.
    ''' </summary>
    Sub New(ByVal filterid As Integer)
        MyBase.New()
        Me._iFILTERID = filterid
        Me.init()
    End Sub

    Public Property FILTERID() As Integer
        Get
            Return _iFILTERID
        End Get
        Set(ByVal Value As Integer)
            _iFILTERID = Value
        End Set
    End Property

    ''' <summary>
    ''' checkRequiredFields rejects values of zero or less, so this must be set before save.
    ''' </summary>
    Public Property TEMPLATEID() As Integer
        Get
            Return _iTEMPLATEID
        End Get
        Set(ByVal Value As Integer)
            _iTEMPLATEID = Value
        End Set
    End Property

    ''' <summary>
    ''' Query text saved in the header; only its first 4000 characters are sent on save.
    ''' </summary>
    Public Property FILTERSELECTION() As String
        Get
            Return _sFILTERSELECTION
        End Get
        Set(ByVal Value As String)
            _sFILTERSELECTION = Value
        End Set
    End Property

    ''' <summary>
    ''' Only its first 1000 characters are sent on insert; the update batch does not send it.
    ''' </summary>
    Public Property FILTERDESCRIPTION() As String
        Get
            Return _sFILTERDESCRIPTION
        End Get
        Set(ByVal Value As String)
            _sFILTERDESCRIPTION = Value
        End Set
    End Property

    Public Property MODIFIEDQUERY() As Boolean
        Get
            Return _bMODIFIEDQUERY
        End Get
        Set(ByVal Value As Boolean)
            _bMODIFIEDQUERY = Value
        End Set
    End Property


    Public Property FILTERCOLLECTION() As CTRL_FILTRO()
        Get
            Return _objFILTERCOLLECTION
        End Get
        Set(ByVal Value As CTRL_FILTRO())
            _objFILTERCOLLECTION = Value
        End Set
    End Property


    ''' <summary>
    ''' Dispatches on FILTERID: a positive id goes to update, anything else to insert, and the
    ''' callee's result is passed through (identity value for insert, row count for update). If an
    ''' exception escapes the callee, the message box is shown and 0 is returned.
    ''' </summary>
    Function save() As Integer
        Try
            If Me._iFILTERID > 0 Then
                Return Me.update()
            Else
                Return Me.insert()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al GUARDAR " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


    Function insert() As Integer
        Try
            ' A CONN_STRING_BOOK made only of spaces is rejected here because it is trimmed before
            ' the comparison.
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                'debe crear una entrada en Enc_Template y luego registros en detalle_template por cada condicion del filtro

                If Me.checkRequiredFields() Then
                    Dim sql As String = ""
                    Dim nombreTable As String = String.Empty
                    Dim llave_primaria As String = String.Empty
                    Dim dato_insert_logico As String = String.Empty
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    ' With at least one row, column 0 becomes nombreTable and column 1
                    ' llave_primaria; both must be non-blank for the batch to be built, otherwise
                    ' the generic-not-loaded message is shown and 0 is returned.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        nombreTable = dt.Rows(0).Item(0).ToString.Trim
                        llave_primaria = dt.Rows(0).Item(1).ToString.Trim
                        ' The current user's login goes into every EXEC of the batch; with no
                        ' logged user, or a blank login, an empty string is sent instead.
                        If Not [GLOBAL].gUsuario Is Nothing AndAlso [GLOBAL].gUsuario.Login.Trim <> String.Empty Then dato_insert_logico = [GLOBAL].gUsuario.Login
                        If nombreTable.Trim <> String.Empty AndAlso llave_primaria.Trim <> String.Empty Then
                            '[BOOK_NOMBRE],[BOOK_LLAVE_PRIMARIA],[NUM_DOC],[DATO_HACIA],[PARAMETROS],[TIPO_OPERACION],[USUARIO],[FECHA],[AUTORIZADO],[FIRMA]
                            sql = "SET DATEFORMAT DMY "
                            ' Header call: the batch starts with SET DATEFORMAT DMY so date text
                            ' in the later detail calls is read as day/month/year. Selection and
                            ' description are escaped and cut to 4000 and 1000 characters, so a
                            ' 4500-character selection is stored as its first 4000.
                            sql &= "EXEC [INSERT_LOGICO_EBOOK] '" & nombreTable & "',-1,-1,'" & Funciones.sqlEscape(dato_insert_logico) & "'," & Me._iTEMPLATEID & ",NULL,'" & Funciones.sqlEscape(Mid(Me._sFILTERSELECTION, 1, 4000)) & "','" & Funciones.sqlEscape(Mid(Me._sFILTERDESCRIPTION, 1, 1000)) & "'," & IIf(Me._bMODIFIEDQUERY = True, "0", "1") & ",NULL,'','',NULL,-1;"

                            'construir los insert de los detalles
                            Dim cntrlFiltro As CTRL_FILTRO = Nothing
                            For Each cntrlFiltro In Me._objFILTERCOLLECTION
                                ' Each non-null control adds one EXEC against llave_primaria
                                ' carrying the concatenator in upper case, the field description,
                                ' name and type texts, the operator's SelectedValue, and the
                                ' value: a short date from the picker when the type is DATETIME,
                                ' the trimmed text box otherwise. A checked prilazaPreguntar is
                                ' sent as 0, unchecked as 1.
                                If Not cntrlFiltro Is Nothing Then
                                    'construir los insert de los detalles insertando el valor con concatenacion
                                    sql &= "EXEC [INSERT_LOGICO_EBOOK] '" & llave_primaria & "',-1,-1,'" & Funciones.sqlEscape(dato_insert_logico) & "','" & Funciones.sqlEscape(CStr(cntrlFiltro.NombreFiltro)) & "','" & Funciones.sqlEscape(cntrlFiltro.cboConcatena.Text.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.descCampos.Trim) & "','" & Funciones.sqlEscape(cntrlFiltro.nomCampo.Trim) & "','" & Funciones.sqlEscape(cntrlFiltro.tipoCampo.Trim.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.tipoSec.Trim.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.cboOperador.SelectedValue.ToString.Trim) & "','" & Funciones.sqlEscape(CStr(IIf(cntrlFiltro.tipoCampo.Trim.ToUpper = "DATETIME", cntrlFiltro.dtpFiltro.Value.ToShortDateString, cntrlFiltro.txtFiltro.Text.Trim))) & "'," & IIf(cntrlFiltro.prilazaPreguntar.Checked = True, "0", "1") & ",NULL,'','',NULL,-1;"
                                    cntrlFiltro = Nothing
                                End If
                            Next

                            ' @@IDENTITY returns the last identity value generated on the
                            ' connection during the batch, and ExecuteScalar hands it back as the
                            ' function result.
                            sql &= " SELECT @@IDENTITY"
                            sql &= ";"
                            ' NOCOUNT is turned on around the whole batch so the EXEC calls do not
                            ' emit row-count messages ahead of the final SELECT.
                            sql = "SET NOCOUNT ON;" & sql & "SET NOCOUNT OFF"
                            Return SqlHelper.ExecuteScalar(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                        Else
                            MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                        End If
                    Else
                        MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                    End If
                End If

            Else
                ' Reached when GLOBAL.CONFIG is missing or its eBook connection string is blank;
                ' nothing is sent to the database and 0 is returned.
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al hacer la insercion del paquete de filtros " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites an existing filter: needs the same config, required fields and table lookup as
    ''' insert, then replaces header and detail rows keyed by FILTERID in one batch.
    ''' </summary>
    Function update() As Integer
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                If Me.checkRequiredFields() Then
                    Dim sql As String = ""
                    Dim nombreTable As String = String.Empty
                    Dim llave_primaria As String = String.Empty
                    Dim dato_insert_logico As String = String.Empty
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        nombreTable = dt.Rows(0).Item(0).ToString.Trim
                        llave_primaria = dt.Rows(0).Item(1).ToString.Trim
                        If Not [GLOBAL].gUsuario Is Nothing AndAlso [GLOBAL].gUsuario.Login.Trim <> String.Empty Then dato_insert_logico = [GLOBAL].gUsuario.Login
                        ' Order in the batch: delete the header row for FILTER_ID, re-run the
                        ' header EXEC with FILTERID as last argument, delete every detail row for
                        ' FILTER_ID, then add one detail EXEC per control. Deleting details before
                        ' re-adding keeps old conditions from remaining next to the new ones.
                        If nombreTable.Trim <> String.Empty AndAlso llave_primaria.Trim <> String.Empty Then
                            '[BOOK_NOMBRE],[BOOK_LLAVE_PRIMARIA],[NUM_DOC],[DATO_HACIA],[PARAMETROS],[TIPO_OPERACION],[USUARIO],[FECHA],[AUTORIZADO],[FIRMA]
                            'debe borrar detalle_template y crear nuevos registros iguales a la estructura del paquete a actualizar
                            sql = "DELETE " & nombreTable & " WHERE FILTER_ID = " & Me._iFILTERID & ";"
                            ' Unlike insert, this header call passes 0 where insert passes
                            ' TEMPLATEID, an empty string where insert passes the description, and
                            ' FILTERID instead of -1 as the final argument.
                            sql &= "SET DATEFORMAT DMY EXEC [INSERT_LOGICO_EBOOK] '" & nombreTable & "',-1,-1,'" & Funciones.sqlEscape(dato_insert_logico) & "',0,NULL,'" & Funciones.sqlEscape(Mid(Me._sFILTERSELECTION, 1, 4000)) & "','',NULL," & IIf(Me._bMODIFIEDQUERY = True, "0", "1") & ",NULL,'','',NULL," & Me._iFILTERID & ";"
                            sql = sql & " DELETE " & llave_primaria & " WHERE FILTER_ID = " & Me._iFILTERID & ";"
                            'construir los insert de los detalles
                            Dim cntrlFiltro As CTRL_FILTRO = Nothing
                            ' Detail calls match the insert ones except that FILTERID replaces the
                            ' second -1, tying each new row to the filter being updated.
                            For Each cntrlFiltro In Me._objFILTERCOLLECTION
                                If Not cntrlFiltro Is Nothing Then
                                    'construir los insert de los detalles insertando el valor con concatenacion
                                    sql &= "EXEC [INSERT_LOGICO_EBOOK] '" & llave_primaria & "',-1," & Me._iFILTERID & ",'" & Funciones.sqlEscape(dato_insert_logico) & "','" & Funciones.sqlEscape(CStr(cntrlFiltro.NombreFiltro)) & "','" & Funciones.sqlEscape(cntrlFiltro.cboConcatena.Text.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.descCampos.Trim) & "','" & Funciones.sqlEscape(cntrlFiltro.nomCampo.Trim) & "','" & Funciones.sqlEscape(cntrlFiltro.tipoCampo.Trim.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.tipoSec.Trim.ToUpper) & "','" & Funciones.sqlEscape(cntrlFiltro.cboOperador.SelectedValue.ToString.Trim) & "','" & Funciones.sqlEscape(CStr(IIf(cntrlFiltro.tipoCampo.Trim.ToUpper = "DATETIME", cntrlFiltro.dtpFiltro.Value.ToShortDateString, cntrlFiltro.txtFiltro.Text.Trim))) & "'," & IIf(cntrlFiltro.prilazaPreguntar.Checked = True, "0", "1") & ",NULL,'','',NULL,-1;"
                                    cntrlFiltro = Nothing
                                End If
                            Next

                            ' @@ROWCOUNT reports the rows touched by the last statement of the
                            ' batch, which ExecuteScalar returns as the result.
                            sql &= " SELECT @@ROWCOUNT;"
                            sql = "SET NOCOUNT ON;" & sql & "SET NOCOUNT OFF"
                            Return SqlHelper.ExecuteScalar(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                        Else
                            MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                        End If
                    Else
                        MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                    End If
                End If

            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al hacer la actualizacion del paquete de filtros " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Reads the header row partly by position: column 1 gives TEMPLATEID unless null,
    ''' FILTER_SELECTION gives the query text by name and column 4 the description, so reordering
    ''' the header table's columns changes what is loaded. The detail controls are then rebuilt by
    ''' getFilterCollection.
    ''' </summary>
    Private Sub init()
        Try
            Dim dt As DataTable = getFilterEnc(Me._iFILTERID)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item(1)) Then Me._iTEMPLATEID = dt.Rows(0).Item(1)
                Me._sFILTERSELECTION = dt.Rows(0).Item("FILTER_SELECTION").ToString.Trim
                Me._sFILTERDESCRIPTION = dt.Rows(0).Item(4).ToString.Trim
                Me._objFILTERCOLLECTION = CLS_TEMPLATEFILTERS.getFilterCollection(Me._iFILTERID)
            Else
                ' No header row for the id: TEMPLATEID, texts and the collection stay at their
                ' defaults, so a later save fails the required-field checks.
                MessageBox.Show("FiltroID no existe en el eBook.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al hacer el Inicio de la clase Filtros " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure shows its own message and returns False. A
    ''' zero-length FILTERCOLLECTION passes, since only Nothing is rejected; an exception also
    ''' yields False.
    ''' </summary>
    Private Function checkRequiredFields() As Boolean
        Try
            'debe checkear si tiene todos los requeridos de la clase
            If Me._iTEMPLATEID <= 0 Then
                MessageBox.Show("Debe indicar la Plantilla ID")
                Return False
            End If

            If Me._sFILTERSELECTION.Trim = String.Empty Then
                MessageBox.Show("Debe indicar el texto de la query!")
                Return False
            End If

            If Me._sFILTERDESCRIPTION.Trim = String.Empty Then
                MessageBox.Show("Debe indicar la Descripción de la query!")
                Return False
            End If

            If Me._objFILTERCOLLECTION Is Nothing Then
                MessageBox.Show("Debe indicar la colección de condiciones del filtro!")
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Error al intentar checkar el seteo de los requeridos de la clase " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Passes bookName_ to CLS_INTERNALBOOKSTRUCT.checkBookStruct; the connection string is
    ''' compared without trimming here, so one made of spaces passes this check.
    ''' </summary>
    Public Sub checkBookStruct()
        Dim oClsInternalStruct As New CLS_INTERNALBOOKSTRUCT
        Try
            'debe checkear si existe la Internal Books Template y los template filters
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then
                Dim sSQLbookName As String = CLS_TEMPLATEFILTERS.bookName_
                CLS_INTERNALBOOKSTRUCT.checkBookStruct(sSQLbookName)
            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.", "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al intentar checkear la estructura de la clase " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the SQL that CLS_INTERNALBOOKSTRUCT.getInternalBookPrimaryKeySQL builds for bookName_
    ''' and returns the scalar result; with no config or on any error it returns 0.
    ''' </summary>
    Public Shared Function getInternalBookId() As Integer
        Dim templFiltID As Integer
        Dim _oEx As Exception
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then
                Dim sSQLbookName As String = CLS_TEMPLATEFILTERS.bookName_

                'busco la llave primaria en base al nombre del sql
                templFiltID = SqlHelper.ExecuteScalar(CLS_INTERNALBOOKSTRUCT.getInternalBookPrimaryKeySQL(sSQLbookName), [GLOBAL].CONFIG.CONN_STRING_BOOK)
            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.", "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch _oEx
            MessageBox.Show("Error al intentar Obtener el identificador del Engranaje " & _oEx.TargetSite.Name & vbNewLine & _oEx.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return templFiltID
    End Function

    ''' <summary>
    ''' Returns column 0 of the first row of the getInternalBookEncTable query, or an empty string
    ''' when there is no config, no table, no row or an error. getFilterEnc, getAllFilters and init
    ''' depend on it.
    ''' </summary>
    Shared Function getEncTableName() As String
        Dim nombreTable As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then
                Dim sSQLbookName As String = CLS_TEMPLATEFILTERS.bookName_
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(CLS_INTERNALBOOKSTRUCT.getInternalBookEncTable(sSQLbookName), [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        nombreTable = dt.Rows(0).Item(0).ToString.Trim
                    Else
                        nombreTable = String.Empty
                    End If
                End If

            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.", "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al intentar capturar el nombre de la Table del ENC " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return nombreTable
    End Function

    ''' <summary>
    ''' Same lookup pattern as getEncTableName but reads column 1 of the first row of the
    ''' getInternalBookDetTable query; an empty result makes getFilterDetail stop with a message.
    ''' </summary>
    Shared Function getDetTableName() As String
        Dim nombreTable As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then
                Dim sSQLbookName As String = CLS_TEMPLATEFILTERS.bookName_
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(CLS_INTERNALBOOKSTRUCT.getInternalBookDetTable(sSQLbookName), [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        nombreTable = dt.Rows(0).Item(1).ToString.Trim
                    Else
                        nombreTable = String.Empty
                    End If
                End If

            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.", "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al intentar capturar el nombre de la Table del DET " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return nombreTable
    End Function

    ''' <summary>
    ''' Returns every header row sorted by the fourth column, descending; Nothing when the table
    ''' name cannot be found, the config is missing or the query fails.
    ''' </summary>
    Shared Function getAllFilters() As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                Dim nombreTable As String = CLS_TEMPLATEFILTERS.getEncTableName

                If Not nombreTable Is Nothing AndAlso nombreTable.Trim <> String.Empty Then
                    dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & nombreTable & " ORDER BY 4 DESC", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                Else
                    MessageBox.Show("Imposible obtener el Nombre de la tabla de los filtros.")
                End If
            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar todos los Filtros " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt
    End Function

    Shared Function getAllFilters(ByVal template_id As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                Dim nombreTable As String = CLS_TEMPLATEFILTERS.getEncTableName

                If Not nombreTable Is Nothing AndAlso nombreTable.Trim <> String.Empty Then
                    ' The id is matched against both FILTER_ID and TEMPLATE_ID, so passing 5
                    ' returns filter 5 together with every filter whose template is 5.
                    dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & nombreTable & " WHERE (FILTER_ID = " & template_id & " OR TEMPLATE_ID = " & template_id & ") ORDER BY 4 DESC", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                Else
                    MessageBox.Show("Imposible obtener el Nombre de la tabla de los filtros.")
                End If
            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar todos los Filtros " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Sends the stored procedure once for the header table and once for the detail table, each
    ''' with num_doc as last argument, and returns what ExecuteNonQuery reports. Any path that does
    ''' not reach that call returns 0.
    ''' </summary>
    Shared Function deletelogic(ByVal num_doc As Integer) As Integer
        Dim afectados As Integer
        'La funcion utilizada es básicamente un upadate que cambia el campo de delete 
        ' de False a True, NO eliminando EL PARRAFO en la table, sino invalidando.
        'Utilizado en la conocsulta de Filtro
        Dim sql As String
        Dim nombreTable As String = String.Empty
        Dim llave_primaria As String = String.Empty
        Dim dato_insert_logico As String = String.Empty
        Dim dt As DataTable
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                sql = ""
                dt = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                ' Same table lookup as insert: column 0 is nombreTable, column 1 llave_primaria,
                ' and both must be non-blank.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    nombreTable = dt.Rows(0).Item(0).ToString.Trim
                    llave_primaria = dt.Rows(0).Item(1).ToString.Trim
                    If Not [GLOBAL].gUsuario Is Nothing AndAlso [GLOBAL].gUsuario.Login.Trim <> String.Empty Then dato_insert_logico = [GLOBAL].gUsuario.Login
                    If nombreTable.Trim <> String.Empty AndAlso llave_primaria.Trim <> String.Empty Then
                        ' The header call carries the current login; the detail call sends an
                        ' empty string in that position. Both share one batch wrapped in NOCOUNT.
                        sql = "SET DATEFORMAT DMY EXEC [INSERT_LOGICO_EBOOK] '" & nombreTable & "',-1,-1,'" & Funciones.sqlEscape(dato_insert_logico) & "',1,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,0,NULL,'','',NULL," & num_doc & " ;EXEC [INSERT_LOGICO_EBOOK] '" & llave_primaria & "',-1,-1,'',1,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,0,NULL,'','',NULL," & num_doc & " ;"
                        sql = "SET NOCOUNT ON;" & sql & "SET NOCOUNT OFF;"

                        Return SqlHelper.ExecuteNonQuery(sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    Else
                        MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                    End If
                Else
                    MessageBox.Show("Error Genericos de eBook no han sido cargados.")
                End If
            Else
                MessageBox.Show("debe existir una instancia del objeto GLOBAL.CONFIG y el valor de la CadenaConexion del eBook debe ser valido.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar la query  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return afectados
    End Function

    ''' <summary>
    ''' No config or table-name check is made here; an empty table name produces a failing query
    ''' whose exception is caught, so the result is Nothing.
    ''' </summary>
    Shared Function getFilterEnc(ByVal filter_id As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim nombreTable As String
        Try
            nombreTable = CLS_TEMPLATEFILTERS.getEncTableName
            dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & nombreTable & " WHERE FILTER_ID = " & filter_id, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error al getFilterEnc  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns Nothing after a message when the detail table name is blank, or after an error;
    ''' otherwise all detail rows of the filter.
    ''' </summary>
    Shared Function getFilterDetail(ByVal filter_id As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim nombreTable As String
        Try
            nombreTable = CLS_TEMPLATEFILTERS.getDetTableName
            If nombreTable.Trim = String.Empty Then
                MessageBox.Show("Error Genericos de eBook no han sido cargados.", "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            dt = SqlHelper.ExecuteDatatable("SELECT * FROM " & nombreTable & " WHERE FILTER_ID = " & filter_id, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error al getFilterDetail  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Rebuilds one CTRL_FILTRO per detail row, in the row order getFilterDetail returns. The
    ''' result is a zero-length array when there are no rows or no table, and Nothing if an
    ''' exception is caught.
    ''' </summary>
    Shared Function getFilterCollection(ByVal filter_id As Integer) As CTRL_FILTRO()
        ' Starts at length 0 so the ReDim below can grow it one slot per row.
        Dim ctrlFiltroCol() As CTRL_FILTRO = New CTRL_FILTRO(-1) {}
        Dim ctrlFiltro As CTRL_FILTRO

        Dim _oPnl As Panel = Nothing
        Dim _iSecuencia As Integer = 0

        Try
            Dim dt As DataTable = getFilterDetail(filter_id)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim _oRow As DataRow
                    For Each _oRow In dt.Rows
                        ' ReDim to the current Length raises the upper bound by one: a length-2
                        ' array becomes length 3 and the new control goes into index 2.
                        ReDim Preserve ctrlFiltroCol(ctrlFiltroCol.Length)
                        ' Controls are created with a Nothing panel and a sequence of 0, 1, 2...
                        ' matching each row's position in the table.
                        ctrlFiltroCol(ctrlFiltroCol.Length - 1) = New CTRL_FILTRO(_oPnl, _oRow("NOM_CAMPO").ToString.Trim, _oRow("DESC_CAMPO").ToString.Trim, _
                                            _oRow("OPERADOR").ToString.Trim, _oRow("TIPO_CAMPO").ToString.Trim, 0, _iSecuencia)
                        ctrlFiltro = ctrlFiltroCol(ctrlFiltroCol.Length - 1)

                        'setear el valor del objeto ctrlFiltro
                        ctrlFiltro.cboConcatena.SelectedIndex = ctrlFiltro.cboConcatena.FindString(_oRow("CONCATENA").ToString.Trim)
                        ' The concatenator above is restored with FindString, which selects the
                        ' first item starting with the stored text, or -1 (no selection) when none
                        ' does.
                        ctrlFiltro.cboOperador.SelectedValue = _oRow("OPERADOR").ToString.Trim
                        ctrlFiltro.OPERATOR = _oRow("OPERADOR").ToString.Trim

                        If _oRow("TIPO_CAMPO").ToString.Trim.ToUpper = "DATETIME" Then
                            If Not IsDBNull(_oRow("VALOR").ToString.Trim) Then
                                ' For DATETIME rows the picker is set only when the stored text
                                ' parses as a date; otherwise it keeps its initial value. Other
                                ' types copy the text as stored.
                                If IsDate(_oRow("VALOR").ToString.Trim) Then
                                    ctrlFiltro.dtpFiltro.Value = CDate(_oRow("VALOR").ToString.Trim)
                                End If
                            End If
                        Else
                            ctrlFiltro.txtFiltro.Text = _oRow("VALOR").ToString.Trim
                        End If

                        ' A null PREGUNTAR leaves the check box as created; otherwise the stored
                        ' value is converted to Boolean, so any nonzero number checks it.
                        If Not IsDBNull(_oRow("PREGUNTAR")) Then ctrlFiltro.prilazaPreguntar.Checked = CType(_oRow("PREGUNTAR"), Boolean)

                        ' Each rebuilt control shows its close button and its ask check box.
                        ctrlFiltro.DisplayBotonCerrar = True
                        ctrlFiltro.DisplaychkPreguntar = True

                        ctrlFiltro = Nothing
                        _iSecuencia += 1

                    Next
                End If
            End If

            Return ctrlFiltroCol
        Catch ex As Exception
            MessageBox.Show("Error al getFilterCollection  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Builds a WHERE-style filter string for a stored filter, prompting for every condition whose
    ''' PREGUNTAR is 1. It returns an empty string when the dialog is not confirmed, and Nothing
    ''' when the header or detail rows are missing or an exception is caught.
    ''' </summary>
    Shared Function getTemplateFilterString(ByVal filter_Id As Integer) As String
        Dim arrParams As New ArrayList
        Dim filterCadena As String = String.Empty
        Dim Filtrocadena As String = String.Empty
        Try
            Dim dtFilterDet = getFilterDetail(filter_Id)
            Dim dtFilterEnc = getFilterEnc(filter_Id)

            If Not dtFilterEnc Is Nothing Then
                If dtFilterEnc.Rows.Count > 0 AndAlso Not dtFilterDet Is Nothing AndAlso dtFilterDet.Rows.Count > 0 Then
                    ' The rows returned by this Select decide whether the prompt dialog is used at
                    ' all, and their count sizes it.
                    Dim aRows() As DataRow = dtFilterDet.Select("SECUENCIA", String.Empty, System.Data.DataViewRowState.CurrentRows)
                    If aRows.Length > 0 Then
                        Dim fImp As frmInputTemplateFilters = New frmInputTemplateFilters
                        Dim filterCount = dtFilterDet.Rows.Count - 1
                        Dim oDrFil As DataRow
                        Dim height As Integer
                        For i = 0 To filterCount
                            ' Only rows with PREGUNTAR equal to 1 get an input control on the
                            ' dialog's StaPan; the others keep their stored VALOR.
                            If Not IsDBNull(dtFilterDet.Rows(i).Item("PREGUNTAR")) AndAlso dtFilterDet.Rows(i).Item("PREGUNTAR") = 1 Then
                                oDrFil = dtFilterDet.Rows(i)
                                Dim ctrlSelFiltro As New CTRL_SELFILTRO(fImp.StaPan, oDrFil("NOMBRE_FILTRO").ToString.Trim, oDrFil("DESC_CAMPO").ToString.Trim,
                                                   oDrFil("OPERADOR").ToString.Trim, oDrFil("TIPO_CAMPO").ToString.Trim, String.Empty,
                                                   oDrFil("NOM_CAMPO").ToString.Trim, fImp.StaBar)
                                ctrlSelFiltro.addControl()
                                height = ctrlSelFiltro.Height
                            End If
                        Next
                        ' Height is the selected row count times the height of the last added
                        ' control, plus 200: 3 rows with 30-pixel controls give 290. With no asked
                        ' row, height stays 0 and the dialog is 200 high.
                        fImp.Size = New Size(fImp.Size.Width, aRows.Length * height + 200)
                        fImp.ShowDialog()
                        ' Cancel or any non-OK result returns an empty string before any entered
                        ' value is read.
                        If fImp.DialogResult <> Windows.Forms.DialogResult.OK Then Return String.Empty
                        ' When the header PREGUNTAR is true, the stored FILTER_SELECTION serves as
                        ' a template and each control's nomFiltro text is replaced in it by the
                        ' entered value.
                        If Not IsDBNull(dtFilterEnc.Rows(0).Item("PREGUNTAR")) AndAlso CType(dtFilterEnc.Rows(0).Item("PREGUNTAR"), Boolean) Then
                            filterCadena = dtFilterEnc.Rows(0).Item("FILTER_SELECTION").ToString.Trim
                            Dim ctrlSel As CTRL_SELFILTRO
                            For Each ctrlSel In fImp.StaPan.Controls
                                Select Case ctrlSel.tipoCampo.Trim.ToUpper
                                    Case "NUMERO", "ENTERO"
                                        ' Numeric values are quoted, and wrapped in parentheses
                                        ' when Compara is "in": placeholder @ID with value 7
                                        ' becomes '7', or ('7') for in. Replace substitutes every
                                        ' occurrence of the placeholder.
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, IIf(ctrlSel.Compara = "in", "('" & ctrlSel.txtFiltro.Text.Trim & "')", "'" & ctrlSel.txtFiltro.Text.Trim & "'"))
                                        Continue For
                                    Case "DATETIME"
                                        ' Dates are inserted as quoted short-date text in the
                                        ' current culture's format.
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, "'" & ctrlSel.dtpFiltro.Value.ToShortDateString & "'")
                                    Case Else
                                        ' Other types are inserted raw, without quotes, so the
                                        ' entered text must itself be valid in the query.
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, ctrlSel.txtFiltro.Text.Trim)

                                End Select
                            Next
                            Return filterCadena
                        Else
                            Dim oDetRow As DataRow
                            Dim cntrFil As CTRL_SELFILTRO = Nothing
                            ' Otherwise the filter is assembled row by row: asked rows take the
                            ' value typed into their matching control, the rest take their stored
                            ' VALOR, and both go through getFilterVariables.
                            For Each oDetRow In dtFilterDet.Rows
                                If Not IsDBNull(oDetRow.Item("PREGUNTAR")) AndAlso oDetRow.Item("PREGUNTAR") = 1 Then
                                    ' The control matched for the previous asked row is disposed
                                    ' before the next lookup.
                                    If Not cntrFil Is Nothing Then
                                        cntrFil.Dispose()
                                        cntrFil = Nothing
                                    End If
                                    Dim ctr As CTRL_SELFILTRO
                                    For Each ctr In fImp.StaPan.Controls
                                        ' Controls are matched to rows by comparing nomFiltro with
                                        ' NOMBRE_FILTRO, trimmed and upper-cased; a row with no
                                        ' matching control adds nothing.
                                        If ctr.nomFiltro.Trim.ToUpper = oDetRow.Item("NOMBRE_FILTRO").ToString.Trim.ToUpper Then
                                            cntrFil = ctr
                                            Exit For
                                        End If
                                    Next

                                    If Not cntrFil Is Nothing Then
                                        Filtrocadena = getFilterVariables(oDetRow.Item("TIPO_CAMPO").ToString.Trim, oDetRow.Item("NOM_CAMPO").ToString.Trim, oDetRow.Item("OPERADOR").ToString.Trim, IIf(cntrFil.tipoCampo.Trim.ToUpper = "DATETIME", cntrFil.dtpFiltro.Value.ToShortDateString, cntrFil.txtFiltro.Text.Trim))
                                        ' The first non-empty fragment is used alone; each later
                                        ' one is prefixed by " OR " when its own row's CONCATENA
                                        ' is OR and by " AND " otherwise. Fragments A ='1' then B
                                        ' ='2' with CONCATENA OR give "A ='1' OR B ='2'".
                                        If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                                    End If

                                Else
                                    Filtrocadena = getFilterVariables(oDetRow.Item("TIPO_CAMPO").ToString.Trim, oDetRow.Item("NOM_CAMPO").ToString.Trim, oDetRow.Item("OPERADOR").ToString.Trim, oDetRow.Item("VALOR").ToString.Trim)
                                    If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                                End If
                            Next
                            Return filterCadena
                        End If
                    ElseIf Not IsDBNull(dtFilterEnc.Rows(0).Item("PREGUNTAR")) AndAlso CType(dtFilterEnc.Rows(0).Item("PREGUNTAR"), Boolean) Then
                        ' With no rows from the SECUENCIA select and the header PREGUNTAR true,
                        ' the stored FILTER_SELECTION is returned unchanged, with no prompt.
                        Return dtFilterEnc.Rows(0).Item("FILTER_SELECTION").ToString.Trim
                    Else
                        Dim oDetRow As DataRow
                        ' Otherwise every detail row contributes its stored VALOR, joined with the
                        ' same AND/OR rule, and no dialog is shown.
                        For Each oDetRow In dtFilterDet.Rows
                            Filtrocadena = getFilterVariables(oDetRow("TIPO_CAMPO").ToString.Trim, oDetRow("NOM_CAMPO").ToString.Trim, _
                                                        oDetRow("OPERADOR").ToString.Trim, oDetRow("VALOR").ToString.Trim)
                            If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                        Next
                        Return filterCadena
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al getTemplateFilterString  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Same flow as the single-argument overload, but arrParams supplies values by position before
    ''' prompting; missing rows and caught errors return an empty string here instead of Nothing.
    ''' </summary>
    Shared Function getTemplateFilterString(ByVal filter_Id As Integer, ByVal arrParams As ArrayList) As String
        Dim filterCadena As String = String.Empty
        Dim Filtrocadena As String = String.Empty
        getTemplateFilterString = String.Empty
        Try
            Dim dtFilterDet = getFilterDetail(filter_Id)
            Dim dtFilterEnc = getFilterEnc(filter_Id)

            If Not dtFilterEnc Is Nothing Then
                If dtFilterEnc.Rows.Count > 0 AndAlso Not dtFilterDet Is Nothing AndAlso dtFilterDet.Rows.Count > 0 Then
                    Dim aRows() As DataRow
                    ' Parameter i fills the i-th selected row's VALOR and clears its PREGUNTAR, so
                    ' that row is no longer prompted. Extra parameters are ignored and Nothing
                    ' entries leave their row as stored: three rows with {"10", Nothing} change
                    ' only the first row, to 10. Changes stay in the in-memory table.
                    If Not arrParams Is Nothing AndAlso arrParams.Count > 0 Then
                        aRows = dtFilterDet.Select("SECUENCIA", String.Empty, System.Data.DataViewRowState.CurrentRows)
                        If aRows.Length > 0 Then
                            For i = 0 To aRows.Length - 1
                                If i <= arrParams.Count - 1 Then
                                    If Not arrParams(i) Is Nothing Then
                                        aRows(i).Item("VALOR") = arrParams(i).ToString.Trim
                                        aRows(i).Item("PREGUNTAR") = 0
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The rows are selected again after the overrides and gate the dialog as in
                    ' the other overload.
                    aRows = dtFilterDet.Select("SECUENCIA", String.Empty, System.Data.DataViewRowState.CurrentRows)
                    If aRows.Length > 0 Then
                        Dim fImp As frmInputTemplateFilters = New frmInputTemplateFilters
                        Dim filterCount = dtFilterDet.Rows.Count - 1
                        Dim oDrFil As DataRow
                        Dim height As Integer
                        For i = 0 To filterCount
                            ' Rows overridden above now have PREGUNTAR 0, so only the remaining
                            ' asked rows get an input control.
                            If Not IsDBNull(dtFilterDet.Rows(i).Item("PREGUNTAR")) AndAlso dtFilterDet.Rows(i).Item("PREGUNTAR") = 1 Then
                                oDrFil = dtFilterDet.Rows(i)
                                Dim ctrlSelFiltro As New CTRL_SELFILTRO(fImp.StaPan, oDrFil("NOMBRE_FILTRO").ToString.Trim, oDrFil("DESC_CAMPO").ToString.Trim,
                                                   oDrFil("OPERADOR").ToString.Trim, oDrFil("TIPO_CAMPO").ToString.Trim, String.Empty,
                                                   oDrFil("NOM_CAMPO").ToString.Trim, fImp.StaBar)
                                ctrlSelFiltro.addControl()
                                height = ctrlSelFiltro.Height
                            End If
                        Next
                        ' Sized as in the other overload: selected rows times the last control's
                        ' height, plus 200.
                        fImp.Size = New Size(fImp.Size.Width, aRows.Length * height + 200)
                        fImp.ShowDialog()
                        If fImp.DialogResult <> Windows.Forms.DialogResult.OK Then Return String.Empty
                        ' Template mode: the header's FILTER_SELECTION placeholders are replaced
                        ' by the entered values with the same quoting rules as the other overload.
                        If Not IsDBNull(dtFilterEnc.Rows(0).Item("PREGUNTAR")) AndAlso CType(dtFilterEnc.Rows(0).Item("PREGUNTAR"), Boolean) Then
                            filterCadena = dtFilterEnc.Rows(0).Item("FILTER_SELECTION").ToString.Trim
                            Dim ctrlSel As CTRL_SELFILTRO
                            For Each ctrlSel In fImp.StaPan.Controls
                                Select Case ctrlSel.tipoCampo.Trim.ToUpper
                                    Case "NUMERO", "ENTERO"
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, IIf(ctrlSel.Compara = "in", "('" & ctrlSel.txtFiltro.Text.Trim & "')", "'" & ctrlSel.txtFiltro.Text.Trim & "'"))
                                        Continue For
                                    Case "DATETIME"
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, "'" & ctrlSel.dtpFiltro.Value.ToShortDateString & "'")
                                    Case Else
                                        filterCadena = Replace(filterCadena, ctrlSel.nomFiltro, ctrlSel.txtFiltro.Text.Trim)

                                End Select
                            Next
                            Return filterCadena
                        Else
                            Dim oDetRow As DataRow
                            Dim cntrFil As CTRL_SELFILTRO = Nothing
                            ' Row-by-row mode: overridden rows contribute the VALOR taken from
                            ' arrParams, asked rows the value typed into their control.
                            For Each oDetRow In dtFilterDet.Rows
                                If Not IsDBNull(oDetRow.Item("PREGUNTAR")) AndAlso oDetRow.Item("PREGUNTAR") = 1 Then
                                    If Not cntrFil Is Nothing Then
                                        cntrFil.Dispose()
                                        cntrFil = Nothing
                                    End If
                                    Dim ctr As CTRL_SELFILTRO
                                    For Each ctr In fImp.StaPan.Controls
                                        If ctr.nomFiltro.Trim.ToUpper = oDetRow.Item("NOMBRE_FILTRO").ToString.Trim.ToUpper Then
                                            cntrFil = ctr
                                            Exit For
                                        End If
                                    Next

                                    If Not cntrFil Is Nothing Then
                                        Filtrocadena = getFilterVariables(oDetRow.Item("TIPO_CAMPO").ToString.Trim, oDetRow.Item("NOM_CAMPO").ToString.Trim, oDetRow.Item("OPERADOR").ToString.Trim, IIf(cntrFil.tipoCampo.Trim.ToUpper = "DATETIME", cntrFil.dtpFiltro.Value.ToShortDateString, cntrFil.txtFiltro.Text.Trim))
                                        If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                                    End If

                                Else
                                    Filtrocadena = getFilterVariables(oDetRow.Item("TIPO_CAMPO").ToString.Trim, oDetRow.Item("NOM_CAMPO").ToString.Trim, oDetRow.Item("OPERADOR").ToString.Trim, oDetRow.Item("VALOR").ToString.Trim)
                                    If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                                End If
                            Next
                            Return filterCadena
                        End If
                    ElseIf Not IsDBNull(dtFilterEnc.Rows(0).Item("PREGUNTAR")) AndAlso CType(dtFilterEnc.Rows(0).Item("PREGUNTAR"), Boolean) Then
                        ' No selected rows and header PREGUNTAR true: the stored selection text is
                        ' returned as is.
                        Return dtFilterEnc.Rows(0).Item("FILTER_SELECTION").ToString.Trim
                    Else
                        Dim oDetRow As DataRow
                        ' Every row uses its stored or overridden VALOR joined by AND/OR, with no
                        ' dialog.
                        For Each oDetRow In dtFilterDet.Rows
                            Filtrocadena = getFilterVariables(oDetRow("TIPO_CAMPO").ToString.Trim, oDetRow("NOM_CAMPO").ToString.Trim, _
                                                        oDetRow("OPERADOR").ToString.Trim, oDetRow("VALOR").ToString.Trim)
                            If Filtrocadena.Trim <> String.Empty Then filterCadena &= IIf(filterCadena.Trim = String.Empty, Filtrocadena, IIf(oDetRow.Item("CONCATENA").ToString.Trim.ToUpper = "OR", " OR ", " AND ") & Filtrocadena)
                        Next
                        Return filterCadena
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al getTemplateFilterString  " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Turns one condition into "field operator value" text; returns an empty string when any of
    ''' the four inputs is blank, when a DATETIME value does not parse, or on error.
    ''' </summary>
    Private Shared Function getFilterVariables(ByVal tipoCampo As String, ByVal nomCampo As String, ByVal operador As String, ByVal valorFil As String) As String

        Dim _strFilter As String = String.Empty
        getFilterVariables = String.Empty

        Try
            If tipoCampo.Trim <> String.Empty AndAlso nomCampo.Trim <> String.Empty AndAlso operador.Trim <> String.Empty AndAlso valorFil.Trim <> String.Empty Then
                Select Case tipoCampo.ToString.Trim.ToUpper
                        Case "NUMERO", "ENTERO"
                            ' Numeric types quote the value: field A, operator >=, value 5 gives
                            ' "A >='5'"; with operator "in" (exact lower case) and value 1,2 it
                            ' gives "A in ('1,2')".
                            _strFilter &= nomCampo.ToString.Trim & " " & IIf(operador.ToString.Trim = "in", "in ('", operador.ToString.Trim & "'") & valorFil.ToString.Trim & IIf(operador.ToString.Trim = "in", "')", "'")
                        Case "DATETIME"
                            If IsDate(valorFil.Trim) Then
                                ' Dates are quoted only after IsDate accepts them; otherwise
                                ' nothing is added and the condition is dropped by the caller.
                                _strFilter &= nomCampo.ToString.Trim & " " & operador.ToString.Trim & " '" & valorFil.ToString.Trim & "'"
                            End If
                        Case Else
                            ' Any other type is written without quotes, so operator LIKE with
                            ' value 'X%' gives "A LIKE 'X%'" only because the quotes are part of
                            ' the value.
                            _strFilter &= nomCampo.ToString.Trim & " " & operador.ToString.Trim & " " & valorFil.ToString.Trim
                    End Select
            End If
            Return _strFilter

        Catch ex As Exception
            MessageBox.Show("Error al Capturar los Valores de las Variables Para Relacionar " & ex.TargetSite.Name & vbNewLine & ex.Message, "E-BOOK", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
End Namespace
