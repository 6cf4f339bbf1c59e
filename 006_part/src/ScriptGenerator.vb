' Generates and runs a database script for one configured table id. GenerateScript reads the
' configuration row through the shared AppGlobals adapter, builds a source connection string into
' QueryConnection, and loads the column metadata of the generated table. It then fills OraTable
' with the source's columns, through Oraconsulta (an Oracle connection, pTipo 1) or through
' FillTabla (a CLS_DATA connection, any other pTipo), and ValidaExiste checks each target column
' against OraTable. Columns that pass are assembled into parallel list fragments and spliced into
' one long script, which runs on the system connection and may be followed by an index statement
' and a final statement keyed by the id. QueryConnection must be set before either loader runs,
' and OraTable must be loaded before ValidaExiste is called.
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' State lives in the two fields and each GenerateScript call overwrites both, so overlapping calls
''' on one instance would share them.
''' </summary>
Public NotInheritable Class ScriptGenerator
    ''' <summary>
    ''' Source connection string, written by GenerateScript and read by Oraconsulta and FillTabla;
    ''' its layout differs by pTipo (formatted template for pTipo 1, plain concatenation otherwise).
    ''' </summary>
    Private QueryConnection As String
    ''' <summary>
    ''' Source column list searched on its NAME column by ValidaExiste; replaced by Oraconsulta or
    ''' FillTabla on each run.
    ''' </summary>
    Private OraTable As DataTable

