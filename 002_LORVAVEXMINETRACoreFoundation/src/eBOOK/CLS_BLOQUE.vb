Imports System.Data.SqlClient
Imports System.Globalization
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
    ''' <summary>
    ''' Holds one book record in private fields and loads it from A968RPS by key through
    ''' GetDatosBloque, keeping a copy of the loaded row in mDtBloque. TAB_ENC, TAB_DET,
    ''' es_AreaTrabajo, es_Virtual, GetDescVistas and GetTemplateAndFixedFields read that copied row
    ''' rather than the property fields, so they report "not loaded" until GetDatosBloque has found
    ''' a row. Errors go to message boxes rather than exceptions. Callers therefore get Nothing, 0
    ''' or -1 back and must check for it. The attribute passes False, so using the class raises a
    ''' compiler warning, not an error.
    ''' </summary>
    <Obsolete("You MUST not use this routine any more. Use minetra_logic.eBook.cls_book instead.", False)>
    Public Class CLS_BLOQUE
        ''' <summary>
        ''' Eleven column names, in the same order as the columns that sqlCamposENC selects. The
        ''' array is public and writable, so any caller can change its entries for every later
        ''' reader of this instance.
        ''' </summary>
        Public EncFixedFields() As String = {"NUMBER", "CVE_BLOQ", "TARGET",
                                             "PARENTTARGET", "PARENTNAME",
                                             "TIPO_SEC", "LEVEL", "MANDATORY", "REPETIBLE",
                                             "PRIORIDAD", "COMMENT"}
        ''' <summary>
        ''' Nine entries; index 0 and index 8 are empty strings, so code that walks this array by
        ''' position gets a blank name at both ends.
        ''' </summary>
        Public DetFixedFields() As String = {"", "CVE_BLOQ", "NUMBER",
                                             "TARGET", "PARENTTARGET", "PARENTNAME",
                                             "TIPO_SEC", "MANDATORY",
                                             ""}

        ''' <summary>
        ''' Zero means no book key. GetDatosBloque, delete and deleteLogico do nothing while it is
        ''' 0, and sqlCamposENC and sqlCamposDET leave out the "C&lt;key&gt;" alias.
        ''' </summary>
        Private mCveBloq As Integer = 0
        ''' <summary>
        ''' Filled from the RELATED_FILE column by GetDatosBloque, which stores an empty string when
        ''' that column is DBNull. insert does not write this field; it writes mFolder into
        ''' ARCHIVO_REL instead.
        ''' </summary>
        Public Property RELATED_FILE() As String
            Get
                Return mRelatedFile
            End Get
            Set(value As String)
                mRelatedFile = value
            End Set
        End Property
        ''' <summary>
        ''' Recomputed on each read by GetBookType from the current EXCEL, INTERNO, AREATRABAJO,
        ''' BOOKVIRTUAL and BLQXMES values, so it follows any setter change at once.
        ''' </summary>
        Public ReadOnly Property BookType() As String 'read-only
            Get
                Return Me.GetBookType()
            End Get
        End Property
        Public Property CVE_BLOQ() As Integer
            Get
                Return mCveBloq
            End Get
            Set(ByVal value As Integer)
                mCveBloq = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the table instance this object holds, not a copy, so changes made by the caller
        ''' show up in TAB_ENC, TAB_DET and the es_ properties. It is Nothing until GetDatosBloque
        ''' has run with a key above 0. After a lookup that finds nothing, it is an empty table
        ''' named "SP".
        ''' </summary>
        Public ReadOnly Property getdtBloque() As DataTable
            Get
                Return mDtBloque
            End Get

        End Property
        ''' <summary>
        ''' Reads TAB_ENC from the first loaded row, trimmed. When nothing is loaded, it shows a
        ''' modal message box from inside the getter and returns an empty string. refreshWorkSpace
        ''' reads it many times, but only after es_AreaTrabajo has confirmed that a row exists.
        ''' </summary>
        Public ReadOnly Property TAB_ENC() As String 'read only
            Get
                If mDtBloque IsNot Nothing AndAlso mDtBloque.Rows.Count > 0 Then
                    Return mDtBloque.Rows(0).Item("TAB_ENC").ToString.Trim
                Else
                    MessageBox.Show("No se encuentra el libro", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return String.Empty
                End If

            End Get
        End Property
        ''' <summary>
        ''' Same pattern as TAB_ENC, for the TAB_DET column. It returns an empty string and shows a
        ''' modal message when no row is loaded.
        ''' </summary>
        Public ReadOnly Property TAB_DET() As String 'read only
            Get
                If mDtBloque IsNot Nothing AndAlso mDtBloque.Rows.Count > 0 Then
                    Return mDtBloque.Rows(0).Item("TAB_DET").ToString.Trim
                Else
                    MessageBox.Show("No se encuentra el libro", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return String.Empty
                End If

            End Get
        End Property
        Public Property DES_BLOQ() As String
            Get
                Return mDesBloq
            End Get
            Set(ByVal value As String)
                ' Keeps at most the first 50 characters; a 60-character description is stored as
                ' its first 50. GetDatosBloque assigns mDesBloq directly and so bypasses this
                ' limit.
                mDesBloq = Mid(value, 1, 50)
            End Set
        End Property
        ''' <summary>
        ''' insert refuses to write unless this is above 0. getDetailDescription and GetDescVistas
        ''' use it as their lookup key. GetTemplateAndFixedFields instead reads CVE_DOC from the
        ''' loaded row, so setting this property does not change which template fields that method
        ''' returns.
        ''' </summary>
        Public Property CVE_DOC() As Integer
            Get
                Return mCveDoc
            End Get
            Set(ByVal value As Integer)
                mCveDoc = value
            End Set
        End Property
        Public Property FHA_CREA() As System.DateTime
            Get
                Return mFhaCrea
            End Get
            Set(ByVal value As System.DateTime)
                mFhaCrea = value
            End Set
        End Property
        Public Property FHA_CIERR() As System.DateTime
            Get
                Return mFhaCierr
            End Get
            Set(ByVal value As System.DateTime)
                mFhaCierr = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to 1. GetDatosBloque fills it from the column FOL_INI, and insert writes it to
        ''' the column FOL_INIT.
        ''' </summary>
        Public Property FOL_INIT() As Integer
            Get
                Return mFolInit
            End Get
            Set(ByVal value As Integer)
                mFolInit = value
            End Set
        End Property
        Public Property FOL_ACT() As Integer
            Get
                Return mFolAct
            End Get
            Set(ByVal value As Integer)
                mFolAct = value
            End Set
        End Property
        ''' <summary>
        ''' The backing field is a Char, so with late conversion only the first character of the
        ''' assigned string is kept: assigning "AB" stores 'A', and the getter returns "A".
        ''' </summary>
        Public Property ESTATUS() As String
            Get
                Return mEstatus
            End Get
            Set(ByVal value As String)
                mEstatus = value
            End Set
        End Property
        ''' <summary>
        ''' The constructor seeds this with gUsuario.Login, so gUsuario must already be set when any
        ''' CLS_BLOQUE is created. insert writes this value to the column ULT_PAS.
        ''' </summary>
        Public Property ULT_PASW() As String
            Get
                Return mUltPasw
            End Get
            Set(ByVal value As String)
                mUltPasw = value
            End Set
        End Property
        Public Property ULT_ACC() As System.DateTime
            Get
                Return mUltAcc
            End Get
            Set(ByVal value As System.DateTime)
                mUltAcc = value
            End Set
        End Property
        Public Property REPORTE() As String
            Get
                Return mReporte
            End Get
            Set(ByVal value As String)
                mReporte = value
            End Set
        End Property
        Public Property PUESTO() As Integer
            Get
                Return mPuesto
            End Get
            Set(ByVal value As Integer)
                mPuesto = value
            End Set
        End Property
        ''' <summary>
        ''' "Ninguna" is the default. GetBookType treats any other value, including an empty string,
        ''' as a monthly book, and that result overrides every other flag.
        ''' </summary>
        Public Property BLQXMES() As String
            Get
                Return mBlqXMes
            End Get
            Set(ByVal value As String)
                mBlqXMes = value
            End Set
        End Property
        Public Property REPBLQ() As String
            Get
                Return mRepBlq
            End Get
            Set(ByVal value As String)
                mRepBlq = value
            End Set
        End Property
        Public Property PROOPC() As String
            Get
                Return mProOpc
            End Get
            Set(ByVal value As String)
                mProOpc = value
            End Set
        End Property
        Public Property PAROPC() As String
            Get
                Return mParOpc
            End Get
            Set(ByVal value As String)
                mParOpc = value
            End Set
        End Property
        Public Property PROOBG() As String
            Get
                Return mProObg
            End Get
            Set(ByVal value As String)
                mProObg = value
            End Set
        End Property
        Public Property PAROBG() As String
            Get
                Return mParObg
            End Get
            Set(ByVal value As String)
                mParObg = value
            End Set
        End Property
        ''' <summary>
        ''' Only the value 1 counts as virtual, both in GetBookType and in es_Virtual; 2 or -1 are
        ''' treated the same as 0.
        ''' </summary>
        Public Property BOOKVIRTUAL() As Integer
            Get
                Return mBookVirtual
            End Get
            Set(ByVal value As Integer)
                mBookVirtual = value
            End Set
        End Property
        Public Property AREATRABAJO() As Boolean
            Get
                Return mAreaTrabajo
            End Get
            Set(ByVal value As Boolean)
                mAreaTrabajo = value
            End Set
        End Property
        Public Property INTERNO() As Boolean
            Get
                Return mInterno
            End Get
            Set(ByVal value As Boolean)
                mInterno = value
            End Set
        End Property
        Public Property EXCEL() As Boolean
            Get
                Return mExcel
            End Get
            Set(ByVal value As Boolean)
                mExcel = value
            End Set
        End Property
        ''' <summary>
        ''' The five partialName values are slots that getDetailDescription walks in order 1 to 5,
        ''' pairing slot n with row n-1 of the configuration table for CVE_DOC.
        ''' </summary>
        Public Property partialName1() As String
            Get
                Return mPartialName1
            End Get
            Set(ByVal value As String)
                mPartialName1 = value
            End Set
        End Property
        Public Property partialName2() As String
            Get
                Return mPartialName2
            End Get
            Set(ByVal value As String)
                mPartialName2 = value
            End Set
        End Property
        Public Property partialName3() As String
            Get
                Return mPartialName3
            End Get
            Set(ByVal value As String)
                mPartialName3 = value
            End Set
        End Property
        Public Property partialName4() As String
            Get
                Return mPartialName4
            End Get
            Set(ByVal value As String)
                mPartialName4 = value
            End Set
        End Property
        Public Property partialName5() As String
            Get
                Return mPartialName5
            End Get
            Set(ByVal value As String)
                mPartialName5 = value
            End Set
        End Property
        ''' <summary>
        ''' The constructor does not set mListId1 or mListId2, so they start at the Integer default
        ''' of 0 unless GetDatosBloque finds non-null values.
        ''' </summary>
        Public Property List_id1() As Integer
            Get
                Return mListId1
            End Get
            Set(ByVal value As Integer)
                mListId1 = value
            End Set
        End Property
        Public Property List_id2() As Integer
            Get
                Return mListId2
            End Get
            Set(ByVal value As Integer)
                mListId2 = value
            End Set
        End Property

        ''' <summary>
        ''' Checks the loaded row, not the AREATRABAJO property, so setting AREATRABAJO does not
        ''' change this result until the book is reloaded. A row whose column is DBNull or False
        ''' falls out of the inner If and returns the default False, without a message.
        ''' </summary>
        Public ReadOnly Property es_AreaTrabajo() As Boolean
            Get
                If mDtBloque IsNot Nothing AndAlso mDtBloque.Rows.Count > 0 Then
                    ' AndAlso stops at IsDBNull, so a DBNull value never reaches the late-bound
                    ' comparison with True.
                    If Not IsDBNull(mDtBloque.Rows(0).Item("AREATRABAJO")) AndAlso mDtBloque.Rows(0).Item("AREATRABAJO") = True Then
                        Return True
                    End If
                Else
                    MessageBox.Show("No se han cargado los datos del Libro con clave" & CVE_BLOQ, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' Same structure as es_AreaTrabajo, but only a BOOKVIRTUAL value equal to 1 in the loaded
        ''' row returns True.
        ''' </summary>
        Public ReadOnly Property es_Virtual() As Boolean
            Get
                If mDtBloque IsNot Nothing AndAlso mDtBloque.Rows.Count > 0 Then
                    If Not IsDBNull(mDtBloque.Rows(0).Item("BOOKVIRTUAL")) AndAlso mDtBloque.Rows(0).Item("BOOKVIRTUAL") = 1 Then
                        Return True
                    End If
                Else
                    MessageBox.Show("No se han cargado los datos del Libro con clave" & CVE_BLOQ, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' Builds a select list for header columns. The optional alias attaches to [PRIORIDAD], the
        ''' last item before it: with CVE_BLOQ = 15 the text ends "[PRIORIDAD]  AS C15, [COMMENT]".
        ''' With key 0 PRIORIDAD keeps its own name.
        ''' </summary>
        Public ReadOnly Property sqlCamposENC() As String
            Get
                Const consRegularTemplateFields = "[NUMNIV] AS NUM_SEC, [GLOBALTARGET] AS GLOBALES," +
                                                  " [TARGET] AS LOCALES, [parenttarget], [parentname] AS PARENTTEXT, " +
                                                  "[TIPO_SEC]," +
                                                  " [LEVEL] AS NIVEL, [MANDATORY], [repetible], [PRIORIDAD] "

                Return consRegularTemplateFields & IIf(CVE_BLOQ > 0, " AS C" & CVE_BLOQ, String.Empty) & ", [COMMENT]"
            End Get
        End Property
        ''' <summary>
        ''' Same idea for detail columns, without COMMENT. With CVE_BLOQ = 7 the list ends
        ''' "[PRIORIDAD]  AS C7", and with key 0 it ends at "[PRIORIDAD] ".
        ''' </summary>
        Public ReadOnly Property sqlCamposDET() As String
            Get
                Const consRegularTemplateFields = "[GLOBALTARGET], [TARGET], [parenttarget]," +
                                                   " [parentname], " +
                                                  "  [TIPO_SEC], [LEVEL], [MANDATORY], [PRIORIDAD] "

                Return consRegularTemplateFields & IIf(CVE_BLOQ > 0, " AS C" & CVE_BLOQ, String.Empty)
            End Get
        End Property
        ''' <summary>
        ''' Has no setter. It is filled only from the folder column in GetDatosBloque, and insert
        ''' writes it out as ARCHIVO_REL.
        ''' </summary>
        Public ReadOnly Property folder() As String
            Get
                Return mFolder
            End Get
        End Property
        ''' <summary>
        ''' Sets every field to a known default, so a book built without a key, or a row with DBNull
        ''' columns, still has usable values. Both dates take the current time, both folios start at
        ''' 1, and the status is 'A'.
        ''' </summary>
        Public Sub New()
            mDesBloq = String.Empty
            mCveDoc = 0
            mFhaCrea = Now
            mFhaCierr = Now
            mFolInit = 1
            mFolAct = 1
            mEstatus = "A"c
            mUltPasw = gUsuario.Login
            mUltAcc = Now
            mReporte = String.Empty
            mPuesto = 0
            mBlqXMes = "Ninguna"
            mRepBlq = String.Empty
            mProOpc = String.Empty
            mParOpc = String.Empty
            mProObg = String.Empty
            mParObg = String.Empty
            mBookVirtual = 0
            mAreaTrabajo = False
            mInterno = False
            mExcel = False
            mRelatedFile = String.Empty

            mPartialName1 = String.Empty
            mPartialName2 = String.Empty
            mPartialName3 = String.Empty
            mPartialName4 = String.Empty
            mPartialName5 = String.Empty
            mFolder = String.Empty
        End Sub
        ''' <summary>
        ''' Calls the default constructor first so that columns skipped as DBNull keep their
        ''' defaults. mCveBloq is set before loading because GetDatosBloque queries by that field,
        ''' not by its own parameter.
        ''' </summary>
        Public Sub New(ByVal CVE_BLOQ As Integer)
            Me.New()
            mCveBloq = CVE_BLOQ
            GetDatosBloque(CVE_BLOQ)
        End Sub
        ''' <summary>
        ''' Returns True when A910TAB has at least one row whose TAB_ENC equals the given name. A
        ''' blank name shows a prompt and returns False. Any exception, including a Nothing argument
        ''' failing on Trim, shows the error and leaves the function's default False as its result.
        ''' </summary>
        Private Function ExisteTablaPlantilla(ByVal plantilla As String) As Boolean
            Try
                If plantilla.Trim <> String.Empty Then
                    Const strsql As String = "SELECT TAB_ENC, CVE_TAB FROM A910TAB WHERE TAB_ENC = '{0}'"
                    ' Single quotes in the name are doubled before they go into the {0} slot, so
                    ' a'b is sent as 'a''b'.
                    Dim sqlstr As String = String.Format(strsql, EscapeSql(plantilla))
                    ' The Using block closes the connection even though both Return statements
                    ' leave from inside it.
                    Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                    econ.Open()
                    Dim sqlcmd As New SqlCommand
                    sqlcmd.Connection = econ
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = sqlstr

                    Dim sqlda As New SqlDataAdapter(sqlcmd)
                    Dim mnstdt As New DataTable
                    sqlda.Fill(mnstdt)
                    If mnstdt.Rows.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                    End Using
                Else
                    MessageBox.Show("Ingrese una plantilla de tabla", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Each later test overwrites the earlier ones, so the last matching flag wins, in the
        ''' order Multi, Excel, Triple Estacion, Reporte, Virtual, Libro Mensual. Example: EXCEL
        ''' True with BOOKVIRTUAL 1 gives "Virtual", and adding BLQXMES "Mensual" turns it into
        ''' "Libro Mensual".
        ''' </summary>
        Private Function GetBookType() As String

            Dim strType As String = "Multi"
            If EXCEL = True Then
                strType = "Excel"
            End If
            If Me.INTERNO = True Then
                strType = "Triple Estacion"
            End If
            If Me.AREATRABAJO = True Then
                strType = "Reporte"
            End If
            If Me.BOOKVIRTUAL = 1 Then
                strType = "Virtual"
            End If
            If BLQXMES <> "Ninguna" Then
                strType = "Libro Mensual"
            End If

            Return strType
        End Function

        ''' <summary>
        ''' Builds a readable description from up to five lookups. For each non-blank partialName
        ''' slot, it takes a table name and up to four column names from the matching configuration
        ''' row, looks up the row whose first column equals the slot value, and joins the found
        ''' values with " - ". It falls back to DES_BLOQ when no lookup gives text. An exception
        ''' shows a message, and the function then returns Nothing.
        ''' </summary>
        Public Function getDetailDescription() As String
            Dim StrSql As String = String.Empty
            Dim StrCampo As String = String.Empty
            Dim StrWhere As String = String.Empty
            Dim strReturn As String = String.Empty
            Dim dtWhere As DataTable
            Try
                ' When all five slots are blank or whitespace, no query runs and the method goes
                ' straight to returning DES_BLOQ.
                If (Me.partialName1 + Me.partialName2 + Me.partialName3 + Me.partialName4 + Me.partialName5).Trim <> String.Empty Then
                    ' Each non-blank slot i reads row i of this table, so the table needs at least
                    ' as many rows as the highest filled slot. Otherwise the index error is caught
                    ' and reported.
                    Dim dtBloque As DataTable = CLS_CONFIGIMPORTEXCEL.getConfigTable2(Me.CVE_DOC)


                    If dtBloque IsNot Nothing Then
                        If dtBloque.Rows.Count > 0 Then
                            ' Loop index 0 to 4 maps to partialName1 to partialName5 and to the
                            ' rows at the same positions of dtBloque.
                            For i As Integer = 0 To 4
                                Select Case i
                                    Case 0
                                        StrCampo = partialName1
                                    Case 1
                                        StrCampo = partialName2
                                    Case 2
                                        StrCampo = partialName3
                                    Case 3
                                        StrCampo = partialName4
                                    Case 4
                                        StrCampo = partialName5
                                End Select

                                If StrCampo.Trim <> String.Empty Then

                                    Dim oTabEst As New CLS_TAB_EST(dtBloque.Rows(i).Item("TABEST"))

                                    ' A configuration row without CAMPO1 or TABNOM skips that
                                    ' slot, with no message and no separator added.
                                    If oTabEst.CAMPO1.Trim <> String.Empty AndAlso oTabEst.TABNOM.Trim <> String.Empty Then
                                        ' Example: CAMPO1 "ID", CAMPO2 "NAME", CAMPO3 and CAMPO4
                                        ' blank, TABNOM "T1" gives "SELECT ID, NAME FROM T1".
                                        StrSql = "SELECT " & oTabEst.CAMPO1 & IIf(oTabEst.CAMPO2.Trim <> String.Empty, ", " & oTabEst.CAMPO2, String.Empty) & IIf(oTabEst.CAMPO3.Trim <> String.Empty, ", " & oTabEst.CAMPO3, String.Empty) & IIf(oTabEst.CAMPO4.Trim <> String.Empty, ", " & oTabEst.CAMPO4, String.Empty) & " FROM " & oTabEst.TABNOM

                                        ' "WHERE 1 = 0" returns no rows but still returns the
                                        ' column schema, which is all the next step needs in order
                                        ' to see the type of CAMPO1.
                                        dtWhere = SqlHelper.ExecuteDatatable(StrSql & " WHERE 1 = 0", CONFIG.CONN_STRING_BOOK)
                                        If dtWhere IsNot Nothing AndAlso dtWhere.Columns.Count > 0 Then
                                            ' String and DateTime columns get a quoted, escaped
                                            ' value. Other types go through SqlNumericLiteral:
                                            ' slot value "12" gives "WHERE ID = 12", while "abc"
                                            ' still ends up quoted as "WHERE ID = 'abc'".
                                            If GetType(String).Equals(dtWhere.Columns(oTabEst.CAMPO1).DataType) OrElse GetType(DateTime).Equals(dtWhere.Columns(oTabEst.CAMPO1).DataType) Then
                                                StrWhere = " WHERE " & oTabEst.CAMPO1 & " = '" & EscapeSql(StrCampo) & "'"
                                            Else
                                                StrWhere = " WHERE " & oTabEst.CAMPO1 & " = " & SqlNumericLiteral(StrCampo)
                                            End If

                                        End If

                                        ' Only the first returned row is used. When several rows
                                        ' match, the server's unordered first row supplies the
                                        ' text.
                                        Dim dtresult As DataTable = SqlHelper.ExecuteDatatable(StrSql & StrWhere, CONFIG.CONN_STRING_BOOK)

                                        If dtresult IsNot Nothing AndAlso dtresult.Rows.Count > 0 Then 'agregamos al valor el resultto de la cadena
                                            ' The separator goes in only when text is already
                                            ' collected. Example: slot 1 yields "10 - Alpha" and
                                            ' slot 3 yields "7", giving "10 - Alpha - 7".
                                            strReturn &= IIf(strReturn <> String.Empty, " - ", String.Empty)

                                            strReturn &= dtresult.Rows(0).Item(oTabEst.CAMPO1)
                                            ' Columns.Contains skips a configured column that the
                                            ' query did not return, instead of throwing on the
                                            ' missing name.
                                            If oTabEst.CAMPO2 <> String.Empty AndAlso dtresult.Columns.Contains(oTabEst.CAMPO2) Then
                                                strReturn &= (" - " & dtresult.Rows(0).Item(oTabEst.CAMPO2))
                                            End If
                                            If oTabEst.CAMPO3 <> String.Empty AndAlso dtresult.Columns.Contains(oTabEst.CAMPO3) Then
                                                strReturn &= (" - " & dtresult.Rows(0).Item(oTabEst.CAMPO3))
                                            End If
                                            If oTabEst.CAMPO4 <> String.Empty AndAlso dtresult.Columns.Contains(oTabEst.CAMPO4) Then
                                                strReturn &= (" - " & dtresult.Rows(0).Item(oTabEst.CAMPO4))
                                            End If
                                        End If

                                    End If

                                End If

                            Next
                            ' An empty result after all slots falls through to the DES_BLOQ
                            ' fallback below.
                            If strReturn <> String.Empty Then
                                Return strReturn
                            End If
                        End If

                    End If
                End If
                'si no hemos podido extraer detalles usamos la desc de la bitacora
                Return Me.DES_BLOQ
            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        Private mDesBloq As String
        Private mCveDoc As Integer
        Private mFhaCrea As DateTime
        Private mFhaCierr As DateTime
        Private mFolInit As Integer
        Private mFolAct As Integer
        ''' <summary>
        ''' Char, not String. This is why the ESTATUS setter keeps only one character and why the
        ''' constructor assigns the literal "A"c.
        ''' </summary>
        Private mEstatus As Char
        Private mUltPasw As String
        Private mUltAcc As DateTime
        Private mReporte As String
        Private mPuesto As Integer
        Private mBlqXMes As String
        Private mRepBlq As String

        Private mProOpc As String

        Private mParOpc As String
        Private mProObg As String

        Private mParObg As String

        Private mBookVirtual As Integer
        Private mAreaTrabajo As Boolean
        Private mInterno As Boolean
        Private mExcel As Boolean
        Private mRelatedFile As String

        ''' <summary>
        ''' Holds a copy of the A968RPS result for the current key. It is the only source read by
        ''' TAB_ENC, TAB_DET, es_AreaTrabajo and es_Virtual, and it is the not-loaded guard for
        ''' GetDescVistas and GetTemplateAndFixedFields.
        ''' </summary>
        Private mDtBloque As DataTable

        Private mPartialName1 As String
        Private mPartialName2 As String
        Private mPartialName3 As String
        Private mPartialName4 As String
        Private mPartialName5 As String
        Private mListId1 As Integer
        Private mListId2 As Integer
        Private mFolder As String
        ''' <summary>
        ''' Reloads every field from A968RPS for the current mCveBloq. The parameter appears only in
        ''' the not-found message, so set CVE_BLOQ before calling this to load a different book.
        ''' When no row matches, the scalar fields keep their previous values.
        ''' </summary>
        Public Sub GetDatosBloque(ByVal CVE_BLOQ As Integer)
            Dim dt As DataTable = New DataTable
            Try
                If mCveBloq > 0 Then
                    ' The old table is replaced before querying, so after a failed lookup the
                    ' read-only properties report "not loaded" instead of showing the previous
                    ' book's row.
                    mDtBloque = New DataTable("SP")
                    If Me.mDtBloque IsNot Nothing Then
                        Me.mDtBloque.Clear()
                    End If
                    Dim SQL As String = "SELECT * FROM A968RPS WHERE CVE_BLOQ = " & mCveBloq

                    Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                    Dim cmd As SqlCommand

                    conn.Open()
                    cmd = New SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQL
                    Dim sqlda As SqlDataAdapter = New SqlDataAdapter(cmd)
                    sqlda.Fill(dt)
                    End Using

                    ' Only the first row is read into the fields, but the whole result is copied
                    ' into mDtBloque.
                    If dt.Rows.Count > 0 Then
                        Dim dw As DataRow = dt.Rows(0)

                        Me.mDtBloque = dt.Copy
                        ' Columns read through ToString become empty strings when DBNull, because
                        ' DBNull converts to an empty string. Columns guarded by IsDBNull keep
                        ' their constructor defaults instead.
                        mDesBloq = dw.Item("DES_BLOQ").ToString.Trim()
                        If Not IsDBNull(dw.Item("CVE_DOC")) Then
                            mCveDoc = dw.Item("CVE_DOC")
                        End If
                        If Not IsDBNull(dw.Item("FHA_CREA")) Then
                            mFhaCrea = dw.Item("FHA_CREA")
                        End If
                        ' The column read here is FOL_INI, while insert writes FOL_INIT.
                        If Not IsDBNull(dw.Item("FOL_INI")) Then
                            mFolInit = dw.Item("FOL_INI")
                        End If
                        If Not IsDBNull(dw.Item("FOL_ACT")) Then
                            mFolAct = dw.Item("FOL_ACT")
                        End If
                        mEstatus = dw.Item("ESTATUS").ToString.Trim()
                        mUltPasw = dw.Item("ULT_PASW").ToString.Trim()
                        If Not IsDBNull(dw.Item("ULT_ACC")) Then
                            mUltAcc = dw.Item("ULT_ACC")
                        End If

                        mReporte = dw.Item("REPORTE").ToString.Trim()
                        mBlqXMes = dw.Item("BLQXMES").ToString.Trim()
                        mRepBlq = dw.Item("REPBLQ").ToString.Trim()
                        mProOpc = dw.Item("PROOPC").ToString.Trim()
                        mParOpc = dw.Item("PAROPC").ToString.Trim()
                        mProObg = dw.Item("PROOBG").ToString.Trim()
                        mParObg = dw.Item("PAROBG").ToString.Trim()
                        ' A null BOOKVIRTUAL leaves the previous value, which is 0 for a freshly
                        ' constructed object.
                        If Not IsDBNull(dw.Item("BOOKVIRTUAL")) Then mBookVirtual = dw.Item("BOOKVIRTUAL")

                        If Not IsDBNull(dw.Item("AREATRABAJO")) Then
                            Me.mAreaTrabajo = dw.Item("AREATRABAJO")
                        End If

                        If Not IsDBNull(dw.Item("INTERNO")) Then
                            Me.mInterno = dw.Item("INTERNO")
                        End If
                        If Not IsDBNull(dw.Item("EXCEL")) Then
                            Me.mExcel = dw.Item("EXCEL")
                        End If
                        ' Unlike the other guarded columns, a null RELATED_FILE explicitly resets
                        ' the field to empty instead of keeping the old value.
                        If Not IsDBNull(dw.Item("RELATED_FILE")) Then
                            Me.mRelatedFile = dw.Item("RELATED_FILE")
                        Else
                            Me.mRelatedFile = String.Empty
                        End If

                        mPartialName1 = dw.Item("partialName1").ToString.Trim()
                        mPartialName2 = dw.Item("partialName2").ToString.Trim()
                        mPartialName3 = dw.Item("partialName3").ToString.Trim()
                        mPartialName4 = dw.Item("partialName4").ToString.Trim()
                        mPartialName5 = dw.Item("partialName5").ToString.Trim()
                        If Not IsDBNull(dw.Item("List_id1")) Then
                            mListId1 = dw.Item("List_id1")
                        End If
                        If Not IsDBNull(dw.Item("List_id2")) Then
                            mListId2 = dw.Item("List_id2")
                        End If
                        mFolder = dw.Item("folder").ToString.Trim()
                    Else
                        ' Fires only when the key is above 0 but no row matched. By this point
                        ' mDtBloque is an empty table.
                        MessageBox.Show("No se tiene información con Identificador " & CVE_BLOQ, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If 'dt.rows.count > 0
                End If 'cve_bloq > 0
            Catch ex As Exception
                ' A column missing from A968RPS throws on its Item access. The fields read before
                ' that column are already updated and the rest keep their previous values.
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Returns the CVE_DOC and DES_BLOQ rows from A910DOC with INTERNO = 0 for this book's
        ''' CVE_DOC. It returns Nothing when no book row is loaded, when CVE_DOC is 0 or less, or on
        ''' error, and it may return an empty table when nothing matches.
        ''' </summary>
        Public Function GetDescVistas() As DataTable
            Dim dtVistas As New DataTable

            Dim dtVista As DataTable = Nothing
            Try
                If Me.mDtBloque IsNot Nothing AndAlso Me.mDtBloque.Rows.Count > 0 Then
                    Dim VistaId As Integer = Me.CVE_DOC
                    If VistaId > 0 Then
                        Dim metsql As String = "SELECT CVE_DOC, DES_BLOQ FROM A910DOC WHERE INTERNO = 0 AND CVE_DOC =" & VistaId

                        Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                        econ.Open()
                        Dim sqlcmd As New SqlCommand
                        sqlcmd.Connection = econ
                        sqlcmd.CommandType = CommandType.Text
                        sqlcmd.CommandText = metsql

                        Dim sqlda As New SqlDataAdapter(sqlcmd)
                        sqlda.Fill(dtVistas)
                        dtVista = dtVistas
                        End Using

                    End If
                Else
                    MessageBox.Show("No se tiene información del libro", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Return dtVista
        End Function
        Public Function GetAllTemplateFields() As DataTable
            ' Same as GetTemplateAndFixedFields(True): the eight fixed rows come first, followed
            ' by the template rows.
            Return Me.GetTemplateAndFixedFields(True)
        End Function
        Public Function GetCamposPlantilla() As DataTable

            ' Same as GetTemplateAndFixedFields(False): template rows only, which is what
            ' getSectionFields filters.
            Return Me.GetTemplateAndFixedFields(False)
        End Function
        ''' <summary>
        ''' Filters the template rows, without the fixed rows, by their TIPO_SEC marker. "NOMUSR"
        ''' selects rows from A944TBS, "TEXTBOX" or "DATETIMEPICKER" selects rows from A943TBN, and
        ''' "DST" selects rows from A944TBS_TABSEC. It returns Nothing when the template is empty or
        ''' on error.
        ''' </summary>
        Public Function getSectionFields(ByVal tipo_Sec As String) As DataTable

            Dim dtSec As DataTable = Nothing

            Try
                Dim dtSelect As DataTable = Me.GetCamposPlantilla

                If dtSelect IsNot Nothing AndAlso dtSelect.Rows.Count > 0 Then
                    ' Clone copies only the schema, so the result has the same eight columns but
                    ' starts with no rows.
                    dtSec = dtSelect.Clone

                    Dim drsel() As DataRow = dtSelect.Select("TIPO_SEC = '" & tipo_Sec & "'", String.Empty, DataViewRowState.CurrentRows)
                    ' ImportRow copies each row, so the returned table is independent of dtSelect.
                    For i As Integer = 0 To drsel.Length - 1
                        Dim dr As DataRow = drsel(i)
                        dtSec.ImportRow(dr)
                    Next
                End If
                Return dtSec
            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Builds one eight-column table that describes every field of the loaded book. It
        ''' optionally starts with eight fixed rows, then appends rows from A944TBS, A943TBN and
        ''' A944TBS_TABSEC, all keyed by CVE_TAB equal to the loaded row's CVE_DOC. TIPO_SEC marks
        ''' which source each row came from. It returns Nothing with a message when no book is
        ''' loaded.
        ''' </summary>
        Public Function GetTemplateAndFixedFields(ByVal includeFixedFields As Boolean) As DataTable
            Dim dtt As DataTable = Nothing

            Try
                If Me.mDtBloque IsNot Nothing AndAlso Me.mDtBloque.Rows.Count > 0 Then
                    '--OJO todos estos campos se cargaran en la tabla interna del bloque
                    '--muchos se quedaran vacios sin importar eso. se hace solo para darle completitud
                    'a la informacion del bloque
                    Dim dtBookView As New DataTable("dtbookView")

                    'Campos detalle de un bloque configurado 
                    dtBookView.Columns.Add("NUMBER", GetType(Integer))
                    ' Per source row: NUMBER holds NumCmp, Nombre holds the display name (NOMUSR
                    ' or Nomcmp), TARGET holds the source's Nombre column, LEVEL holds NOMFUE and
                    ' C0 holds NUMTAB.
                    dtBookView.Columns.Add("Nombre", GetType(String))
                    dtBookView.Columns.Add("TARGET", GetType(String))
                    dtBookView.Columns.Add("LEVEL", GetType(String))
                    dtBookView.Columns.Add("TIPO_SEC", GetType(String))
                    dtBookView.Columns.Add("LABREFVAL", GetType(Integer))
                    dtBookView.Columns.Add("C0", GetType(Integer))
                    dtBookView.Columns.Add("COMMENT", GetType(String))

                    ' Each Fill below uses its own table name inside this DataSet, so the three
                    ' results stay in separate tables.
                    Dim dsA As New DataSet("dtbookView")

                    Dim dr As DataRow
                    ' All eight fixed rows use NUMBER 0, LABREFVAL 0, C0 0 and COMMENT "Ninguna".
                    ' Their TARGET values are, in order, TARGET, PARENTTARGET, PARENTNAME,
                    ' TIPO_SEC, LEVEL, CVE_BLOQ, PRIORIDAD and REPETIBLE.
                    If includeFixedFields Then
                        'ADD FIXED FIELDS TO DT
                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "Número"
                        dr.Item("TARGET") = "TARGET"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = "Tipo Sec"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "Target"
                        dr.Item("TARGET") = "PARENTTARGET"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = ""
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "NGLOB"
                        dr.Item("TARGET") = "PARENTNAME"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = ""
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "NGLOB"
                        dr.Item("TARGET") = "TIPO_SEC"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = ""
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "TABL"
                        dr.Item("TARGET") = "LEVEL"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = ""
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "SEC"
                        dr.Item("TARGET") = "CVE_BLOQ"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = "Tipo Sec"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "SEC"
                        dr.Item("TARGET") = "PRIORIDAD"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = "Tipo Sec"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = 0
                        dr.Item("Nombre") = "SEC"
                        dr.Item("TARGET") = "REPETIBLE"
                        dr.Item("LEVEL") = "Superior"
                        dr.Item("TIPO_SEC") = "Tipo Sec"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("C0") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dtBookView.Rows.Add(dr)

                    End If

                    Dim sqlstr As String
                    ' One connection and one command serve all three queries. Only CommandText
                    ' changes between the fills, and the connection is closed when the Using block
                    ' ends.
                    Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                    conn.Open()
                    Dim sqlcmd As New SqlCommand
                    sqlcmd.Connection = conn
                    sqlcmd.CommandType = CommandType.Text
                    sqlstr = "SELECT * FROM A944TBS WHERE CVE_TAB = " & Me.mDtBloque.Rows(0).Item("CVE_DOC")

                    sqlcmd.CommandText = sqlstr

                    Dim sqlda As New SqlDataAdapter(sqlcmd)
                    sqlda.Fill(dsA, "A944TBS")

                    ' Rows from A944TBS are tagged "NOMUSR" in TIPO_SEC and take their display
                    ' name from the NOMUSR column.
                    For Each row As DataRow In dsA.Tables("A944TBS").Rows
                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = row.Item("NUMCMP")
                        dr.Item("Nombre") = row.Item("NOMUSR").ToString.Trim
                        dr.Item("TARGET") = row.Item("Nombre").ToString.Trim
                        dr.Item("LEVEL") = row.Item("NOMFUE").ToString.Trim
                        dr.Item("TIPO_SEC") = "NOMUSR"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dr.Item("C0") = row.Item("NUMTAB")
                        dtBookView.Rows.Add(dr)
                    Next
                    sqlstr = "SELECT * FROM A943TBN WHERE CVE_TAB = " & Me.mDtBloque.Rows(0).Item("CVE_DOC")
                    sqlcmd.CommandText = sqlstr
                    sqlda = New SqlDataAdapter(sqlcmd)
                    sqlda.Fill(dsA, "A943TBN")

                    For Each row As DataRow In dsA.Tables("A943TBN").Rows
                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = row.Item("NumCmp")
                        dr.Item("Nombre") = row.Item("Nomcmp").ToString.Trim
                        dr.Item("TARGET") = row.Item("Nombre").ToString.Trim
                        dr.Item("LEVEL") = row.Item("NOMFUE").ToString.Trim
                        ' TIPVAL 0 gives "TEXTBOX", and any other value gives "DATETIMEPICKER".
                        ' refreshWorkSpace uses these same markers to decide how to place filter
                        ' values into SQL text.
                        dr.Item("TIPO_SEC") = IIf(row.Item("TIPVAL") = 0, "TEXTBOX", "DATETIMEPICKER")

                        ' A DBNull LABREFVAL turns into an empty string and stops at the first
                        ' test, so only non-empty values are compared with "NULL". Blank or the
                        ' literal text NULL gives 0, and anything else gives 1.
                        If row.Item("LABREFVAL").ToString.Trim = String.Empty OrElse row.Item("LABREFVAL") = "NULL" Then
                            dr.Item("LABREFVAL") = 0
                        Else
                            dr.Item("LABREFVAL") = 1
                        End If
                        ' Only hidden fields get a COMMENT value. Visible A943TBN rows leave
                        ' COMMENT as DBNull, whereas rows from the other two sources carry
                        ' "Ninguna".
                        If row.Item("OCULTO") Then
                            dr.Item("COMMENT") = "OCULTO"
                        End If

                        dr.Item("C0") = row.Item("NUMTAB")
                        dtBookView.Rows.Add(dr)
                    Next


                    sqlstr = "SELECT * FROM A944TBS_TABSEC WHERE CVE_TAB = " & Me.mDtBloque.Rows(0).Item("CVE_DOC")
                    sqlcmd.CommandText = sqlstr
                    sqlda = New SqlDataAdapter(sqlcmd)
                    ' The DataSet table is named "A944TBS_", not "A944TBS". Filling into the
                    ' existing "A944TBS" table would append these rows to the first source's rows,
                    ' and they would be read twice.
                    sqlda.Fill(dsA, "A944TBS_")

                    For Each row As DataRow In dsA.Tables("A944TBS_").Rows
                        dr = dtBookView.NewRow
                        dr.Item("NUMBER") = row.Item("NumCmp")
                        dr.Item("Nombre") = row.Item("Nomcmp").ToString.Trim
                        dr.Item("TARGET") = row.Item("Nombre").ToString.Trim
                        dr.Item("LEVEL") = row.Item("NOMFUE").ToString.Trim
                        ' These rows carry the marker "DST", which getSectionFields("DST")
                        ' selects.
                        dr.Item("TIPO_SEC") = "DST"
                        dr.Item("LABREFVAL") = 0
                        dr.Item("COMMENT") = "Ninguna"
                        dr.Item("C0") = row.Item("NUMTAB")
                        dtBookView.Rows.Add(dr)
                    Next


                    End Using
                    dtt = dtBookView
                Else
                    MessageBox.Show("No se encuentra el libro", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If
            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtt
        End Function


        ''' <summary>
        ''' Requires a non-blank description and a CVE_DOC above 0. Otherwise it returns 0 with no
        ''' message. String fields are quote-escaped, dates use the invariant
        ''' "yyyy-MM-dd'T'HH:mm:ss" form so the text does not depend on the client locale, and the
        ''' three Boolean flags are written as 1 or 0. mCveBloq is not updated.
        ''' </summary>
        Public Function insert() As Integer
            Try
                If mDesBloq.Trim <> String.Empty Then
                    If mCveDoc > 0 Then
                        ' The result is whatever SqlHelper.ExecuteScalar returns, converted to
                        ' Integer. An exception shows a message, and the function then returns the
                        ' default 0.
                        Dim idx As Integer = SqlHelper.ExecuteScalar("INSERT INTO A902BLQ ( DES_BLOQ, CVE_DOC, " _
                                                         & "FHA_CREA, FHA_CIERR, FOL_INIT, FOL_ACT, " _
                                                         & "ESTATUS, ULT_PAS, ULT_ACC, " _
                                                         & "REPORTE, BLQXMES, REPBLQ, PROOPC, " _
                                                         & "PAROPC, PROOBG, PAROBG, " _
                                                         & "BOOKVIRTUAL, AREATRABAJO, INTERNO, EXCEL, " _
                                                         & "partialName1, partialName2, partialName3, " _
                                                         & "partialName4, partialName5, List_id1, List_id2, ARCHIVO_REL) VALUES (" _
                                                         & "'" & EscapeSql(mDesBloq) & "', " _
                                                         & mCveDoc & ", '" _
                                                         & mFhaCrea.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) & "', '" _
                                                         & mFhaCierr.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) & "', " _
                                                         & mFolInit & ", " _
                                                         & mFolAct & ", '" _
                                                         & mEstatus & "', '" _
                                                         & EscapeSql(mUltPasw) & "', '" _
                                                         & mUltAcc.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) & "', '" _
                                                         & EscapeSql(mReporte) & "', '" _
                                                         & EscapeSql(mBlqXMes) & "', '" _
                                                         & EscapeSql(REPBLQ) & "', '" _
                                                         & EscapeSql(mProOpc) & "', '" _
                                                         & EscapeSql(mParOpc) & "', '" _
                                                         & EscapeSql(mProObg) & "', '" _
                                                         & EscapeSql(mParObg) & "', " _
                                                         & mBookVirtual & ", " _
                                                         & IIf(mAreaTrabajo, 1, 0) & ", " _
                                                         & IIf(mInterno, 1, 0) & ", " _
                                                         & IIf(mExcel, 1, 0) & ", '" _
                                                         & EscapeSql(mPartialName1) & "', '" _
                                                         & EscapeSql(mPartialName2) & "', '" _
                                                         & EscapeSql(mPartialName3) & "', '" _
                                                         & EscapeSql(mPartialName4) & "', '" _
                                                         & EscapeSql(mPartialName5) & "', " _
                                                         & mListId1 & ", " _
                                                         & mListId2 & ", '" _
                                                         & EscapeSql(mFolder) & "')", CONFIG.CONN_STRING_BOOK)

                        Return idx

                    End If

                End If
            Catch ex As Exception
                MessageBox.Show("Error al Insertar el libro: " + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Function

        ''' <summary>
        ''' Deletes the A902BLQ row for mCveBloq. A key of 0 does nothing, and the scalar result is
        ''' not used.
        ''' </summary>
        Public Sub delete()
            Try
                If mCveBloq > 0 Then
                    Dim idx As Integer = SqlHelper.ExecuteScalar("DELETE FROM A902BLQ WHERE CVE_BLOQ = " & mCveBloq, CONFIG.CONN_STRING_BOOK)

                End If
            Catch ex As Exception
                MessageBox.Show("Error al borrar el libro:" + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)


            End Try
        End Sub

        ''' <summary>
        ''' Runs two statements in one batch. The first updates A969LIT rows linked through A944TBS
        ''' to this book and still without CvePAL1: CVE_DOC becomes 0, estatus becomes 'C', both
        ''' CvePAL columns are cleared, and "ELIMINADO" plus the key is appended to DES_BLOQ (key 12
        ''' turns "X" into "XELIMINADO12"). The second sets STATUS 'C' on the book row, which
        ''' removes it from GetAllDescBloques and getTemplateFromBook.
        ''' </summary>
        Public Sub deleteLogico()
            Try
                If mCveBloq > 0 Then


                    'Eliminamos los Campos del Bloque
                    'Eliminamos las Tablas de Estadisticas del Bloque
                    'Cambiamos el estatus al bloque
                    Dim idx As Integer = SqlHelper.ExecuteScalar("UPDATE T SET CVE_DOC = 0, estatus = 'C', CvePAL1 = null, CvePAL2 = null, DES_BLOQ = DES_BLOQ + 'ELIMINADO" _
                                                                 & CVE_BLOQ _
                                                                 & "' FROM A969LIT T INNER JOIN A944TBS TS ON TS.CVE_TAB = T.TAB_DET AND CvePAL1 IS null WHERE TS.CVE_BLOQ = " & mCveBloq _
                                                                 & " UPDATE A902BLQ SET STATUS = 'C' WHERE  CVE_BLOQ = " & mCveBloq, CONFIG.CONN_STRING_BOOK)

                End If
            Catch ex As Exception
                MessageBox.Show("Error al Eliminar el Libro:" + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Sub
        ''' <summary>
        ''' Looks up the key by exact, trimmed description. It returns 0 for a blank name, for no
        ''' match, or after a reported error. With duplicate descriptions, the first unordered row
        ''' wins.
        ''' </summary>
        Public Function GetBloquebyNombre(ByVal NomBloque As String) As Integer
            Dim dt As DataTable = New DataTable
            Try
                If NomBloque.Trim <> String.Empty Then
                    Dim SQL As String = "SELECT * FROM A902BLQ WHERE DES_BLOQ = '" & EscapeSql(NomBloque.Trim()) & "'"

                    Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                    Dim cmd As SqlCommand

                    conn.Open()
                    cmd = New SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQL
                    Dim sqlda As SqlDataAdapter = New SqlDataAdapter(cmd)
                    sqlda.Fill(dt)
                    End Using

                    If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("CVE_BLOQ")) Then
                        Return dt.Rows(0).Item("CVE_BLOQ")
                    Else
                        Return 0
                    End If

                Else
                    Return 0
                End If
            Catch ex As Exception
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Matches NOMCMP in A944TBS and returns that row's CVE_DOC, or 0 when none is found. A
        ''' Nothing argument fails on Trim, is reported, and also gives 0.
        ''' </summary>
        Public Function GetPlantillabyNombre(ByVal NomPlantilla As String) As Integer
            Dim dt As DataTable = New DataTable
            Try

                Dim SQL As String = "SELECT * FROM A944TBS WHERE NOMCMP = '" & EscapeSql(NomPlantilla.Trim()) & "'"

                Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                Dim cmd As SqlCommand

                conn.Open()
                cmd = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                Dim sqlda As SqlDataAdapter = New SqlDataAdapter(cmd)
                sqlda.Fill(dt)
                End Using

                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("CVE_DOC")) Then
                    Return dt.Rows(0).Item("CVE_DOC")
                Else
                    Return 0
                End If

            Catch ex As Exception
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        Public Sub refreshWorkSpace()
            ' Plain refresh with no query replacement step.
            refreshWorkSpace(False)
        End Sub
        ''' <summary>
        ''' Rebuilds the A967SEC work rows for a workspace book. It builds the stored query text,
        ''' lets the user fill in filter values, clears the old rows, runs the query with an added
        ''' key column, adjusts SEC-linked rows, and stamps the result with the book key, today's
        ''' date and the user's initials. A967SEC rows are addressed by this book's TAB_ENC value in
        ''' their CVE_BLOQ column throughout.
        ''' </summary>
        Public Sub refreshWorkSpace(ByVal BookReplacement As Boolean)
            Dim strQuery As String
            Dim strSqlSEC As String
            Dim strSQLActual As String

            Dim sdaBloque As SqlDataAdapter
            Dim dtfilter As DataTable

            Dim strSql As String
            Dim oFiltro As CTRL_SELFILTRO
            Dim cmd1 As SqlClient.SqlCommand

            ' Its adapter loads the filter definitions and later writes the user's edits to them
            ' back through Update.
            Dim species_historic As CLS_DATA = New CLS_DATA(CONFIG.CONN_STRING_BOOK)

            Try
                ' es_AreaTrabajo also shows a message when no book is loaded. A loaded book that
                ' is not a workspace exits silently through the Else branch.
                If Me.es_AreaTrabajo Then

                    Dim strSQLIdBlq As String = "SELECT CVE_BLOQ, TAB_ENC, TAB_DET, CVE_doc, F.formato, " &
                                                " ISNULL(BTRIM(C.eje),'') + ' ' + ISNULL(BTRIM(D.SUBEJE),'') AS SUBEJE, " & _
                                                " ISNULL(BTRIM(C.prod),'') + ' ' + ISNular(BTRIM(D.SUBPROD),'') AS SUBPROD " &"FROM A902BLQ A INNER JOIN A947LCP B ON" & _
                                                " A.CVE_BLOQ = B.CVE_BLOQ AND A.CVE_BLOQ = " & CVE_BLOQ
                    Dim dtIdsBloque As DataTable = SqlHelper.ExecuteDatatable(strSQLIdBlq, CONFIG.CONN_STRING_BOOK)
                    ' A book without a joined A947LCP row ends here with no message.
                    If dtIdsBloque Is Nothing OrElse dtIdsBloque.Rows.Count = 0 Then
                        Return
                    End If
                    ' Lets the window repaint between the slow database steps of this method.
                    Application.DoEvents()

                    'Contruimos la cadena para traer el SP del Bloque
                    strQuery = Replace(dtIdsBloque.Rows(0).Item("formato").ToString.Trim & IIf(dtIdsBloque.Rows(0).Item("SUBEJE").ToString.Trim <> String.Empty, dtIdsBloque.Rows(0).Item("SUBEJE").ToString.Trim(), String.Empty) & IIf(dtIdsBloque.Rows(0).Item("SUBPROD").ToString.Trim <> String.Empty, dtIdsBloque.Rows(0).Item("SUBPROD").ToString.Trim(), String.Empty),
                                        "%", "'")

                    ' At this point strQuery is formato followed by SUBEJE and SUBPROD, with every
                    ' "%" turned into a single quote. For example, "A = %b%" becomes "A = 'b'".
                    ' When ModifyQuery returns text equal to the query, there is nothing to
                    ' replace and the method stops. An empty result keeps the original query.
                    If BookReplacement Then

                        strSQLActual = ModFunciones.ModifyQuery(strQuery, dtIdsBloque.Rows(0).Item("SUBPROD").ToString.Trim(), dtIdsBloque)

                        If strSQLActual.Trim = strQuery.Trim Then
                            Return
                        ElseIf strSQLActual.Trim <> String.Empty Then
                            strQuery = strSQLActual.Trim
                        End If

                    End If

                    ' Filter definitions are the A968RPS rows that share this book's TAB_ENC. With
                    ' none, the dialog is skipped and the query runs with its placeholders
                    ' unchanged.
                    species_historic.SetDataAdapter_("SELECT * FROM A968RPS WHERE TAB_ENC = " & dtIdsBloque.Rows(0).Item("TAB_ENC"))

                    dtfilter = New DataTable("FiltroSP")

                    species_historic.DataAdapter.Fill(dtfilter)
                    If dtfilter.Rows.Count > 0 Then

                        Dim FrmFiltro As New frmFiltros(dtfilter)

                        FrmFiltro.ShowDialog()
                        ' Cancel leaves the method before A967SEC is touched, so the previous work
                        ' rows remain.
                        If FrmFiltro.SeleccionOK Then  'Entra solo si se le dio click en el boton aceptar
                            'Recorremos los filtros seleccionados
                            For Each oFiltro In FrmFiltro.pnlAreaTrabajo.Controls
                                ' The placeholder is the filter name upper-cased and is replaced
                                ' case-sensitively wherever it appears. A TEXTBOX filter "pozo"
                                ' with text a'b turns POZO into 'a''b'. Date filters insert the
                                ' picker value as text. Other types go through SqlNumericLiteral.
                                If oFiltro.tipoCampo = "DATETIMEPICKER" OrElse oFiltro.tipoCampo = "DATE" Then
                                    strQuery = Replace(strQuery, oFiltro.nomFiltro.Trim.ToUpper(), oFiltro.dtpFiltro.Value)
                                ElseIf oFiltro.tipoCampo = "NOMUSR" OrElse oFiltro.tipoCampo = "TEXTBOX" Then
                                    strQuery = Replace(strQuery, oFiltro.nomFiltro.Trim.ToUpper(), "'" + EscapeSql(oFiltro.txtFiltro.Text.Trim) + "'")
                                Else
                                    strQuery = Replace(strQuery, oFiltro.nomFiltro.Trim.ToUpper(), SqlNumericLiteral(oFiltro.txtFiltro.Text.Trim))
                                End If

                            Next
                            strQuery = Replace(strQuery, "@SUBEJE AND", "'")

                            ' Saves the user's edited filter rows. A failure here is ignored so
                            ' that the refresh still runs.
                            Try
                                species_historic.DataAdapter.Update(dtfilter)
                            Catch
                            End Try

                        Else 'si se le dio click a cancelar
                            Exit Sub
                        End If

                    End If

                    Dim dt_temp As New DataTable("Seleccion")
                    Try
                        ' Removes the previous work rows for this book before reloading. A failure
                        ' is ignored.
                        strSql = "DELETE FROM A967SEC WHERE CVE_BLOQ = " & Me.TAB_ENC.Trim
                        SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)
                    Catch
                    End Try

                    '---------- Substring hasta encontrar el From
                    strSql = Mid(strQuery.Trim.ToUpper, 1, InStr(strQuery.Trim.ToUpper, "FROM") - 1) & ", CAST(CASE SubCatCampo WHEN 0 THEN SUBSTRING(ID," & Me.TAB_ENC.Trim & ", LEN(ID)-2) END AS INT) AS CVE_BLOQ FROM " & Mid(strQuery.Trim.ToUpper, InStr(strQuery.Trim.ToUpper, "FROM"))

                    ' The SQL text above is the whole query upper-cased, including any quoted
                    ' values, with a computed CVE_BLOQ column spliced in before the first FROM.
                    ' The query must contain FROM: without it InStr returns 0, and Mid with length
                    ' -1 throws.
                    dt_temp.Clear()

                    Try
                        Dim cn As New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                        cn.Open()
                        cmd1 = New SqlClient.SqlCommand
                        cmd1.Connection = cn
                        ' 999 seconds allows for the long-running query that fills the work table.
                        cmd1.CommandTimeout = 999

                        ' cmd1 is kept after cn.Close and reused to reload the work rows further
                        ' down. SqlDataAdapter.Fill opens and closes a closed connection itself.
                        cmd1.CommandText = strSql
                        Dim sql_da = New SqlClient.SqlDataAdapter(cmd1)
                        sql_da.Fill(dt_temp)
                        cn.Close()

                    Catch ex As Exception
                        ' A failure of the main query closes the connection, reports the error and
                        ' stops before any of the SEC updates.
                        If cmd1 IsNot Nothing AndAlso cmd1.Connection IsNot Nothing Then cmd1.Connection.Close()
                        MessageBox.Show("Error al traer los datos a la tabla de trabajo: " + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub

                    End Try

                    '20-09-2016  =================================== ACtualizamos los campos SEC
                    '-- Vamos a hacer un update de la tabla de trabajo cuando sea un libro de pozos con campos SEC

                    strSqlSEC = "SELECT DISTINCT T.CVE_TAB, T.NUMCMP, T.NOMCMP FROM A944TBS T INNER JOIN A944TBS C ON C.CVE_TAB = T." & Me.TAB_ENC.Trim & " AND C.NUMCMP = T.NUMCMP AND C.TIPFUE = 300 WHERE T.TIPFUE = 200"

                    ' Only the first returned field's NUMCMP drives the statements below. When the
                    ' lookup returns no rows, the SEC adjustments are skipped entirely.
                    Dim dt_SecFields As DataTable = SqlHelper.ExecuteDatatable(strSqlSEC, CONFIG.CONN_STRING_BOOK)

                    If dt_SecFields IsNot Nothing AndAlso dt_SecFields.Rows.Count > 0 Then
                        strSql = "SELECT DISTINCT * FROM A967SEC WHERE CVE_BLOQ = " & Me.TAB_ENC.Trim & " AND A967SEC.NUMBER = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim
                        SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)

                        strSql = "UPDATE A967SEC SET CVE_BLOQ = " & Me.TAB_ENC.Trim &
                            ", NUMENC = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim &
                            " WHERE [Number] = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim
                        SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)

                        strSql = "SELECT DISTINCT * FROM A967SEC WHERE CVE_BLOQ = " & Me.TAB_ENC.Trim &
                            " AND [PARENTNAME] IN (SELECT NUMBER FROM A967SEC WHERE NOMTAB LIKE '%_SEC' AND CVE_BLOQ = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim & ")"
                        SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)

                        strSql = "UPDATE A967SEC SET CVE_BLOQ = " & Me.TAB_ENC.Trim &
                            ", PARENTTARGET = [PARENTNAME] WHERE [PARENTTARGET] IN (SELECT NUMBER FROM A967SEC WHERE NOMTAB LIKE '%_SEC' AND CVE_BLOQ = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim &
                            ") AND CVE_BLOQ = " & dt_SecFields.Rows(0).Item("NUMCMP").ToString.Trim
                        SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)
                    End If

                    'Aseguramos el desplegado inmediato
                    Application.DoEvents()

                    strSql = "SELECT DISTINCT * FROM A967SEC WHERE CVE_BLOQ = " & Me.TAB_ENC.Trim & " ORDER BY NUMENC"
                    cmd1.CommandText = strSql

                    ' Reuses cmd1 with the new text, and the adapter reopens its closed connection
                    ' for this fill.
                    sdaBloque = New SqlDataAdapter(cmd1)
                    dt_temp.Clear()
                    sdaBloque.Fill(dt_temp)

                    ' Stamps every work row of this book: FOL_ACT gets the book key, FOL_INIT gets
                    ' today's date as eight-digit yyyyMMdd text in the invariant culture, and
                    ' ULT_PAS gets the current user's initials.
                    strSql = "UPDATE A967SEC SET CVE_BLOQ = " & Me.TAB_ENC.Trim _
                        & ", FOL_ACT = " & Me.CVE_BLOQ _
                        & ", FOL_INIT = '" & Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'" _
                        & ", ULT_PAS = '" & gUsuario.Iniciales & "'" _
                        & " WHERE CVE_BLOQ = " & Me.TAB_ENC.Trim

                    SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)

                    Application.DoEvents()
                Else
                    Exit Sub
                End If


            Catch ex As Exception
                ' This handler adds the stack trace to the message. The Finally block still
                ' repaints the window after either outcome.
                MessageBox.Show("Error al Actualizar el Documento: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message + ex.StackTrace, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Application.DoEvents()
            End Try
        End Sub
        ''' <summary>
        ''' Returns the A967SEC rows whose CVE_BLOQ equals this book's key. It returns Nothing with
        ''' a message when CONFIG or its connection string is missing, when the book is not a
        ''' workspace, or on error.
        ''' </summary>
        Public Function getWorkSpaceReportTable() As DataTable
            Dim mnedt As DataTable = Nothing
            Try
                If CONFIG IsNot Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    If es_AreaTrabajo Then
                        Dim strSql As String = "SELECT * FROM A967SEC WHERE CVE_BLOQ = " & CVE_BLOQ

                        mnedt = SqlHelper.ExecuteDatatable(strSql, CONFIG.CONN_STRING_BOOK)
                    Else
                        MessageBox.Show("El libro seleccionado no es AREA DE TRABAJO", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("No se ha definido la Base de Datos", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

            Catch ex As Exception
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Return mnedt
        End Function
        Public Shared Function GetAllDescBloques() As DataTable
            Dim mnstdt As New DataTable
            Dim dtBloque As DataTable = Nothing
            Try

                ' A NULL STATUS counts as 'A', so books that were never stamped still appear.
                ' ORDER BY 2 sorts by DES_BLOQ.
                Const strsql As String = "SELECT CVE_BLOQ, DES_BLOQ FROM A902BLQ WHERE ISNULL(STATUS,'A') = 'A' ORDER BY 2"

                Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                econ.Open()
                Dim sqlcmd As New SqlCommand
                sqlcmd.Connection = econ
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = strsql

                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(mnstdt)
                dtBloque = mnstdt
                End Using

            Catch ex As Exception
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtBloque
        End Function

        Public Shared Function getBookIdFromName(ByVal bookName As String) As Integer
            ' Pure alias, with the same -1 convention for not found.
            Return getInternalBookId(bookName)
        End Function
        ''' <summary>
        ''' Exact, untrimmed match on des_bloq. It returns -1 when nothing matches or on error,
        ''' unlike GetBloquebyNombre, which returns 0 in those cases.
        ''' </summary>
        Public Shared Function getInternalBookId(ByVal bookName As String) As Integer

            Dim strsql As String = "SELECT cve_bloq " &
                "  FROM A902BLQ WHERE des_bloq = '" & EscapeSql(bookName) & "'"

            Dim mnedt_RPS As New DataTable
            Try
                Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                econ.Open()
                Dim sqlcmd As New SqlCommand
                sqlcmd.Connection = econ
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = strsql

                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(mnedt_RPS)
                If mnedt_RPS.Rows.Count > 0 Then
                    Return mnedt_RPS.Rows(0).Item("CVE_BLOQ")
                Else
                    Return -1
                End If
                End Using

            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try

        End Function
        Public Shared Function getTemplateFromBook(ByVal bookCode As Integer) As Integer

            ' Only books with status exactly 'A' count here. A NULL status is excluded, although
            ' GetAllDescBloques includes it.
            Dim strsql As String = "SELECT TAB_ENC FROM A902BLQ WHERE cve_bloq = " & bookCode & " AND status = 'A'"

            Dim mnedt_RPS As New DataTable
            Try
                Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                econ.Open()
                Dim sqlcmd As New SqlCommand
                sqlcmd.Connection = econ
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = strsql

                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(mnedt_RPS)
                If mnedt_RPS.Rows.Count > 0 Then
                    ' TAB_ENC is converted to Integer on return. A DBNull or non-numeric value
                    ' throws, is reported, and gives -1.
                    Return mnedt_RPS.Rows(0).Item("TAB_ENC")
                Else
                    Return -1
                End If
                End Using

            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try

        End Function
        ''' <summary>
        ''' Lists each A947LCP link for the document, together with its A945TBP table details and
        ''' four columns from the linked A902BLQ row. It returns an empty table when nothing matches
        ''' and Nothing on error.
        ''' </summary>
        Public Shared Function getBooksInfo_from_CveDoc(ByVal CVE_DOC As Integer) As DataTable
            Dim strsql As String = "SELECT B.CVE_BLOQ, B.DES_BLOQ, T.CVE_TAB, T.NOM_TAB, T.CVE_FOR, T.DES_FOR, C.T_ACT_Y1, C.T_ACT_Y2, C.T_INT_Y1, C.T_INT_Y2 " &
                                    " FROM A947LCP B INNER JOIN A945TBP T ON T.CVE_TAB = B.CVE_TAB INNER JOIN A902BLQ C ON C.CVE_BLOQ = B.CVE_BLOQ " &
                                    " WHERE B.CVE_DOC = " & CVE_DOC


            Dim dtBook As New DataTable
            Dim dtret As DataTable = Nothing
            Try
                Using econ As New SqlConnection(CONFIG.CONN_STRING_BOOK)

                econ.Open()
                Dim sqlcmd As New SqlCommand
                sqlcmd.Connection = econ
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = strsql
                Dim sqlda As New SqlDataAdapter(sqlcmd)
                sqlda.Fill(dtBook)

                dtret = dtBook
                End Using

            Catch ex As Exception
                MessageBox.Show("Error in: " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Return dtret
        End Function
        Public Shared Function getCveBloqfromTableName(ByVal TableName As String) As Integer

            Dim dt As DataTable = New DataTable
            Try

                ' Finds books whose CVE_DOC appears on any A864GLT row in the same CVE_GLOB group
                ' as an entry named TableName. The first unordered match is returned, and 0 means
                ' none was found or an error occurred.
                Dim SQL As String = "SELECT CVE_BLOQ FROM A902BLQ AS BL INNER JOIN A864GLT AS G ON BL.CVE_DOC = G.CVE_DOC WHERE G.CVE_GLOB IN(SELECT CVE_GLOB FROM A864GLT WHERE NOMGLB = '" & EscapeSql(TableName.Trim) & "')"

                Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                Dim cmd As SqlCommand

                conn.Open()
                cmd = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                Dim sqlda As SqlDataAdapter = New SqlDataAdapter(cmd)
                sqlda.Fill(dt)
                End Using

                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("CVE_BLOQ")) Then
                    Return dt.Rows(0).Item("CVE_BLOQ")
                Else
                    Return 0

                End If

            Catch ex As Exception
                MessageBox.Show("Error in : " + ex.TargetSite.Name + ControlChars.NewLine + ex.Message, gAppNameLong, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        'Devuelve el valor tal cual si es un numero; en otro caso como cadena SQL entre comillas
        Private Shared Function SqlNumericLiteral(ByVal value As String) As String
            Dim parsed As Decimal
            ' Float accepts a sign, a decimal point, an exponent and surrounding spaces, but not
            ' thousands separators. "12.5", "-3" and "1e3" pass through unchanged, while "1,5"
            ' becomes '1,5'.
            If value IsNot Nothing AndAlso Decimal.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, parsed) Then
                Return value
            End If
            ' A Nothing value fails TryParse, and concatenating the Nothing from EscapeSql yields
            ' two quote characters.
            Return "'" & EscapeSql(value) & "'"
        End Function

        'Duplica las comillas simples de un valor que se pega en una cadena SQL
        Private Shared Function EscapeSql(ByVal value As String) As String
            ' Nothing is handed back unchanged so that callers concatenating the result do not
            ' throw. Otherwise a'b becomes a''b.
            If value Is Nothing Then
                Return value
            End If
            Return value.Replace("'", "''")
        End Function
    End Class
End Namespace