#Region "FUNCIONES"

    ''' <summary>
    ''' pId_Tabla selects the configuration rows, is appended to the generated table name and is
    ''' written into inserted values. pTipo 1 takes the Oracle path and any other value takes the
    ''' CLS_DATA path with a four-part source name. pImportaTablas only decides whether the index
    ''' statement runs. Errors are caught and shown in a message box instead of being rethrown, so
    ''' callers get no failure signal.
    ''' </summary>
    Public Sub GenerateScript(ByVal pId_Tabla As Integer, ByVal pImportaTablas As Boolean, ByVal pTipo As Integer)
        Dim v_Nombre_Tabla As String
        Dim v_Servidor, v_BaseDatos, v_Objeto, v_Tabla_Origen, v_Esquema As String
        Dim v_Script As String
        Dim dro_Registro As DataRow
        Dim v_Tipo_Dato As String
        Dim v_Campos As String = String.Empty
        Dim v_Campos_Comillas As String = String.Empty
        Dim v_Campo_Llave As String
        Dim v_Campos_Select As String = String.Empty
        Dim v_Condicion As String = String.Empty
        Dim v_Campos_Valores As String = String.Empty
        Dim v_Campos_Asignacion As String = String.Empty
        Dim v_Valores_Insert As String = String.Empty
        Dim v_Campos_Llave As String = String.Empty
        Dim v_Condicion_Join As String = String.Empty
        Dim dtb_Columnas As DataTable
        Dim v_Definicion_Campos, v_Primer_Campo, v_SQL_Indice, v_SQL As String
        Dim dtb_Table As DataTable
        Dim v_Longitud As Integer
        Dim v_Tipo_Llave, v_Nombre_Indice, v_Nombre_Campo As String
        Dim dtb_Existe As DataTable
        Dim v_Sentencia_Tabla As String
        Dim v_Registro As DataRow()
        Dim v_Campos_Sin_Comillas As String

        Try
            ' The generated table name is a fixed prefix followed by the id, e.g. id 42 gives the
            ' prefix then 42; this one name feeds the metadata query, the index name and every
            ' generated statement.
            v_Nombre_Tabla = StringResources.a(-439606453) & pId_Tabla

            ' The shared adapter's command text is overwritten here and twice more below, so other
            ' users of that adapter see whatever query this method set last.
            AppGlobals.PrimaryData.DataAdapter.SelectCommand.CommandText = StringResources.a(-439606434) & pId_Tabla
            dtb_Table = New DataTable(StringResources.a(-439606398))
            AppGlobals.PrimaryData.DataAdapter.Fill(dtb_Table)

            ' If there is no configuration row, or a required field is blank after Trim, the
            ' method shows the same warning and exits before any source query runs.
            If dtb_Table.Rows.Count > 0 Then
                dro_Registro = dtb_Table.Rows(0)
                If pTipo = 1 Then
                    ' For pTipo 1 each field listed here must be non-blank after Trim; any blank
                    ' one shows the warning and exits.
                    If dro_Registro(StringResources.a(-439606294)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439606278)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439606325)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439606309)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439607253)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439606309)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439607234)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439607285)).ToString().Trim() = String.Empty OrElse dro_Registro(StringResources.a(-439607269)).ToString().Trim() = String.Empty Then
                        MessageBox.Show(StringResources.a(-439607095), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    v_Servidor = dro_Registro(StringResources.a(-439606294)).ToString().Trim()
                    v_BaseDatos = dro_Registro(StringResources.a(-439606309)).ToString().Trim()
                    v_Tabla_Origen = dro_Registro(StringResources.a(-439607253)).ToString().Trim()
                    ' This value is read without Trim, unlike its neighbours, so surrounding
                    ' spaces pass into the connection string unchanged.
                    Dim v_Conexion_A As String = dro_Registro(StringResources.a(-439607234)).ToString()
                    Dim v_Conexion_B As String = dro_Registro(StringResources.a(-439607285)).ToString().Trim()
                    Dim v_Conexion_C As String = dro_Registro(StringResources.a(-439607269)).ToString().Trim()
                    v_Esquema = dro_Registro(StringResources.a(-439606278)).ToString().Trim()

                    ' The six values fill the template's numbered placeholders in the order given,
                    ' so reordering the arguments moves values between slots; the last value is
                    ' also read untrimmed.
                    QueryConnection = String.Format(StringResources.a(-439607186), v_Conexion_B, v_Servidor, v_Conexion_C, v_Conexion_A, v_Esquema, dro_Registro(StringResources.a(-439606325)).ToString())
                Else
                    ' The non-Oracle path also requires the object field, which becomes the third
                    ' part of the four-part source name used in later statements.
                    If dro_Registro(StringResources.a(-439606294)).ToString().Trim() <> String.Empty AndAlso dro_Registro(StringResources.a(-439606278)).ToString().Trim() <> String.Empty AndAlso dro_Registro(StringResources.a(-439606325)).ToString().Trim() <> String.Empty AndAlso dro_Registro(StringResources.a(-439606309)).ToString().Trim() <> String.Empty AndAlso dro_Registro(StringResources.a(-439606925)).ToString().Trim() <> String.Empty AndAlso dro_Registro(StringResources.a(-439607253)).ToString().Trim() <> String.Empty Then
                        v_Servidor = dro_Registro(StringResources.a(-439606294)).ToString().Trim()
                        v_BaseDatos = dro_Registro(StringResources.a(-439606309)).ToString().Trim()
                        v_Objeto = dro_Registro(StringResources.a(-439606925)).ToString().Trim()
                        v_Tabla_Origen = dro_Registro(StringResources.a(-439607253)).ToString().Trim()

                        ' Here the connection string is plain concatenation of server, two
                        ' configuration fields and database, separated by fixed resource strings.
                        QueryConnection = StringResources.a(-439602638) & v_Servidor & StringResources.a(-439602584) & dro_Registro(StringResources.a(-439606278)).ToString().Trim() & StringResources.a(-439602610) & dro_Registro(StringResources.a(-439606325)).ToString().Trim() & StringResources.a(-439602605) & v_BaseDatos
                    Else
                        MessageBox.Show(StringResources.a(-439607095), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            Else
                MessageBox.Show(StringResources.a(-439607095), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Column metadata for the generated table is read with the same query prefix that
            ' FillTabla uses for the source table, so target and source rows can be matched on
            ' NAME.
            AppGlobals.PrimaryData.DataAdapter.SelectCommand.CommandText = StringResources.a(-439606976) & v_Nombre_Tabla & "'"
            dtb_Columnas = New DataTable(StringResources.a(-439606843))
            AppGlobals.PrimaryData.DataAdapter.Fill(dtb_Columnas)

            ' Either path replaces OraTable. If the Oracle lookup fails, OraTable is set to Nothing.
            ' If FillTabla fails before the assignment, OraTable keeps its previous contents, which
            ' is Nothing on the first call. ValidaExiste then returns False for every column.
            If pTipo = 1 Then
                Call Oraconsulta(v_Esquema, v_Tabla_Origen)
            Else
                Call FillTabla(v_Tabla_Origen)
            End If

            ' The index name starts as a prefix plus the table name and gains one separator and
            ' key name per key found, e.g. two keys append both names in configuration-row order.
            v_Nombre_Indice = StringResources.a(-439606824) & v_Nombre_Tabla

            ' Each configuration row for this id contributes at most one key column; rows with a
            ' blank key field are skipped.
            For Each dro_Registro In dtb_Table.Rows
                v_Campo_Llave = dro_Registro(StringResources.a(-439605715)).ToString().Trim()
                If Not v_Campo_Llave Is Nothing AndAlso v_Campo_Llave.Trim() <> String.Empty Then
                    ' The key must match a NAME in the target metadata; a key name containing a
                    ' single quote ends the filter literal early and Select throws into the Catch.
                    v_Registro = dtb_Columnas.Select("NAME = '" & v_Campo_Llave.Trim() & "'", String.Empty, DataViewRowState.CurrentRows)
                    If v_Registro.Length > 0 Then
                        v_Tipo_Llave = UCase(v_Registro(0)(StringResources.a(-439605751)).ToString().Trim())
                        v_Nombre_Indice = v_Nombre_Indice & StringResources.a(-439605735) & v_Campo_Llave.Trim()
                        v_Campos_Llave = v_Campos_Llave & StringResources.a(-439605743) & v_Campo_Llave.Trim() & StringResources.a(-439605655)
                        ' The key's upper-cased type picks the condition form: the three listed
                        ' types use one pattern and every other type uses the alternative pattern.
                        If v_Tipo_Llave = StringResources.a(-439605633) Or v_Tipo_Llave = StringResources.a(-439605644) Or v_Tipo_Llave = StringResources.a(-439605691) Then
                            v_Condicion = v_Condicion & StringResources.a(-439605671) & v_Campo_Llave & StringResources.a(-439605589) & v_Campo_Llave & StringResources.a(-439605576)
                        Else
                            v_Condicion = v_Condicion & StringResources.a(-439605743) & v_Campo_Llave & StringResources.a(-439605621) & v_Campo_Llave & StringResources.a(-439605601)
                        End If
                    Else
                        ' A key missing from the target metadata ends the method silently, with no
                        ' message and no script executed.
                        Exit Sub
                    End If
                End If
            Next

            ' Removes the last four characters of the accumulated condition, e.g. a 30-character
            ' string becomes 26; with no key fragments the length argument is -4, Mid throws
            ' ArgumentException, and the Catch reports it.
            v_Condicion = Mid(v_Condicion, 1, v_Condicion.Length - 4)
            ' Same trimming for the key column list, two characters this time, with the same
            ' exception when no key was collected.
            v_Campos_Llave = Mid(v_Campos_Llave, 1, v_Campos_Llave.Length - 2)

            If dtb_Columnas.Rows.Count > 0 Then
                v_Definicion_Campos = String.Empty
                ' The first metadata row's name is taken whether or not that column passes the
                ' filters below, and it is reused in several generated statements.
                v_Primer_Campo = dtb_Columnas.Rows(0)(StringResources.a(-439605613)).ToString().Trim()

                For Each dro_Registro In dtb_Columnas.Rows
                    v_Tipo_Dato = dro_Registro(StringResources.a(-439605751)).ToString().Trim()
                    v_Nombre_Campo = dro_Registro(StringResources.a(-439605613)).ToString().Trim()

                    ' Only columns whose upper-cased type appears in this list are considered; any
                    ' other type is left out of every fragment.
                    If UCase(v_Tipo_Dato) = StringResources.a(-439605633) Or UCase(v_Tipo_Dato) = StringResources.a(-439605644) Or UCase(v_Tipo_Dato) = StringResources.a(-439605691) Or UCase(v_Tipo_Dato) = StringResources.a(-439605535) Or UCase(v_Tipo_Dato) = StringResources.a(-439605513) Or UCase(v_Tipo_Dato) = StringResources.a(-439605557) Or UCase(v_Tipo_Dato) = StringResources.a(-439605538) Or UCase(v_Tipo_Dato) = StringResources.a(-439605457) Or UCase(v_Tipo_Dato) = StringResources.a(-439605472) Or UCase(v_Tipo_Dato) = StringResources.a(-439605492) Or UCase(v_Tipo_Dato) = StringResources.a(-439605474) Or UCase(v_Tipo_Dato) = StringResources.a(-439605488) Or UCase(v_Tipo_Dato) = StringResources.a(-439605405) OrElse UCase(v_Tipo_Dato) = StringResources.a(-439605383) OrElse UCase(v_Tipo_Dato) = StringResources.a(-439605427) OrElse UCase(v_Tipo_Dato) = StringResources.a(-439605472) OrElse UCase(v_Tipo_Dato) = StringResources.a(-439605438) OrElse UCase(v_Tipo_Dato) = StringResources.a(-439605423) Then
                        ' A column must also not be a reserved name and must exist in OraTable, so
                        ' target columns absent from the source are dropped without notice.
                        If Not LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.isReservedName(v_Nombre_Campo) AndAlso ValidaExiste(v_Nombre_Campo) Then
                            ' For the four length-bearing types with a non-null length, the length
                            ' branch runs; a DBNull length or any other listed type goes to the
                            ' Else branch, which writes no length.
                            If Not IsDBNull(dro_Registro(StringResources.a(-439605341))) AndAlso (UCase(v_Tipo_Dato) = StringResources.a(-439605633) Or UCase(v_Tipo_Dato) = StringResources.a(-439605691) Or UCase(v_Tipo_Dato) = StringResources.a(-439605644) Or UCase(v_Tipo_Dato) = StringResources.a(-439605423)) Then
                                ' A non-numeric length or one below -1 drops the column entirely,
                                ' because this If has no Else.
                                If IsNumeric(dro_Registro(StringResources.a(-439605341))) AndAlso CInt(dro_Registro(StringResources.a(-439605341))) >= -1 Then
                                    v_Campos = v_Campos & StringResources.a(-439605372) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605348)
                                    v_Campos_Comillas = v_Campos_Comillas & StringResources.a(-439605743) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605356)
                                    v_Longitud = CInt(dro_Registro(StringResources.a(-439605341)))
                                    ' A length of -1 is written as a fixed resource string and any
                                    ' other length as its number, e.g. 50 appears as 50.
                                    v_Definicion_Campos = v_Definicion_Campos & (StringResources.a(-439605269) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439600557) & v_Tipo_Dato & StringResources.a(-439605253) & If(v_Longitud = -1, StringResources.a(-439605261), v_Longitud) & StringResources.a(-439605303) & StringResources.a(-439605311))
                                    v_Campos_Valores = v_Campos_Valores & StringResources.a(-439605671) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605288)
                                    v_Campos_Asignacion = v_Campos_Asignacion & StringResources.a(-439605743) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606226) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606212)
                                    v_Valores_Insert = v_Valores_Insert & StringResources.a(-439606221) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606212)
                                    v_Campos_Select = v_Campos_Select & StringResources.a(-439606267) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605288)
                                    v_Condicion_Join = v_Condicion_Join & StringResources.a(-439606267) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606256) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606184)
                                End If
                            Else
                                ' Columns without a length build the same set of fragments, but
                                ' the type carries no length and several fragments use different
                                ' prefixes and suffixes than the length branch.
                                v_Campos = v_Campos & StringResources.a(-439605372) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605348)
                                v_Campos_Comillas = v_Campos_Comillas & StringResources.a(-439605743) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605356)
                                v_Longitud = 0
                                v_Definicion_Campos = v_Definicion_Campos & StringResources.a(-439605269) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439600557) & v_Tipo_Dato & StringResources.a(-439605311)
                                v_Campos_Valores = v_Campos_Valores & StringResources.a(-439605743) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605356)
                                v_Campos_Asignacion = v_Campos_Asignacion & StringResources.a(-439605743) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605621) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605348)
                                v_Valores_Insert = v_Valores_Insert & StringResources.a(-439605372) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605348)
                                v_Campos_Select = v_Campos_Select & StringResources.a(-439606102) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439605356)
                                v_Condicion_Join = v_Condicion_Join & StringResources.a(-439606102) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606085) & dro_Registro(StringResources.a(-439605613)).ToString().Trim() & StringResources.a(-439606138)
                            End If
                        End If
                    End If
                Next

                ' Removes the single trailing character left by the last fragment; if no column
                ' passed the filters the string is empty, Mid gets -1 and throws into the Catch.
                v_Campos = Mid(v_Campos, 1, v_Campos.Length - 1)
                v_Campos_Valores = Mid(v_Campos_Valores, 1, v_Campos_Valores.Length - 1)
                ' Instead of being trimmed, the insert values list is closed by appending the
                ' table id and the current user's login, so each inserted row carries both.
                v_Valores_Insert = v_Valores_Insert & pId_Tabla & StringResources.a(-439606119) & AppGlobals.CurrentUser.Login & StringResources.a(-439606042)
                ' The assignment list keeps its trailing fragment text and is closed with a fixed
                ' resource string instead of being trimmed.
                v_Campos_Asignacion &= StringResources.a(-439606069)
                v_Campos_Select = Mid(v_Campos_Select, 1, v_Campos_Select.Length - 1)
                ' The join condition loses its last four characters, like the key condition above.
                v_Condicion_Join = Mid(v_Condicion_Join, 1, v_Condicion_Join.Length - 4)

                ' Existence check for the generated table name; whether it returns any row decides
                ' which of two opening statements the script uses.
                v_SQL = StringResources.a(-439606060) & v_Nombre_Tabla & StringResources.a(-439606007)
                v_SQL &= StringResources.a(-439605999)
                AppGlobals.PrimaryData.DataAdapter.SelectCommand.CommandText = v_SQL
                dtb_Existe = New DataTable(StringResources.a(-439605899))
                AppGlobals.PrimaryData.DataAdapter.Fill(dtb_Existe)

                If dtb_Existe.Rows.Count > 0 Then
                    v_Sentencia_Tabla = StringResources.a(-439605947) & v_Nombre_Tabla & StringResources.a(-439605835)
                Else
                    v_Sentencia_Tabla = StringResources.a(-439605878) & v_Nombre_Tabla & StringResources.a(-439605835)
                End If

                v_Script = StringResources.a(-439604681)
                ' Now is converted with the current culture, so the timestamp text in the script
                ' depends on the machine's date format.
                v_Script = v_Script & StringResources.a(-439604626) & Now & StringResources.a(-439605311)
                v_Script &= StringResources.a(-439604617)
                v_Script &= StringResources.a(-439604595)
                v_Script &= StringResources.a(-439604485)
                v_Script &= v_Sentencia_Tabla
                v_Script &= StringResources.a(-439604446)
                v_Script &= StringResources.a(-439604451)
                v_Script &= StringResources.a(-439604462)
                v_Script &= StringResources.a(-439604380)
                v_Script &= StringResources.a(-439604318)
                v_Script &= StringResources.a(-439604333)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439604229)
                v_Script &= StringResources.a(-439604272)
                v_Script &= StringResources.a(-439605186)
                v_Script &= v_Definicion_Campos
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439605230)
                v_Script &= StringResources.a(-439605135)
                v_Script &= StringResources.a(-439605167)
                v_Script &= StringResources.a(-439605072)
                v_Script &= StringResources.a(-439605102)
                v_Script &= StringResources.a(-439605006)
                v_Script &= StringResources.a(-439605040)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439604944)
                v_Script &= StringResources.a(-439604895)
                v_Script &= StringResources.a(-439604818)
                v_Script &= StringResources.a(-439604839)
                v_Script &= StringResources.a(-439605311)
                v_Script = v_Script & StringResources.a(-439604790) & v_Primer_Campo & StringResources.a(-439603672) & v_Nombre_Tabla & StringResources.a(-439603655)
                v_Script &= StringResources.a(-439603697)
                v_Script &= StringResources.a(-439605311)

                If pTipo = 1 Then
                    ' Only pTipo 1 builds a copy of the quoted column list without its last
                    ' character; the other path uses the quoted list as it stands.
                    v_Campos_Sin_Comillas = Mid(v_Campos_Comillas, 1, v_Campos_Comillas.Length - 1)
                    v_Script = v_Script & String.Format(StringResources.a(-439603589), v_Campos_Sin_Comillas, v_Nombre_Tabla) & StringResources.a(-439605311)
                    v_Script &= StringResources.a(-439603542)
                    ' Two resource strings are stripped from the copied list before it is embedded
                    ' with server, database, schema and source table.
                    v_Script = v_Script & StringResources.a(-439603534) & v_Servidor & StringResources.a(-439603566) & v_BaseDatos & StringResources.a(-439603478) & v_Campos_Sin_Comillas.Replace(StringResources.a(-439605743), String.Empty).Replace(StringResources.a(-439603463), String.Empty) & StringResources.a(-439603471) & v_Esquema & StringResources.a(-439603516) & v_Tabla_Origen & StringResources.a(-439603492)
                End If

                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439603503)
                v_Script &= StringResources.a(-439603406)

                If pTipo = 1 Then
                    ' Both paths emit the same first statement; only the non-Oracle path appends
                    ' the four-part source name built from server, database, object and source
                    ' table joined by one repeated separator.
                    v_Script = v_Script & StringResources.a(-439603456) & v_Nombre_Tabla & StringResources.a(-439603350) & v_Campos_Comillas & StringResources.a(-439603359)
                    v_Script = v_Script & StringResources.a(-439603291) & v_Campos_Comillas & StringResources.a(-439600557) & pId_Tabla & StringResources.a(-439606119) & AppGlobals.CurrentUser.Login & StringResources.a(-439603313)
                Else
                    v_Script = v_Script & StringResources.a(-439603456) & v_Nombre_Tabla & StringResources.a(-439603350) & v_Campos_Comillas & StringResources.a(-439603359)
                    v_Script = v_Script & StringResources.a(-439603291) & v_Campos_Comillas & StringResources.a(-439600557) & pId_Tabla & StringResources.a(-439606119) & AppGlobals.CurrentUser.Login & StringResources.a(-439603312) & v_Servidor & StringResources.a(-439603206) & v_BaseDatos & StringResources.a(-439603206) & v_Objeto & StringResources.a(-439603206) & v_Tabla_Origen & StringResources.a(-439603655)
                End If

                v_Script &= StringResources.a(-439603216)
                v_Script &= StringResources.a(-439605311)
                v_Script = v_Script & StringResources.a(-439604163) & v_Nombre_Tabla & StringResources.a(-439604217)
                v_Script &= StringResources.a(-439604120)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439604082)
                v_Script &= StringResources.a(-439604066)
                v_Script &= StringResources.a(-439603406)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439603987)
                v_Script &= StringResources.a(-439603961)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439603797)
                v_Script &= StringResources.a(-439603823)

                If pTipo = 1 Then
                    ' pTipo 1 reads from the generated table itself; the other path reads from the
                    ' four-part source name joined to the generated table. Both use
                    ' v_Condicion_Join and place v_Primer_Campo in the trailing clause.
                    v_Script = v_Script & StringResources.a(-439603716) & v_Campos_Select & StringResources.a(-439603774) & v_Nombre_Tabla & StringResources.a(-439610821) & v_Condicion_Join & StringResources.a(-439610873) & v_Primer_Campo & StringResources.a(-439610864)
                Else
                    v_Script = v_Script & StringResources.a(-439603716) & v_Campos_Select & StringResources.a(-439610753) & v_Servidor & StringResources.a(-439603206) & v_BaseDatos & StringResources.a(-439603206) & v_Objeto & StringResources.a(-439603206) & v_Tabla_Origen & StringResources.a(-439610768) & v_Nombre_Tabla & StringResources.a(-439610821) & v_Condicion_Join & StringResources.a(-439610873) & v_Primer_Campo & StringResources.a(-439610864)
                End If

                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439610794)
                v_Script &= StringResources.a(-439610740)
                v_Script = v_Script & StringResources.a(-439610655) & v_Campos & StringResources.a(-439605311)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439610675)
                v_Script &= StringResources.a(-439610588)
                v_Script &= StringResources.a(-439605311)
                ' The update text combines the assignment list with the key condition built in the
                ' key loop.
                v_Script = v_Script & StringResources.a(-439610610) & v_Nombre_Tabla & StringResources.a(-439610605) & v_Campos_Asignacion & StringResources.a(-439610522) & v_Condicion & StringResources.a(-439605311)
                v_Script &= StringResources.a(-439610504)
                v_Script &= StringResources.a(-439610459)
                v_Script &= StringResources.a(-439610468)
                v_Script &= StringResources.a(-439610398)
                v_Script &= StringResources.a(-439611353)
                v_Script &= StringResources.a(-439611377)
                v_Script &= StringResources.a(-439610468)
                ' The insert pairs the quoted column list with v_Valores_Insert, whose last values
                ' are the table id and login added earlier.
                v_Script = v_Script & StringResources.a(-439611370) & v_Nombre_Tabla & StringResources.a(-439611277) & v_Campos_Comillas & StringResources.a(-439611319) & v_Valores_Insert & StringResources.a(-439611264)
                v_Script &= StringResources.a(-439611242)
                v_Script &= StringResources.a(-439611173)
                v_Script &= StringResources.a(-439611353)
                v_Script &= StringResources.a(-439611135)
                v_Script &= StringResources.a(-439611031)
                v_Script &= StringResources.a(-439611049)
                v_Script &= StringResources.a(-439610896)
                v_Script = v_Script & StringResources.a(-439609823) & v_Campos & StringResources.a(-439605311)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439609847)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439609835)
                v_Script &= StringResources.a(-439609782)
                v_Script &= StringResources.a(-439605311)

                If pTipo = 1 Then
                    v_Script = v_Script & StringResources.a(-439609670) & v_Nombre_Tabla & StringResources.a(-439609724) & v_Nombre_Tabla & StringResources.a(-439609706) & v_Condicion_Join & StringResources.a(-439609655) & v_Primer_Campo & StringResources.a(-439610864)
                Else
                    v_Script = v_Script & StringResources.a(-439609670) & v_Nombre_Tabla & StringResources.a(-439609724) & v_Nombre_Tabla & StringResources.a(-439609645) & v_Servidor & StringResources.a(-439603206) & v_BaseDatos & StringResources.a(-439603206) & v_Objeto & StringResources.a(-439603206) & v_Tabla_Origen & StringResources.a(-439609544) & v_Condicion_Join & StringResources.a(-439609655) & v_Primer_Campo & StringResources.a(-439610864)
                End If

                v_Script &= StringResources.a(-439609596)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439609479)
                v_Script &= StringResources.a(-439605311)
                v_Script &= StringResources.a(-439604082)
                If pTipo = 1 Then
                    ' This extra fragment is added only on the Oracle path.
                    v_Script &= StringResources.a(-439609471)
                End If
                v_Script &= StringResources.a(-439609371)

                ' The whole script runs as a single command on the system connection; an error
                ' here skips the index and the final statement and goes to the Catch.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(v_Script, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                ' The index covers the key columns collected in the key loop, under the name built
                ' there.
                If pImportaTablas Then
                    v_SQL_Indice = StringResources.a(-439609351)
                    v_SQL_Indice = v_SQL_Indice & StringResources.a(-439609398) & v_Nombre_Indice & StringResources.a(-439609380) & v_Nombre_Tabla & StringResources.a(-439611277) & v_Campos_Llave & StringResources.a(-439611264)
                    v_SQL_Indice &= StringResources.a(-439610327)
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(v_SQL_Indice, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                End If

                ' The last statement combines the generated table name with the id; it runs only
                ' after the script, and the index when requested, executed without error.
                v_SQL = StringResources.a(-439610316) & v_Nombre_Tabla & StringResources.a(-439610297) & pId_Tabla
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(v_SQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If

        Catch ex As Exception
            ' Any failure in this method ends here with a message naming the failing method;
            ' statements already executed are not undone here.
            MessageBox.Show(StringResources.a(-439610196) & ex.TargetSite.Name.Trim() & vbCrLf & ex.Message, "ModImportadorOracle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the source column list for the non-Oracle path through CLS_DATA with QueryConnection,
    ''' using the metadata query prefix also used for the target, so ValidaExiste can match its rows
    ''' on NAME.
    ''' </summary>
    Private Sub FillTabla(ByVal pNombreTabla As String)
        Try
            Dim v_Data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(QueryConnection)
            v_Data.SetDataAdapter_(StringResources.a(-439606976) & pNombreTabla & "'")

            OraTable = New DataTable("Oracle_Tabla")
            v_Data.DataAdapter.Fill(OraTable)

        Catch ex As Exception
            MessageBox.Show("Sub: " & ex.TargetSite.Name.Trim() & vbCrLf & ex.Message, "ModImportadorOracle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens an Oracle connection with QueryConnection and fills OraTable from a query formatted
    ''' with schema and table name; on failure OraTable is cleared and the error is shown.
    ''' </summary>
    Private Sub Oraconsulta(ByVal pEsquema As String, ByVal pTabla As String)
        Dim COn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        Dim DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter

        Try

            COn = New OracleConnection(QueryConnection)
            COn.Open()

            DA = New OracleDataAdapter(String.Format(StringResources.a(-439610085), pEsquema, pTabla), COn)
            Dim DS As New DataSet

            DA.Fill(DS, "Oracle_Tabla")

            ' Tables(0) is the table just filled under the name Oracle_Tabla, since the new
            ' DataSet held none before.
            OraTable = DS.Tables(0)

            COn.Close()
        Catch ex As Exception
            OraTable = Nothing
            MessageBox.Show("Sub: " & ex.TargetSite.Name.Trim() & vbCrLf & ex.Message, "ModImportadorOracle", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in the Catch; calling Close again on an already
            ' closed ADO.NET connection has no effect.
            If COn IsNot Nothing Then
                COn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when OraTable holds at least one row whose NAME equals the trimmed column name.
    ''' </summary>
    Private Function ValidaExiste(ByVal pNombreCampo As String) As Boolean
        Dim v_Registro As DataRow()
        Try

            ' The name goes into the filter text unescaped; DataTable.Select compares strings
            ' case-insensitively unless the table's CaseSensitive is set.
            v_Registro = OraTable.Select("NAME = '" & pNombreCampo.Trim & "'", String.Empty, DataViewRowState.CurrentRows)
            If v_Registro.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' On any exception, such as OraTable being Nothing, a message box appears for that
            ' column and the function ends without Return, so Visual Basic yields the default
            ' False.
            MessageBox.Show("Function: " & ex.TargetSite.Name.Trim() & vbCrLf & ex.Message, "ModImportadorOracle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
