Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBOOK.DataLayer


    ''' <summary>
    ''' Each instance mirrors one DOCUMENTOS_NUM row. The constructors fill it in one of three ways:
    ''' from defaults, from a lookup by ID, or from a DataRow. The script builders turn its
    ''' properties into INSERT and UPDATE text. The shared FindBy family works the other way,
    ''' turning a probe instance into a WHERE clause and the resulting rows back into instances.
    ''' Several values written to SQL here (m_Cve_Doc, m_Tipo_Sec, m_Nombre, m_DefValue,
    ''' m_DisplayFormat, m_EnvironmentVariable, FunctionInParameters, FunctionOutParameters) are
    ''' members of CLS_BaseTemplateField, so the generated text also depends on state held in the
    ''' base type.
    ''' </summary>
    Public Class CLS_Doc_Num03
        Inherits CLS_BaseTemplateField


#Region " Propiedades "

        'Estos valores son diferentes y propios de éste tipo de campo
#Region  "Propiedades específicas del tipo de dato"
        ''' <summary>
        ''' Connection used by the parameterless Insert, Update and Delete and by the ID lookup in
        ''' Load_Data. Every constructor assigns it from CONFIG.SystemConnectionString as its first
        ''' step. The shared FindBy and SimpleHelp_FindBy forms without a connection argument read
        ''' CONFIG directly, not this property.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Key of the row. The ID-based UPDATE of both DOCUMENTOS_NUM and DOCUMENTOS and the DELETE
        ''' select rows by ID_NUM equal to this value, and it is not in the INSERT column list. It
        ''' stays 0 when the object was built with New() or when the ID lookup found no row, and in
        ''' that case an update or delete targets ID_NUM=0.
        ''' </summary>
        Public Property Id_Num As Integer
        ''' <summary>
        ''' Written to DATO_NUM in both DOCUMENTOS_NUM and DOCUMENTOS. It loads trimmed, and a NULL
        ''' column arrives as an empty string because DBNull.ToString returns "".
        ''' </summary>
        Public Property Dato_Num As String = String.Empty
        ''' <summary>
        ''' Numeric C_NUM value, written unquoted to both tables. Because 0 is its default, FindBy
        ''' cannot produce a C_NUM=0 condition.
        ''' </summary>
        Public Property C_Num As Integer

        ''' <summary>
        ''' Single-character O_NUM flag. The '0' default is also the "not set" marker in the FindBy
        ''' filters. Load_Data only replaces it when the column is non-blank, so NULL or whitespace
        ''' keeps '0'.
        ''' </summary>
        Public Property O_Num As Char = "0"c

        ''' <summary>
        ''' Screen position stored in COORD_X and COORD_Y. The Short values are widened to Integer
        ''' when spliced into SQL, and a position of 0 equals the default, so it never becomes a
        ''' FindBy condition.
        ''' </summary>
        Public Property Coord_X As Short
        Public Property Coord_Y As Short
        ''' <summary>
        ''' Stored in IDX_TAB. It is also one of the five values SimpleHelp_FindBy copies into its
        ''' lightweight results, and the only one of them guarded against DBNull there.
        ''' </summary>
        Public Property Idx_Tab As Short

        ''' <summary>
        ''' With the default of 112, a new instance inserted without changes writes WIDTH=112. A
        ''' FindBy probe whose Width is 112 adds no WIDTH condition, while any other value,
        ''' including 0, does.
        ''' </summary>
        Public Property Width As Short = 112

        ''' <summary>
        ''' Written to NOM_COL. The template-wide GetUpdateScript overloads match rows by NOM_COL
        ''' against their FieldName argument, not against this property, yet they still set NOM_COL
        ''' to this value on every row they match.
        ''' </summary>
        Public Property Nom_Col As String = String.Empty
        ''' <summary>
        ''' Goes to VALIDA in DOCUMENTOS_NUM and to VAL_CAMPO in DOCUMENTOS, so the two tables carry
        ''' the same text under different column names.
        ''' </summary>
        Public Property Valida As String = String.Empty
        ''' <summary>
        ''' Cmp_Padre, Cmp_Filtro and Cmp_Binding are written, escaped and quoted, to same-named
        ''' columns in both tables. Their defaults are empty, so in FindBy any non-blank value
        ''' becomes an equality condition.
        ''' </summary>
        Public Property Cmp_Padre As String = String.Empty
        Public Property Cmp_Filtro As String = String.Empty
        ''' <summary>
        ''' Written to the PLANTILLA column. The template-wide updates filter on a TEMPLATE column
        ''' using their TemplateId argument instead, so changing Plantilla does not change which
        ''' rows those updates reach.
        ''' </summary>
        Public Property Plantilla As Integer
        Public Property Cmp_Binding As String = String.Empty
        ''' <summary>
        ''' Llave, Oculto, SoloLectura and FuncionAutomatica default to the text "0", and Load_Data
        ''' only overwrites them from non-blank columns. A NULL or blank value in the database
        ''' therefore reads back as "0" and is written back as '0' on the next insert or update.
        ''' </summary>
        Public Property Llave As String = "0"
        ''' <summary>
        ''' TAB_BNG in both tables, written as a bare number.
        ''' </summary>
        Public Property Tab_Bng As Integer
        Public Property Oculto As String = "0"
        ''' <summary>
        ''' Starts True and is written to ACTUALIZA_CHECKA as the text '1' or '0'. It is in the
        ''' INSERT and in the DOCUMENTOS statements of the updates, but not in their DOCUMENTOS_NUM
        ''' statements.
        ''' </summary>
        Public Property ActualizaChecka As Boolean = True
        ''' <summary>
        ''' Formula goes to FORMULA in both tables, while Letra goes to LETRA in DOCUMENTOS_NUM
        ''' only. OrdenCalculo is a bare number in the scripts but is placed in quotes in the FindBy
        ''' conditions, e.g. ORDEN_CALCULO='3'.
        ''' </summary>
        Public Property Formula As String = String.Empty
        Public Property Letra As String = String.Empty
        Public Property OrdenCalculo As Integer
        Public Property SoloLectura As String = "0"
        ''' <summary>
        ''' CmpBase and Rel_Def hold one character each, are written between quotes as CMP_BASE and
        ''' REL_DEF, and keep '0' when the loaded column is blank.
        ''' </summary>
        Public Property CmpBase As Char = "0"c
        Public Property Rel_Def As Char = "0"c
        ''' <summary>
        ''' Documentacion, ValidacionEsp and FuncionEsp go to DOCUMENTACION, VAL_ESPEC and FUN_ESPEC
        ''' in both tables. They load without a blank check, so NULL reads as "".
        ''' </summary>
        Public Property Documentacion As String = String.Empty
        Public Property ValidacionEsp As String = String.Empty
        Public Property FuncionEsp As String = String.Empty
        Public Property FuncionAutomatica As String = "0"
        ''' <summary>
        ''' LinkBook is stored as ID_ADD_TABLE and LinkVista as ID_VISTA in both tables. The
        ''' property names differ from the columns, so SQL written against this class must use the
        ''' column names.
        ''' </summary>
        Public Property LinkBook As Integer
        ''' <summary>
        ''' Written as the number 1 or 0 to USE_COLOR in both tables. Since the default is False,
        ''' only True can become a FindBy condition.
        ''' </summary>
        Public Property UseColor As Boolean
        Public Property LinkVista As Integer
        ''' <summary>
        ''' Page_Index maps to PAGE_INDEX in DOCUMENTOS_NUM only; the DOCUMENTOS statements never
        ''' set it.
        ''' </summary>
        Public Property Page_Index As Integer
        ''' <summary>
        ''' Written to TOTALIZABLE in DOCUMENTOS_NUM only, as 1 or 0. It is not among the properties
        ''' CopyForFilter copies or FindBy compares.
        ''' </summary>
        Public Property Totalizable As Boolean = False

#End Region

        ''' <summary>
        ''' Builds an empty instance without touching the database. FindBy, SimpleHelp_FindBy and
        ''' CopyForFilter create these, either as the reference whose values mean "no condition" or
        ''' as a blank object to fill.
        ''' </summary>
        Public Sub New()
            'Constructor
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            ' m_DefValue belongs to the base type. Setting it to an empty string makes a default
            ' instance's DefValue compare as "" in FindBy, and makes CStr in the scripts write
            ' DEF_VAL=''.
            Me.m_DefValue = String.Empty
        End Sub

        ''' <summary>
        ''' Loads the row whose ID_NUM equals Id_Num03 through Load_Data(Integer), which queries
        ''' with Me.ConnectionString. That is why the connection string is assigned first; otherwise
        ''' the lookup would run with Nothing. If no row exists, the instance keeps its defaults and
        ''' Id_Num stays 0. A database failure surfaces as the wrapped exception from Load_Data.
        ''' </summary>
        Public Sub New(ByVal Id_Num03 As Integer)
            'Constructor
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            ' Set before loading; DEF_VAL from the loaded row overwrites this empty value whenever
            ' a row is found.
            Me.m_DefValue = String.Empty
            'Buscamos los datos en la base de datos
            Load_Data(Id_Num03)
        End Sub

        ''' <summary>
        ''' Fills the instance from a row already fetched, as FindBy does for each result. The row
        ''' must contain every column Load_Data reads, including UNICO and ACTUALIZA_CHECKA. A
        ''' missing column or a Nothing row raises the wrapped load exception, so the constructor
        ''' never returns a half-built object silently.
        ''' </summary>
        Public Sub New(ByVal Row As DataRow)
            'Constructor
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            ' The unconditional DEF_VAL assignment in Load_Data replaces this empty string, and a
            ' NULL DEF_VAL becomes "" as well.
            Me.m_DefValue = String.Empty
            'Verificamos que se tenga información
            Load_Data(Row)
        End Sub

#End Region

#Region "Métodos Públicos"

        ''' <summary>
        ''' Builds, but does not run, one INSERT for DOCUMENTOS_NUM. Text values go through
        ''' ModFunciones.sqlEscape before being placed between quotes. Numbers are spliced bare, and
        ''' the single-character fields (O_Num, m_Tipo_Sec, CmpBase, Rel_Def) are quoted directly.
        ''' The column list and the VALUES list hold 40 entries each in the same order, so adding a
        ''' column means adding its value at the matching position. Being Overridable, a derived
        ''' type's override changes what Insert executes.
        ''' </summary>
        Protected Friend Overridable Function GetInsertScript() As String
            ' The Try covers only the string building, so what it catches comes from the
            ' conversions and sqlEscape calls. These are rethrown as a new Exception that carries
            ' the prefixed message and not the original exception object.
            Try

                ' Worked example: with m_Cve_Doc 7, Dato_Num "Importe" and everything else at
                ' defaults, VALUES begins ( 7, 'Importe', 0, '0', 0, 0, then the quoted section
                ' character, then 0, 112. Each empty text property follows as ''. Llave, Oculto,
                ' SoloLectura and FuncionAutomatica come out as '0'. Booleans appear in three
                ' forms: USE_COLOR 0 via If, TOTALIZABLE 0 via IIf, and ACTUALIZA_CHECKA '1' as
                ' quoted text.
                Return "INSERT INTO DOCUMENTOS_NUM " _
                     & "( CVE_DOC, DATO_NUM, C_NUM, O_NUM, COORD_X, COORD_Y, TIPO_SEC, IDX_TAB, WIDTH, NOM_COL, " _
                     & "VALIDA, CMP_PADRE, CMP_FILTRO, PLANTILLA, CMP_BINDING, LLAVE, TAB_BNG, OCULTO, " _
                     & "FORMULA, LETRA, ORDEN_CALCULO, SOLO_LECTURA, CMP_BASE, " _
                     & "REL_DEF, NOMBRE, DOCUMENTACION, VAL_ESPEC, FUN_ESPEC, FUN_AUTO, ID_ADD_TABLE, " _
                     & "USE_COLOR, ID_VISTA, DEF_VAL, PAGE_INDEX, TOTALIZABLE, ENVIROMENT_VARIABLE, DISPLAY_FORMAT, ACTUALIZA_CHECKA, FUNCTION_IN_PARAMETER, FUNCTION_OUT_PARAMETER ) " _
                     & "VALUES " _
                     & "(  " & m_Cve_Doc & ", '" & ModFunciones.sqlEscape(Me.Dato_Num) _
                     & "', " & Me.C_Num & ", '" & Me.O_Num & "', " _
                     & "" & CType(Me.Coord_X, Integer) & ", " & CType(Me.Coord_Y, Integer) & ", '" & Me.m_Tipo_Sec & "', " _
                     & "" & CType(Me.Idx_Tab, Integer) & ", " & CType(Me.Width, Integer) & ", " _
                     & "'" & ModFunciones.sqlEscape(Me.Nom_Col) & "', '" & ModFunciones.sqlEscape(Me.Valida) & "', " _
                     & "'" & ModFunciones.sqlEscape(Me.Cmp_Padre) & "', '" & ModFunciones.sqlEscape(Me.Cmp_Filtro) & "', " _
                     & "" & Me.Plantilla & ", '" & ModFunciones.sqlEscape(Me.Cmp_Binding) & "', '" & ModFunciones.sqlEscape(Me.Llave) & "', " _
                     & "" & Me.Tab_Bng & ", '" & ModFunciones.sqlEscape(Me.Oculto) & "', " _
                     & "'" & ModFunciones.sqlEscape(Me.Formula) & "', '" & ModFunciones.sqlEscape(Me.Letra) & "', " _
                     & "" & Me.OrdenCalculo & ", " _
                     & "'" & ModFunciones.sqlEscape(Me.SoloLectura) & "', " _
                     & "'" & Me.CmpBase & "', '" & Me.Rel_Def & "', '" & ModFunciones.sqlEscape(Me.m_Nombre) & "', '" & ModFunciones.sqlEscape(Me.Documentacion) & "', " _
                     & "'" & ModFunciones.sqlEscape(Me.ValidacionEsp) & "', '" & ModFunciones.sqlEscape(Me.FuncionEsp) & "', " _
                     & "'" & ModFunciones.sqlEscape(Me.FuncionAutomatica) & "', " _
                     & "" & Me.LinkBook & ", " & If(Me.UseColor, 1, 0) & ", " & Me.LinkVista & ", " _
                     & "'" & ModFunciones.sqlEscape(CStr(Me.m_DefValue)) & "', " & Me.Page_Index & ", " & IIf(Me.Totalizable, 1, 0) _
                     & ", " & Me.EnvironmentVariable _
                     & ", '" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                     & "', '" & IIf(Me.ActualizaChecka, "1", "0") _
                     & "', '" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                     & "', '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                     & "') "
            Catch ex As Exception
                ' Every method here repeats this pattern: build a message from a Spanish prefix
                ' plus ex.Message, print it to the console, then throw a new Exception with that
                ' text. Callers therefore see only the combined string, here "Error al obtener el
                ' script de inserción del objeto Numero,<inner message>".
                Dim sMsg As String = String.Format("Error al obtener el script de inserción del objeto Numero,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Function
        ''' <summary>
        ''' Generamos un nuevo registro a partir de los valores del objeto
        ''' </summary>
        ''' <returns>Integer</returns>
        Public Function Insert() As Integer

            'Invocamos la variante de la función Insert
            Return Insert(Me.ConnectionString)

        End Function

        ''' <summary>
        ''' Runs GetInsertScript followed by Test_Select_Identity.Script as one batch through
        ''' SqlHelper.ExecuteScalar, and returns the scalar converted with Convert.ToInt32. The
        ''' INSERT yields no result set of its own, so the value comes from the appended script.
        ''' Insert() routes here with Me.ConnectionString. The returned number is not stored in
        ''' Id_Num, so a caller that later updates or deletes the new row must assign it.
        ''' </summary>
        Public Function Insert(ConnString As String) As Integer
            Try
                ' String.Format with "{0}{1}" only concatenates. The INSERT text ends with ") "
                ' and the appended script begins straight after that space. Convert.ToInt32 gives
                ' 0 for Nothing and throws for a value it cannot convert, which lands in the Catch
                ' below.
                Dim NId As Integer = Convert.ToInt32(SqlHelper.ExecuteScalar(String.Format("{0}{1}", GetInsertScript, Test_Select_Identity.Script), ConnString))
                Return NId
            Catch ex As Exception
                ' Failures from the batch are reported with the prefix "Error al insertar en la
                ' base de datos,". An error from GetInsertScript arrives already wrapped, so its
                ' final text carries both prefixes, one after the other.
                Dim sMsg As String = String.Format("Error al insertar en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function


        ''' <summary>
        ''' Obtenemos el script para actualizar además del registro correspondiente a NUM el correspondiente a la tabla DOCUMENTOS
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetUpdateScript() As String
            ' Returns two statements, each ending in ";" and a line break. The first rewrites
            ' every listed DOCUMENTOS_NUM column for the row with this Id_Num. The second copies a
            ' subset of the same values into DOCUMENTOS rows that share that ID_NUM. When Update
            ' calls this, both statements travel in one batch, so the two tables receive the same
            ' values from a single call.
            Try

                ' REGISTROS is forced to 0 on every update, though no property holds it and the
                ' INSERT does not set it. Some values change column names between tables: Valida
                ' becomes VAL_CAMPO, FunctionInParameters becomes FIRMA, and m_Nombre becomes
                ' TIPO_DATO in DOCUMENTOS. NOM_COL, WIDTH, COORD_X/Y, PAGE_INDEX, TOTALIZABLE,
                ' DEF_VAL, DISPLAY_FORMAT and OCULTO are written only to DOCUMENTOS_NUM by this
                ' overload.
                Return "UPDATE DOCUMENTOS_NUM " _
                     & "SET CVE_DOC=" & m_Cve_Doc & ", " _
                     & "DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) & "', " _
                     & "C_NUM=" & Me.C_Num & ", " _
                     & "O_NUM='" & Me.O_Num & "', " _
                     & "COORD_X=" & CType(Me.Coord_X, Integer) & ", " _
                     & "COORD_Y=" & CType(Me.Coord_Y, Integer) & ", " _
                     & "TIPO_SEC='" & m_Tipo_Sec & "', " _
                     & "IDX_TAB=" & CType(Me.Idx_Tab, Integer) & ", " _
                     & "WIDTH=" & CType(Me.Width, Integer) & ", " _
                     & "NOM_COL='" & ModFunciones.sqlEscape(Me.Nom_Col) & "', " _
                     & "VALIDA='" & ModFunciones.sqlEscape(Me.Valida) & "', " _
                     & "CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) & "', " _
                     & "CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) & "', " _
                     & "PLANTILLA=" & Me.Plantilla & ", " _
                     & "CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) & "', " _
                     & "LLAVE='" & ModFunciones.sqlEscape(Me.Llave) & "', " _
                     & "TAB_BNG=" & Me.Tab_Bng & ", " _
                     & "OCULTO='" & ModFunciones.sqlEscape(Me.Oculto) & "', " _
                     & "REGISTROS=0, " _
                     & "FORMULA='" & ModFunciones.sqlEscape(Me.Formula) & "', " _
                     & "LETRA='" & ModFunciones.sqlEscape(Me.Letra) & "', " _
                     & "ORDEN_CALCULO=" & Me.OrdenCalculo & ", " _
                     & "SOLO_LECTURA='" & ModFunciones.sqlEscape(Me.SoloLectura) & "', " _
                     & "CMP_BASE='" & Me.CmpBase & "', " _
                     & "REL_DEF='" & Me.Rel_Def & "', " _
                     & "NOMBRE='" & ModFunciones.sqlEscape(Me.m_Nombre) & "', " _
                     & "DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) & "', " _
                     & "VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) & "', " _
                     & "FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) & "', " _
                     & "FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) & "', " _
                     & "ID_ADD_TABLE=" & Me.LinkBook & ", " _
                     & "USE_COLOR=" & IIf(Me.UseColor, 1, 0) _
                     & ", ID_VISTA=" & Me.LinkVista _
                     & ", DEF_VAL='" & ModFunciones.sqlEscape(CStr(Me.m_DefValue)) _
                     & "', PAGE_INDEX=" & Me.Page_Index _
                     & ", TOTALIZABLE=" & IIf(Me.Totalizable, 1, 0) _
                     & ", ENVIROMENT_VARIABLE=" & Me.m_EnvironmentVariable _
                     & ", DISPLAY_FORMAT='" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                     & "', FUNCTION_IN_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                     & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                     & "' WHERE ID_NUM=" & Me.Id_Num _
                     & ";" _
                     & vbCrLf _
                     & "UPDATE DOCUMENTOS SET DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) _
                     & "', C_NUM= " & Me.C_Num _
                     & ", VAL_CAMPO='" & ModFunciones.sqlEscape(Me.Valida) _
                     & "', CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) _
                     & "', CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) _
                     & "', CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) _
                     & "', LLAVE='" & ModFunciones.sqlEscape(Me.Llave) _
                     & "', TAB_BNG=" & Me.Tab_Bng _
                     & ", FORMULA='" & ModFunciones.sqlEscape(Me.Formula) _
                     & "', ACTUALIZA_CHECKA = '" & IIf(Me.ActualizaChecka, "1", "0") _
                     & "', REL_DEF='" & Me.Rel_Def _
                     & "', DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) _
                     & "', VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) _
                     & "', FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) _
                     & "', FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) _
                     & "', ID_ADD_TABLE=" & Me.LinkBook _
                     & ", USE_COLOR=" & If(Me.UseColor, 1, 0) _
                     & ", ID_VISTA=" & Me.LinkVista _
                     & ", FIRMA='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                     & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                     & "', TIPO_DATO='" & ModFunciones.sqlEscape(Me.m_Nombre) _
                     & "', TIPO_SEC='" & Me.m_Tipo_Sec _
                     & "' WHERE ID_NUM=" & Me.Id_Num _
                     & "; " _
                     & vbCrLf

            Catch ex As Exception
                ' Only the string building can fail here; the message prefix is the same as in
                ' both template-wide overloads, so the text alone does not tell which overload
                ' raised it.
                Dim sMsg As String = String.Format("Error al obtener el script de actualización del objeto Num,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Function


        ''' <summary>
        ''' Obtenemos el script para actualizar además del registro correspondiente a NUM los registros correspondientes.
        ''' Acutaliza masivamente todos los campos de la sección indicada
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String) As String
            ' Builds the same pair of UPDATE statements as the parameterless overload. Instead of
            ' one ID, it targets every row in both tables matching TEMPLATE = TemplateId, TIPO_SEC
            ' = SectionType and NOM_COL = FieldName. One call can therefore push this field's
            ' settings onto every copy of the field in a template section. Nothing in this class
            ' executes the script; the caller must run it.
            Try
                ' String.IsNullOrEmpty treats Nothing and "" alike, so either missing argument
                ' sends control past the Return to the Throw. A value made only of spaces still
                ' passes and is used as typed.
                If String.IsNullOrEmpty(SectionType) = False AndAlso String.IsNullOrEmpty(FieldName) = False Then
                    ' Both arguments are escaped once here and then reused unchanged in the WHERE
                    ' clause of each statement.
                    SectionType = ModFunciones.sqlEscape(SectionType)
                    FieldName = ModFunciones.sqlEscape(FieldName)
                    ' For TemplateId 12, SectionType "D" and FieldName "TOTAL", both statements
                    ' end with WHERE TEMPLATE=12 AND TIPO_SEC='D' AND NOM_COL='TOTAL'. The SET
                    ' list also writes TIPO_SEC and NOM_COL from this object, so matched rows take
                    ' this object's section and column name. If those differ from the arguments, a
                    ' second call with the same arguments matches none of them. Unlike the
                    ' ID-based overload, the DOCUMENTOS statement here also sets DISPLAY_FORMAT.
                    Return "UPDATE DOCUMENTOS_NUM " _
                         & "SET CVE_DOC=" & m_Cve_Doc & ", " _
                         & "DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) & "', " _
                         & "C_NUM=" & Me.C_Num & ", " _
                         & "O_NUM='" & Me.O_Num & "', " _
                         & "COORD_X=" & CType(Me.Coord_X, Integer) & ", " _
                         & "COORD_Y=" & CType(Me.Coord_Y, Integer) & ", " _
                         & "TIPO_SEC='" & m_Tipo_Sec & "', " _
                         & "IDX_TAB=" & CType(Me.Idx_Tab, Integer) & ", " _
                         & "WIDTH=" & CType(Me.Width, Integer) & ", " _
                         & "NOM_COL='" & ModFunciones.sqlEscape(Me.Nom_Col) & "', " _
                         & "VALIDA='" & ModFunciones.sqlEscape(Me.Valida) & "', " _
                         & "CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) & "', " _
                         & "CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) & "', " _
                         & "PLANTILLA=" & Me.Plantilla & ", " _
                         & "CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) & "', " _
                         & "LLAVE='" & ModFunciones.sqlEscape(Me.Llave) & "', " _
                         & "TAB_BNG=" & Me.Tab_Bng & ", " _
                         & "OCULTO='" & ModFunciones.sqlEscape(Me.Oculto) & "', " _
                         & "REGISTROS=0, " _
                         & "FORMULA='" & ModFunciones.sqlEscape(Me.Formula) & "', " _
                         & "LETRA='" & ModFunciones.sqlEscape(Me.Letra) & "', " _
                         & "ORDEN_CALCULO=" & Me.OrdenCalculo & ", " _
                         & "SOLO_LECTURA='" & ModFunciones.sqlEscape(Me.SoloLectura) & "', " _
                         & "CMP_BASE='" & Me.CmpBase & "', " _
                         & "REL_DEF='" & Me.Rel_Def & "', " _
                         & "NOMBRE='" & ModFunciones.sqlEscape(Me.m_Nombre) & "', " _
                         & "DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) & "', " _
                         & "VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) & "', " _
                         & "FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) & "', " _
                         & "FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) & "', " _
                         & "ID_ADD_TABLE=" & Me.LinkBook & ", " _
                         & "USE_COLOR=" & IIf(Me.UseColor, 1, 0) _
                         & ", ID_VISTA=" & Me.LinkVista _
                         & ", DEF_VAL='" & ModFunciones.sqlEscape(CStr(Me.m_DefValue)) _
                         & "', PAGE_INDEX=" & Me.Page_Index _
                         & ", TOTALIZABLE=" & IIf(Me.Totalizable, 1, 0) _
                         & ", ENVIROMENT_VARIABLE=" & Me.m_EnvironmentVariable _
                         & ", DISPLAY_FORMAT='" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                         & "', FUNCTION_IN_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                         & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                         & "' WHERE TEMPLATE=" & TemplateId _
                         & " AND TIPO_SEC='" & SectionType _
                         & "' AND NOM_COL='" & FieldName _
                         & "';" _
                         & vbCrLf _
                         & "UPDATE DOCUMENTOS SET DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) _
                         & "', C_NUM= " & Me.C_Num _
                         & ", VAL_CAMPO='" & ModFunciones.sqlEscape(Me.Valida) _
                         & "', CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) _
                         & "', CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) _
                         & "', CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) _
                         & "', LLAVE='" & ModFunciones.sqlEscape(Me.Llave) _
                         & "', TAB_BNG=" & Me.Tab_Bng _
                         & ", FORMULA='" & ModFunciones.sqlEscape(Me.Formula) _
                         & "', ACTUALIZA_CHECKA = '" & IIf(Me.ActualizaChecka, "1", "0") _
                         & "', REL_DEF='" & Me.Rel_Def _
                         & "', DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) _
                         & "', VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) _
                         & "', FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) _
                         & "', FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) _
                         & "', ID_ADD_TABLE=" & Me.LinkBook _
                         & ", USE_COLOR=" & If(Me.UseColor, 1, 0) _
                         & ", ID_VISTA=" & Me.LinkVista _
                         & ", DISPLAY_FORMAT='" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                         & "', FIRMA='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                         & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                         & "', TIPO_DATO='" & ModFunciones.sqlEscape(Me.m_Nombre) _
                         & "', TIPO_SEC='" & Me.m_Tipo_Sec _
                         & "' WHERE TEMPLATE=" & TemplateId _
                         & " AND TIPO_SEC='" & SectionType _
                         & "' AND NOM_COL='" & FieldName _
                         & "'; " _
                         & vbCrLf
                End If

                ' Reached only when the guard above fails, because the guarded branch returns. The
                ' Catch right below receives this exception too, so the caller sees "Error al
                ' obtener el script de actualización del objeto Num,No estan informados..."
                ' instead of the bare text.
                Throw New Exception("No estan informados los parámetros necesarios para continuar. Verifique la sección y/o campo correspondiente a la actualización")
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al obtener el script de actualización del objeto Num,{0}", ex.Message)
                Console.WriteLine(sMsg)
                ' The new exception carries only the combined message, so callers that need to
                ' tell a missing-argument failure from a conversion failure have to inspect the
                ' text.
                Throw New Exception(sMsg)
            End Try

        End Function

        ''' <summary>
        ''' Obtenemos el script para actualizar además del registro correspondiente a NUM los registros correspondientes.
        ''' Acutaliza masivamente todos los campos de la sección indicada
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String, ByVal byCheckaModule As Boolean) As String
            ' Applies the same matching rules as the three-argument overload. SectionType and
            ' FieldName must both be non-empty, are escaped once, and select rows in
            ' DOCUMENTOS_NUM and DOCUMENTOS by TEMPLATE, TIPO_SEC and NOM_COL.
            Try
                If String.IsNullOrEmpty(SectionType) = False AndAlso String.IsNullOrEmpty(FieldName) = False Then
                    SectionType = ModFunciones.sqlEscape(SectionType)
                    FieldName = ModFunciones.sqlEscape(FieldName)
                    ' The SET lists are written out again rather than shared, so a column added to
                    ' one update script has to be added to each overload by hand. That includes
                    ' DISPLAY_FORMAT on DOCUMENTOS, which this overload sets as the three-argument
                    ' one does. The extra "'" and "" pieces before each ";" still leave the WHERE
                    ' text as ...NOM_COL='<FieldName>';.
                    Return "UPDATE DOCUMENTOS_NUM " _
                         & "SET CVE_DOC=" & m_Cve_Doc & ", " _
                         & "DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) & "', " _
                         & "C_NUM=" & Me.C_Num & ", " _
                         & "O_NUM='" & Me.O_Num & "', " _
                         & "COORD_X=" & CType(Me.Coord_X, Integer) & ", " _
                         & "COORD_Y=" & CType(Me.Coord_Y, Integer) & ", " _
                         & "TIPO_SEC='" & m_Tipo_Sec & "', " _
                         & "IDX_TAB=" & CType(Me.Idx_Tab, Integer) & ", " _
                         & "WIDTH=" & CType(Me.Width, Integer) & ", " _
                         & "NOM_COL='" & ModFunciones.sqlEscape(Me.Nom_Col) & "', " _
                         & "VALIDA='" & ModFunciones.sqlEscape(Me.Valida) & "', " _
                         & "CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) & "', " _
                         & "CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) & "', " _
                         & "PLANTILLA=" & Me.Plantilla & ", " _
                         & "CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) & "', " _
                         & "LLAVE='" & ModFunciones.sqlEscape(Me.Llave) & "', " _
                         & "TAB_BNG=" & Me.Tab_Bng & ", " _
                         & "OCULTO='" & ModFunciones.sqlEscape(Me.Oculto) & "', " _
                         & "REGISTROS=0, " _
                         & "FORMULA='" & ModFunciones.sqlEscape(Me.Formula) & "', " _
                         & "LETRA='" & ModFunciones.sqlEscape(Me.Letra) & "', " _
                         & "ORDEN_CALCULO=" & Me.OrdenCalculo & ", " _
                         & "SOLO_LECTURA='" & ModFunciones.sqlEscape(Me.SoloLectura) & "', " _
                         & "CMP_BASE='" & Me.CmpBase & "', " _
                         & "REL_DEF='" & Me.Rel_Def & "', " _
                         & "NOMBRE='" & ModFunciones.sqlEscape(Me.m_Nombre) & "', " _
                         & "DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) & "', " _
                         & "VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) & "', " _
                         & "FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) & "', " _
                         & "FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) & "', " _
                         & "ID_ADD_TABLE=" & Me.LinkBook & ", " _
                         & "USE_COLOR=" & IIf(Me.UseColor, 1, 0) _
                         & ", ID_VISTA=" & Me.LinkVista _
                         & ", DEF_VAL='" & ModFunciones.sqlEscape(CStr(Me.m_DefValue)) _
                         & "', PAGE_INDEX=" & Me.Page_Index _
                         & ", TOTALIZABLE=" & IIf(Me.Totalizable, 1, 0) _
                         & ", ENVIROMENT_VARIABLE=" & Me.m_EnvironmentVariable _
                         & ", DISPLAY_FORMAT='" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                         & "', FUNCTION_IN_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                         & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                         & "' WHERE TEMPLATE=" & TemplateId _
                         & " AND TIPO_SEC='" & SectionType _
                         & "' AND NOM_COL='" & FieldName _
                         & "'" _
                         & "" _
                         & ";" _
                         & vbCrLf _
                         & "UPDATE DOCUMENTOS SET DATO_NUM='" & ModFunciones.sqlEscape(Me.Dato_Num) _
                         & "', C_NUM= " & Me.C_Num _
                         & ", VAL_CAMPO='" & ModFunciones.sqlEscape(Me.Valida) _
                         & "', CMP_PADRE='" & ModFunciones.sqlEscape(Me.Cmp_Padre) _
                         & "', CMP_FILTRO='" & ModFunciones.sqlEscape(Me.Cmp_Filtro) _
                         & "', CMP_BINDING='" & ModFunciones.sqlEscape(Me.Cmp_Binding) _
                         & "', LLAVE='" & ModFunciones.sqlEscape(Me.Llave) _
                         & "', TAB_BNG=" & Me.Tab_Bng _
                         & ", FORMULA='" & ModFunciones.sqlEscape(Me.Formula) _
                         & "', ACTUALIZA_CHECKA = '" & IIf(Me.ActualizaChecka, "1", "0") _
                         & "', REL_DEF='" & Me.Rel_Def _
                         & "', DOCUMENTACION='" & ModFunciones.sqlEscape(Me.Documentacion) _
                         & "', VAL_ESPEC='" & ModFunciones.sqlEscape(Me.ValidacionEsp) _
                         & "', FUN_ESPEC='" & ModFunciones.sqlEscape(Me.FuncionEsp) _
                         & "', FUN_AUTO='" & ModFunciones.sqlEscape(Me.FuncionAutomatica) _
                         & "', ID_ADD_TABLE=" & Me.LinkBook _
                         & ", USE_COLOR=" & If(Me.UseColor, 1, 0) _
                         & ", ID_VISTA=" & Me.LinkVista _
                         & ", DISPLAY_FORMAT='" & ModFunciones.sqlEscape(Me.m_DisplayFormat) _
                         & "', FIRMA='" & ModFunciones.sqlEscape(Me.FunctionInParameters) _
                         & "', FUNCTION_OUT_PARAMETER='" & ModFunciones.sqlEscape(Me.FunctionOutParameters) _
                         & "', TIPO_DATO='" & ModFunciones.sqlEscape(Me.m_Nombre) _
                         & "', TIPO_SEC='" & Me.m_Tipo_Sec _
                         & "' WHERE TEMPLATE=" & TemplateId _
                         & " AND TIPO_SEC='" & SectionType _
                         & "' AND NOM_COL='" & FieldName _
                         & "'" _
                         & "" _
                         & "; " _
                         & vbCrLf
                End If

                ' As in the three-argument overload, this Throw is caught a few lines below and
                ' rethrown with the prefixed message.
                Throw New Exception("No estan informados los parámetros necesarios para continuar. Verifique la sección y/o campo correspondiente a la actualización")
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al obtener el script de actualización del objeto Num,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Function

        ''' <summary>
        ''' Actualizamos el registro actual en la base de datos, usa la cadena de conexión almacenada de forma predeterminada en el objeto
        ''' </summary>
        ''' <returns>Integer</returns>
        Public Function Update() As Integer


            'Invocamos la variante de la función Update
            Return Update(Me.ConnectionString)

        End Function

        ''' <summary>
        ''' Actualizamos el registro actual en la base de datos usando la cadena de conexión indicada
        ''' </summary>
        ''' <returns>Integer</returns>
        Public Function Update(ByVal ConnString As String) As Integer
            ' Appends Get_Execute_Trigger_Control.Script right after the trailing line break of
            ' the ID-based GetUpdateScript, then runs the whole batch with ExecuteScalar. The two
            ' UPDATE statements produce no result set, so the returned value comes from the
            ' appended script. Only the ID-based overload is used here, so none of the
            ' template-wide updates run through Update.
            Try
                'Ejecutamos el script de actualización y obtenemos el valor resultante
                Dim NId As Integer = Convert.ToInt32(SqlHelper.ExecuteScalar(Me.GetUpdateScript & Get_Execute_Trigger_Control.Script, ConnString))
                'Regresamos el registro obtenido
                Return NId
            Catch ex As Exception
                ' An exception from GetUpdateScript is already wrapped once, so it arrives here
                ' with two prefixes: the script-building one inside this update one.
                Dim sMsg As String = String.Format("Error al actualizar el registro en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function


        ''' <summary>
        ''' Eliminamos el registro actual de la base de datos.
        ''' </summary>
        ''' <returns>Integer</returns>
        Public Function Delete() As Integer

            ' Removes only the DOCUMENTOS_NUM row with this Id_Num; unlike Update, it sends no
            ' statement for DOCUMENTOS. It always uses Me.ConnectionString, since no overload
            ' takes a connection.
            Try
                ' T-SQL accepts DELETE without FROM, as written here. A DELETE yields no result
                ' set, so if the helper returns Nothing, Convert.ToInt32 produces 0. The return
                ' value therefore does not report how many rows were removed.
                Dim nId As Integer = Convert.ToInt32(SqlHelper.ExecuteScalar(String.Format("DELETE DOCUMENTOS_NUM WHERE ID_NUM = {0}", Me.Id_Num), Me.ConnectionString))
                Return nId
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al eliminar el registro en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Function
#End Region

#Region "Métodos Privados"
        ''' <summary>
        ''' Cargamos las propiedades del objeto buscando en la base de datos a partir del identificador recibido
        ''' </summary>
        Private Sub Load_Data(ByVal Id_Num As Integer)
            ' Runs SELECT * on DOCUMENTOS_NUM filtered by ID_NUM, using Me.ConnectionString, and
            ' hands the first row to Load_Data(DataRow). A Nothing table or zero rows leave every
            ' property at its current value, with no error. If several rows shared the ID, only
            ' the first would be used.
            Try
                'Buscamos los datos en la base de datos
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable("Select * from DOCUMENTOS_NUM WHERE ID_NUM=" & Id_Num, Me.ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        ' Errors raised inside the row loader are wrapped there and again in this
                        ' Catch, so the message shows "Error al cargar los datos del objeto
                        ' Numero," twice.
                        Me.Load_Data(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al cargar los datos del objeto Numero,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Sub


        ''' <summary>
        ''' Cargamos los datos del objeto a partir de la fila recibida
        ''' </summary>
        ''' <param name="Row">DataRow</param>
        Private Sub Load_Data(ByVal Row As DataRow)
            ' Numeric and Boolean columns are assigned only when not DBNull, so a NULL keeps the
            ' property's existing value. Text columns go through ToString.Trim, which turns NULL
            ' into "". Some columns are copied only when non-blank: O_NUM, LLAVE, OCULTO,
            ' ACTUALIZA_CHECKA, UNICO, SOLO_LECTURA, CMP_BASE, REL_DEF and FUN_AUTO. Those keep
            ' their existing values, such as the "0" and True defaults, when blank. CType on a raw
            ' value converts it, so an ID stored as a decimal still loads into the Integer.
            Try
                If Row IsNot Nothing Then
                    'Verificamos el identificador
                    If Not IsDBNull(Row("ID_NUM")) Then Me.Id_Num = CType(Row("ID_NUM"), Integer)
                    ' CVE_DOC lands in the base member m_Cve_Doc, which the INSERT and UPDATE
                    ' scripts write back as a bare number.
                    If Not IsDBNull(Row("CVE_DOC")) Then Me.m_Cve_Doc = CType(Row("CVE_DOC"), Integer)

                    Me.Dato_Num = Row("DATO_NUM").ToString.Trim()
                    If Not IsDBNull(Row("C_NUM")) Then Me.C_Num = CType(Row("C_NUM"), Integer)
                    ' CType from String to Char keeps the first character, so a stored "AB" loads
                    ' as 'A' and is written back as 'A'.
                    If Row("O_NUM").ToString.Trim <> String.Empty Then Me.O_Num = CType(Row("O_NUM").ToString.Trim, Char)

                    If Not IsDBNull(Row("COORD_X")) Then Me.Coord_X = CType(Row("COORD_X"), Short)
                    If Not IsDBNull(Row("COORD_Y")) Then Me.Coord_Y = CType(Row("COORD_Y"), Short)

                    ' Unlike the other Char columns, TIPO_SEC has no blank check in front of it,
                    ' so it is assigned even when the column is NULL or empty.
                    Me.m_Tipo_Sec = CType(Row("TIPO_SEC").ToString.Trim, Char)

                    If Not IsDBNull(Row("IDX_TAB")) Then Me.Idx_Tab = CType(Row("IDX_TAB"), Short)
                    ' A NULL WIDTH keeps whatever Width already holds, which is 112 on a fresh
                    ' instance.
                    If Not IsDBNull(Row("WIDTH")) Then Me.Width = CType(Row("WIDTH"), Short)

                    ' NOM_COL, VALIDA, CMP_PADRE and CMP_FILTRO are read without a blank check, so
                    ' NULL replaces any earlier value with "".
                    Me.Nom_Col = Row("NOM_COL").ToString.Trim
                    Me.Valida = Row("VALIDA").ToString.Trim
                    Me.Cmp_Padre = Row("CMP_PADRE").ToString.Trim
                    Me.Cmp_Filtro = Row("CMP_FILTRO").ToString.Trim
                    If Not IsDBNull(Row("PLANTILLA")) Then Me.Plantilla = CType(Row("PLANTILLA"), Integer)
                    Me.Cmp_Binding = Row("CMP_BINDING").ToString.Trim
                    If Row("LLAVE").ToString.Trim <> String.Empty Then Me.Llave = Row("LLAVE").ToString.Trim
                    If Not IsDBNull(Row("TAB_BNG")) Then Me.Tab_Bng = CType(Row("TAB_BNG"), Integer)
                    If Row("OCULTO").ToString.Trim <> String.Empty Then Me.Oculto = Row("OCULTO").ToString.Trim
                    ' The trimmed text is compared twice. "True", "TRUE" and "1" give True, while
                    ' "0", "False" or "N" give False. A blank or NULL column skips the assignment
                    ' and leaves ActualizaChecka at True on a fresh instance.
                    If Row("ACTUALIZA_CHECKA").ToString.Trim <> String.Empty Then Me.ActualizaChecka = (Row("ACTUALIZA_CHECKA").ToString.Trim.ToUpper = "TRUE" OrElse Row("ACTUALIZA_CHECKA").ToString.Trim = "1")
                    ' UNICO is read into the base member m_Unico. None of the scripts in this
                    ' class write it back, so it only travels from the database into the object.
                    If Row("UNICO").ToString.Trim <> String.Empty Then Me.m_Unico = CType(Row("UNICO").ToString.Trim, Char)
                    Me.Formula = Row("FORMULA").ToString.Trim
                    Me.Letra = Row("LETRA").ToString.Trim
                    If Not IsDBNull(Row("ORDEN_CALCULO")) Then Me.OrdenCalculo = CType(Row("ORDEN_CALCULO"), Integer)
                    If Row("SOLO_LECTURA").ToString.Trim <> String.Empty Then Me.SoloLectura = Row("SOLO_LECTURA").ToString.Trim
                    If Row("CMP_BASE").ToString.Trim <> String.Empty Then Me.CmpBase = CType(Row("CMP_BASE").ToString.Trim, Char)
                    If Row("REL_DEF").ToString.Trim <> String.Empty Then Me.Rel_Def = CType(Row("REL_DEF").ToString.Trim, Char)
                    Me.m_Nombre = Row("NOMBRE").ToString.Trim
                    Me.Documentacion = Row("DOCUMENTACION").ToString.Trim
                    Me.ValidacionEsp = Row("VAL_ESPEC").ToString.Trim
                    Me.FuncionEsp = Row("FUN_ESPEC").ToString.Trim
                    If Row("FUN_AUTO").ToString.Trim <> String.Empty Then Me.FuncionAutomatica = Row("FUN_AUTO").ToString.Trim
                    If Not IsDBNull(Row("ID_ADD_TABLE")) Then Me.LinkBook = CType(Row("ID_ADD_TABLE"), Integer)
                    ' CType from the raw column value to Boolean accepts a bit column directly; a
                    ' numeric value converts with any nonzero number meaning True.
                    If Not IsDBNull(Row("USE_COLOR")) Then Me.UseColor = CType(Row("USE_COLOR"), Boolean)
                    If Not IsDBNull(Row("ID_VISTA")) Then Me.LinkVista = CType(Row("ID_VISTA"), Integer)
                    ' Assigned unconditionally, replacing the empty string the constructor set;
                    ' NULL becomes "".
                    Me.m_DefValue = Row("DEF_VAL").ToString.Trim
                    If Not IsDBNull(Row("PAGE_INDEX")) Then Me.Page_Index = CType(Row("PAGE_INDEX"), Integer)
                    If Not IsDBNull(Row("TOTALIZABLE")) Then Me.Totalizable = CType(Row("TOTALIZABLE"), Boolean)
                    ' Fills the base member m_EnvironmentVariable, which the update scripts write
                    ' back unquoted as ENVIROMENT_VARIABLE.
                    If Not IsDBNull(Row("ENVIROMENT_VARIABLE")) Then Me.m_EnvironmentVariable = CType(Row("ENVIROMENT_VARIABLE"), Integer)
                    ' DISPLAY_FORMAT and the two function-parameter columns load as trimmed text;
                    ' FUNCTION_IN_PARAMETER is the value the update scripts copy into
                    ' DOCUMENTOS.FIRMA.
                    Me.m_DisplayFormat = Row("DISPLAY_FORMAT").ToString.Trim
                    Me.FunctionInParameters = Row("FUNCTION_IN_PARAMETER").ToString.Trim
                    Me.FunctionOutParameters = Row("FUNCTION_OUT_PARAMETER").ToString.Trim
                Else
                    ' The DataRow constructor takes this path when given Nothing, and the Catch
                    ' below adds the load prefix to this message.
                    Throw New Exception("No se recibieron valores para inicializar el objeto de numeros")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al cargar los datos del objeto Numero,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Sub
#End Region

#Region "Funciones compartidas"


        ''' <summary>
        ''' Query-by-example search of DOCUMENTOS_NUM. Each property of the escaped probe that
        ''' differs from a freshly built instance adds an equality condition, joined with "and" in
        ''' the fixed order of the checks below. Each returned row becomes a full instance through
        ''' the DataRow constructor. A property left at its default cannot be searched for, e.g.
        ''' Coord_X = 0, Width = 112 or Llave = "0". Returns Nothing when the probe is Nothing,
        ''' after a console message, and when no row matches.
        ''' </summary>
        Public Shared Function FindBy(ByVal Numero As CLS_Doc_Num03) As CLS_Doc_Num03()
            Dim sSQL As String = String.Empty
            Dim Datos As DataTable

            Try

                ' CopyForFilter does the escaping once, so the text conditions below splice the
                ' copy's values between quotes with no further escaping. Numero is reassigned to
                ' the copy, which leaves the caller's object untouched.
                If Numero IsNot Nothing Then
                    Numero = CopyForFilter(Numero)
                    ' oTmp only supplies the default values to compare against; building it reads
                    ' CONFIG but does not query the database.
                    Dim oTmp As New CLS_Doc_Num03
                    ' The first condition found is written without "and", and every later one gets
                    ' " and " in front. With C_Num 5 and Nom_Col "TOTAL" set, the final text is "
                    ' WHERE C_NUM=5 and NOM_COL='TOTAL'".
                    If Numero.C_Num <> oTmp.C_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " C_NUM=" & Numero.C_Num
                        Else
                            sSQL &= " and C_NUM=" & Numero.C_Num
                        End If
                    End If
                    ' Text comparisons trim and uppercase both sides, so a probe value that
                    ' differs from the default only in case or surrounding spaces adds no
                    ' condition. For example, Llave " 0 " counts as unset. When a condition is
                    ' added, the value is written as typed, not trimmed.
                    If Numero.Cmp_Binding.Trim.ToUpper <> oTmp.Cmp_Binding.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        Else
                            sSQL &= " and CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        End If
                    End If
                    If Numero.Cmp_Filtro.Trim.ToUpper <> oTmp.Cmp_Filtro.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        Else
                            sSQL &= " and CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        End If
                    End If
                    If Numero.Cmp_Padre.Trim.ToUpper <> oTmp.Cmp_Padre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        Else
                            sSQL &= " and CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        End If
                    End If
                    ' Char properties are compared as they are, without case folding, so 'a' and
                    ' 'A' differ from the default '0' alike.
                    If Numero.CmpBase <> oTmp.CmpBase Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BASE='" & Numero.CmpBase & "'"
                        Else
                            sSQL &= " and CMP_BASE='" & Numero.CmpBase & "'"
                        End If
                    End If
                    If Numero.Coord_X <> oTmp.Coord_X Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_X=" & Numero.Coord_X
                        Else
                            sSQL &= " and COORD_X=" & Numero.Coord_X
                        End If
                    End If
                    If Numero.Coord_Y <> oTmp.Coord_Y Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_Y=" & Numero.Coord_Y
                        Else
                            sSQL &= " and COORD_Y=" & Numero.Coord_Y
                        End If
                    End If
                    ' Cve_Doc, DefValue, Nombre and Tipo_Sec are base-type members. CopyForFilter
                    ' copies them onto the probe copy, which is how they reach these checks.
                    If Numero.Cve_Doc <> oTmp.Cve_Doc Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CVE_DOC=" & Numero.Cve_Doc
                        Else
                            sSQL &= " and CVE_DOC=" & Numero.Cve_Doc
                        End If
                    End If
                    If Numero.Dato_Num.Trim.ToUpper <> oTmp.Dato_Num.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DATO_NUM='" & Numero.Dato_Num & "'"
                        Else
                            sSQL &= " and DATO_NUM='" & Numero.Dato_Num & "'"
                        End If
                    End If
                    ' DEF_VAL is skipped entirely when the probe's DefValue is Nothing, because
                    ' CopyForFilter keeps Nothing as Nothing. Any other text property set to
                    ' Nothing makes its .Trim call throw, which surfaces as the wrapped search
                    ' error.
                    If (Numero.DefValue IsNot Nothing) AndAlso (Numero.DefValue.ToString.Trim.ToUpper <> oTmp.DefValue.ToString.Trim.ToUpper) Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DEF_VAL" & "='" & Numero.DefValue & "'"
                        Else
                            sSQL &= " and DEF_VAL" & "='" & Numero.DefValue & "'"
                        End If
                    End If
                    If Numero.Documentacion.Trim.ToUpper <> oTmp.Documentacion.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DOCUMENTACION='" & Numero.Documentacion & "'"
                        Else
                            sSQL &= " and DOCUMENTACION='" & Numero.Documentacion & "'"
                        End If
                    End If
                    If Numero.Formula.Trim.ToUpper <> oTmp.Formula.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FORMULA='" & Numero.Formula & "'"
                        Else
                            sSQL &= " and FORMULA='" & Numero.Formula & "'"
                        End If
                    End If
                    If Numero.FuncionAutomatica.Trim.ToUpper <> oTmp.FuncionAutomatica.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        Else
                            sSQL &= " and FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        End If
                    End If
                    If Numero.FuncionEsp.Trim.ToUpper <> oTmp.FuncionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        Else
                            sSQL &= " and FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        End If
                    End If
                    ' A nonzero Id_Num adds ID_NUM=<value>, so this search can also act as a
                    ' lookup by key, returning a one-element array or Nothing.
                    If Numero.Id_Num <> oTmp.Id_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_NUM=" & Numero.Id_Num
                        Else
                            sSQL &= " and ID_NUM=" & Numero.Id_Num
                        End If
                    End If
                    If Numero.Idx_Tab <> oTmp.Idx_Tab Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " IDX_TAB=" & Numero.Idx_Tab
                        Else
                            sSQL &= " and IDX_TAB=" & Numero.Idx_Tab
                        End If
                    End If
                    If Numero.Letra.Trim.ToUpper <> oTmp.Letra.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LETRA='" & Numero.Letra & "'"
                        Else
                            sSQL &= " and LETRA='" & Numero.Letra & "'"
                        End If
                    End If
                    If Numero.LinkBook <> oTmp.LinkBook Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_ADD_TABLE=" & Numero.LinkBook
                        Else
                            sSQL &= " and ID_ADD_TABLE=" & Numero.LinkBook
                        End If
                    End If
                    ' USE_COLOR is compared as a Boolean and written as 1 or 0.
                    If Numero.UseColor <> oTmp.UseColor Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " USE_COLOR=" & If(Numero.UseColor, 1, 0)
                        Else
                            sSQL &= " and USE_COLOR=" & If(Numero.UseColor, 1, 0)
                        End If
                    End If
                    If Numero.LinkVista <> oTmp.LinkVista Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_VISTA=" & Numero.LinkVista
                        Else
                            sSQL &= " and ID_VISTA=" & Numero.LinkVista
                        End If
                    End If
                    If Numero.Llave.Trim.ToUpper <> oTmp.Llave.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LLAVE='" & Numero.Llave & "'"
                        Else
                            sSQL &= " and LLAVE='" & Numero.Llave & "'"
                        End If
                    End If
                    If Numero.Nom_Col.Trim.ToUpper <> oTmp.Nom_Col.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOM_COL='" & Numero.Nom_Col & "'"
                        Else
                            sSQL &= " and NOM_COL='" & Numero.Nom_Col & "'"
                        End If
                    End If
                    If Numero.Nombre.Trim.ToUpper <> oTmp.Nombre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOMBRE='" & Numero.Nombre & "'"
                        Else
                            sSQL &= " and NOMBRE='" & Numero.Nombre & "'"
                        End If
                    End If
                    If Numero.O_Num <> oTmp.O_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " O_NUM='" & Numero.O_Num & "'"
                        Else
                            sSQL &= " and O_NUM='" & Numero.O_Num & "'"
                        End If
                    End If
                    If Numero.Oculto.Trim.ToUpper <> oTmp.Oculto.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " OCULTO='" & Numero.Oculto & "'"
                        Else
                            sSQL &= " and OCULTO='" & Numero.Oculto & "'"
                        End If
                    End If
                    ' The number is written in quotes, e.g. ORDEN_CALCULO='3', unlike the other
                    ' numeric conditions.
                    If Numero.OrdenCalculo <> oTmp.OrdenCalculo Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        Else
                            sSQL &= " and ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        End If
                    End If
                    If Numero.Page_Index <> oTmp.Page_Index Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PAGE_INDEX=" & Numero.Page_Index
                        Else
                            sSQL &= " and PAGE_INDEX=" & Numero.Page_Index
                        End If
                    End If
                    If Numero.Plantilla <> oTmp.Plantilla Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PLANTILLA=" & Numero.Plantilla
                        Else
                            sSQL &= " and PLANTILLA=" & Numero.Plantilla
                        End If
                    End If
                    If Numero.Rel_Def <> oTmp.Rel_Def Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " REL_DEF='" & Numero.Rel_Def & "'"
                        Else
                            sSQL &= " and REL_DEF='" & Numero.Rel_Def & "'"
                        End If
                    End If
                    If Numero.SoloLectura.Trim.ToUpper <> oTmp.SoloLectura.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        Else
                            sSQL &= " and SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        End If
                    End If
                    If Numero.Tab_Bng <> oTmp.Tab_Bng Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TAB_BNG=" & Numero.Tab_Bng
                        Else
                            sSQL &= " and TAB_BNG=" & Numero.Tab_Bng
                        End If
                    End If
                    ' TIPO_SEC is quoted as a single character, e.g. TIPO_SEC='D'.
                    If Numero.Tipo_Sec <> oTmp.Tipo_Sec Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        Else
                            sSQL &= " and TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        End If
                    End If
                    If Numero.Valida.Trim.ToUpper <> oTmp.Valida.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VALIDA='" & Numero.Valida & "'"
                        Else
                            sSQL &= " and VALIDA='" & Numero.Valida & "'"
                        End If
                    End If
                    If Numero.ValidacionEsp.Trim.ToUpper <> oTmp.ValidacionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        Else
                            sSQL &= " and VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        End If
                    End If
                    If Numero.Width <> oTmp.Width Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " WIDTH=" & Numero.Width
                        Else
                            sSQL &= " and WIDTH=" & Numero.Width
                        End If
                    End If

                    ' If no property differs, sSQL stays empty and no WHERE is added, so a probe
                    ' equal to the defaults returns every row of DOCUMENTOS_NUM.
                    If sSQL.Trim <> String.Empty Then sSQL = " WHERE" & sSQL

                    ' This overload always queries CONFIG.SystemConnectionString; the probe's own
                    ' ConnectionString property plays no part.
                    Datos = SqlHelper.ExecuteDatatable("SELECT * FROM DOCUMENTOS_NUM" & sSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    'Si hay datos, los trasladaremos a las propiedades
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        ' Lista(-1) declares an empty array of length 0. Each row grows it by one
                        ' with ReDim Preserve and fills the new last slot: after the first row the
                        ' length is 1 and slot 0 is set, after the second the length is 2 and slot
                        ' 1 is set. Each element is built through New(Row), so every column
                        ' Load_Data reads must be in the SELECT * result.
                        Dim Lista(-1) As CLS_Doc_Num03
                        For Each Row As DataRow In Datos.Rows
                            ReDim Preserve Lista(Lista.Length)
                            Lista(Lista.Length - 1) = New CLS_Doc_Num03(Row)
                        Next
                        'Regresamos la lista encontrada
                        Return Lista
                    End If
                Else
                    ' A Nothing probe only prints this line and the function ends, returning
                    ' Nothing; no exception is raised on this path.
                    System.Console.WriteLine("No se recibieron parámetros para su inserción")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al buscar en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                ' Errors from CopyForFilter, from a null text property or from the query all
                ' arrive here and leave with the prefix "Error al buscar en la base de datos,".
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Runs the same search as the one-argument FindBy, but the SELECT uses the given
        ''' ConnectionString. The parameter shares its name with the instance property, and inside
        ''' this Shared function the name refers to the argument. Instances built from the rows
        ''' still take their ConnectionString from CONFIG in the constructor, so their own Insert,
        ''' Update and Delete use CONFIG, not this argument.
        ''' </summary>
        Public Shared Function FindBy(ByVal Numero As CLS_Doc_Num03, ByVal ConnectionString As String) As CLS_Doc_Num03()
            Dim sSQL As String = String.Empty
            Dim Datos As DataTable

            Try
                If Numero IsNot Nothing Then
                    Numero = CopyForFilter(Numero)
                    Dim oTmp As New CLS_Doc_Num03

                    ' The condition-building rules match the one-argument form: default values add
                    ' nothing, text is compared trimmed and uppercased, and the first condition
                    ' has no "and".
                    If Numero.C_Num <> oTmp.C_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " C_NUM=" & Numero.C_Num
                        Else
                            sSQL &= " and C_NUM=" & Numero.C_Num
                        End If
                    End If
                    If Numero.Cmp_Binding.Trim.ToUpper <> oTmp.Cmp_Binding.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        Else
                            sSQL &= " and CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        End If
                    End If
                    If Numero.Cmp_Filtro.Trim.ToUpper <> oTmp.Cmp_Filtro.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        Else
                            sSQL &= " and CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        End If
                    End If
                    If Numero.Cmp_Padre.Trim.ToUpper <> oTmp.Cmp_Padre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        Else
                            sSQL &= " and CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        End If
                    End If
                    If Numero.CmpBase <> oTmp.CmpBase Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BASE='" & Numero.CmpBase & "'"
                        Else
                            sSQL &= " and CMP_BASE='" & Numero.CmpBase & "'"
                        End If
                    End If
                    If Numero.Coord_X <> oTmp.Coord_X Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_X=" & Numero.Coord_X
                        Else
                            sSQL &= " and COORD_X=" & Numero.Coord_X
                        End If
                    End If
                    If Numero.Coord_Y <> oTmp.Coord_Y Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_Y=" & Numero.Coord_Y
                        Else
                            sSQL &= " and COORD_Y=" & Numero.Coord_Y
                        End If
                    End If
                    If Numero.Cve_Doc <> oTmp.Cve_Doc Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CVE_DOC=" & Numero.Cve_Doc
                        Else
                            sSQL &= " and CVE_DOC=" & Numero.Cve_Doc
                        End If
                    End If
                    If Numero.Dato_Num.Trim.ToUpper <> oTmp.Dato_Num.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DATO_NUM='" & Numero.Dato_Num & "'"
                        Else
                            sSQL &= " and DATO_NUM='" & Numero.Dato_Num & "'"
                        End If
                    End If
                    ' As above, a Nothing DefValue adds no DEF_VAL condition; any non-empty value
                    ' is compared against the empty default.
                    If (Numero.DefValue IsNot Nothing) AndAlso (Numero.DefValue.ToString.Trim.ToUpper <> oTmp.DefValue.ToString.Trim.ToUpper) Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DEF_VAL" & "='" & Numero.DefValue & "'"
                        Else
                            sSQL &= " and DEF_VAL" & "='" & Numero.DefValue & "'"
                        End If
                    End If
                    If Numero.Documentacion.Trim.ToUpper <> oTmp.Documentacion.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DOCUMENTACION='" & Numero.Documentacion & "'"
                        Else
                            sSQL &= " and DOCUMENTACION='" & Numero.Documentacion & "'"
                        End If
                    End If
                    If Numero.Formula.Trim.ToUpper <> oTmp.Formula.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FORMULA='" & Numero.Formula & "'"
                        Else
                            sSQL &= " and FORMULA='" & Numero.Formula & "'"
                        End If
                    End If
                    If Numero.FuncionAutomatica.Trim.ToUpper <> oTmp.FuncionAutomatica.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        Else
                            sSQL &= " and FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        End If
                    End If
                    If Numero.FuncionEsp.Trim.ToUpper <> oTmp.FuncionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        Else
                            sSQL &= " and FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        End If
                    End If
                    If Numero.Id_Num <> oTmp.Id_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_NUM=" & Numero.Id_Num
                        Else
                            sSQL &= " and ID_NUM=" & Numero.Id_Num
                        End If
                    End If
                    If Numero.Idx_Tab <> oTmp.Idx_Tab Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " IDX_TAB=" & Numero.Idx_Tab
                        Else
                            sSQL &= " and IDX_TAB=" & Numero.Idx_Tab
                        End If
                    End If
                    If Numero.Letra.Trim.ToUpper <> oTmp.Letra.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LETRA='" & Numero.Letra & "'"
                        Else
                            sSQL &= " and LETRA='" & Numero.Letra & "'"
                        End If
                    End If
                    If Numero.LinkBook <> oTmp.LinkBook Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_ADD_TABLE=" & Numero.LinkBook
                        Else
                            sSQL &= " and ID_ADD_TABLE=" & Numero.LinkBook
                        End If
                    End If
                    If Numero.LinkVista <> oTmp.LinkVista Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_VISTA=" & Numero.LinkVista
                        Else
                            sSQL &= " and ID_VISTA=" & Numero.LinkVista
                        End If
                    End If
                    If Numero.Llave.Trim.ToUpper <> oTmp.Llave.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LLAVE='" & Numero.Llave & "'"
                        Else
                            sSQL &= " and LLAVE='" & Numero.Llave & "'"
                        End If
                    End If
                    If Numero.Nom_Col.Trim.ToUpper <> oTmp.Nom_Col.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOM_COL='" & Numero.Nom_Col & "'"
                        Else
                            sSQL &= " and NOM_COL='" & Numero.Nom_Col & "'"
                        End If
                    End If
                    If Numero.Nombre.Trim.ToUpper <> oTmp.Nombre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOMBRE='" & Numero.Nombre & "'"
                        Else
                            sSQL &= " and NOMBRE='" & Numero.Nombre & "'"
                        End If
                    End If
                    If Numero.O_Num <> oTmp.O_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " O_NUM='" & Numero.O_Num & "'"
                        Else
                            sSQL &= " and O_NUM='" & Numero.O_Num & "'"
                        End If
                    End If
                    If Numero.Oculto.Trim.ToUpper <> oTmp.Oculto.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " OCULTO='" & Numero.Oculto & "'"
                        Else
                            sSQL &= " and OCULTO='" & Numero.Oculto & "'"
                        End If
                    End If
                    If Numero.OrdenCalculo <> oTmp.OrdenCalculo Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        Else
                            sSQL &= " and ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        End If
                    End If
                    If Numero.Page_Index <> oTmp.Page_Index Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PAGE_INDEX=" & Numero.Page_Index
                        Else
                            sSQL &= " and PAGE_INDEX=" & Numero.Page_Index
                        End If
                    End If
                    If Numero.Plantilla <> oTmp.Plantilla Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PLANTILLA=" & Numero.Plantilla
                        Else
                            sSQL &= " and PLANTILLA=" & Numero.Plantilla
                        End If
                    End If
                    If Numero.Rel_Def <> oTmp.Rel_Def Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " REL_DEF='" & Numero.Rel_Def & "'"
                        Else
                            sSQL &= " and REL_DEF='" & Numero.Rel_Def & "'"
                        End If
                    End If
                    If Numero.SoloLectura.Trim.ToUpper <> oTmp.SoloLectura.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        Else
                            sSQL &= " and SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        End If
                    End If
                    If Numero.Tab_Bng <> oTmp.Tab_Bng Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TAB_BNG=" & Numero.Tab_Bng
                        Else
                            sSQL &= " and TAB_BNG=" & Numero.Tab_Bng
                        End If
                    End If
                    If Numero.Tipo_Sec <> oTmp.Tipo_Sec Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        Else
                            sSQL &= " and TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        End If
                    End If
                    If Numero.Valida.Trim.ToUpper <> oTmp.Valida.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VALIDA='" & Numero.Valida & "'"
                        Else
                            sSQL &= " and VALIDA='" & Numero.Valida & "'"
                        End If
                    End If
                    If Numero.ValidacionEsp.Trim.ToUpper <> oTmp.ValidacionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        Else
                            sSQL &= " and VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        End If
                    End If
                    If Numero.Width <> oTmp.Width Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " WIDTH=" & Numero.Width
                        Else
                            sSQL &= " and WIDTH=" & Numero.Width
                        End If
                    End If

                    ' A probe equal to the defaults again returns the whole table, here read from
                    ' the supplied connection.
                    If sSQL.Trim <> String.Empty Then sSQL = " WHERE" & sSQL

                    Datos = SqlHelper.ExecuteDatatable("SELECT * FROM DOCUMENTOS_NUM" & sSQL, ConnectionString)
                    'Si hay datos, los trasladaremos a las propiedades
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        ' The array grows by one per row as in the one-argument form, and each
                        ' element is a complete instance loaded through Load_Data(DataRow).
                        Dim Lista(-1) As CLS_Doc_Num03
                        For Each Row As DataRow In Datos.Rows
                            ReDim Preserve Lista(Lista.Length)
                            Lista(Lista.Length - 1) = New CLS_Doc_Num03(Row)
                        Next
                        'Regresamos la lista encontrada
                        Return Lista
                    End If
                Else
                    System.Console.WriteLine("No se recibieron parámetros para su inserción")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al buscar en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Uses the same probe-to-WHERE rules as FindBy, but selects from SP_DOC_NUM and builds
        ''' light instances. Only Id_Num, Dato_Num, Nombre, Tipo_Sec and Idx_Tab are filled; every
        ''' other property keeps its constructor default. Any column named in a condition therefore
        ''' has to exist in SP_DOC_NUM too. Returns Nothing for a Nothing probe or when nothing
        ''' matches, and uses CONFIG.SystemConnectionString for the query.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Numero As CLS_Doc_Num03) As CLS_Doc_Num03()
            Dim sSQL As String = String.Empty
            Dim Datos As DataTable
            Dim sRow As DataRow
            Dim oTmp As CLS_Doc_Num03

            Try


                If Numero IsNot Nothing Then
                    Numero = CopyForFilter(Numero)
                    ' oNum plays the role of oTmp in FindBy: a blank instance holding the defaults
                    ' that mean "no condition". The name oTmp is reused below for the object being
                    ' filled from each row.
                    Dim oNum As New CLS_Doc_Num03
                    If Numero.C_Num <> oNum.C_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " C_NUM=" & Numero.C_Num
                        Else
                            sSQL &= " and C_NUM=" & Numero.C_Num
                        End If
                    End If
                    If Numero.Cmp_Binding.Trim.ToUpper <> oNum.Cmp_Binding.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        Else
                            sSQL &= " and CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        End If
                    End If
                    If Numero.Cmp_Filtro.Trim.ToUpper <> oNum.Cmp_Filtro.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        Else
                            sSQL &= " and CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        End If
                    End If
                    If Numero.Cmp_Padre.Trim.ToUpper <> oNum.Cmp_Padre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        Else
                            sSQL &= " and CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        End If
                    End If
                    If Numero.CmpBase <> oNum.CmpBase Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BASE='" & Numero.CmpBase & "'"
                        Else
                            sSQL &= " and CMP_BASE='" & Numero.CmpBase & "'"
                        End If
                    End If
                    If Numero.Coord_X <> oNum.Coord_X Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_X=" & Numero.Coord_X
                        Else
                            sSQL &= " and COORD_X=" & Numero.Coord_X
                        End If
                    End If
                    If Numero.Coord_Y <> oNum.Coord_Y Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_Y=" & Numero.Coord_Y
                        Else
                            sSQL &= " and COORD_Y=" & Numero.Coord_Y
                        End If
                    End If
                    If Numero.Cve_Doc <> oNum.Cve_Doc Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CVE_DOC=" & Numero.Cve_Doc
                        Else
                            sSQL &= " and CVE_DOC=" & Numero.Cve_Doc
                        End If
                    End If
                    If Numero.Dato_Num.Trim.ToUpper <> oNum.Dato_Num.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DATO_NUM='" & Numero.Dato_Num & "'"
                        Else
                            sSQL &= " and DATO_NUM='" & Numero.Dato_Num & "'"
                        End If
                    End If
                    ' DefValue is trimmed and uppercased on both sides, so a probe DefValue of "
                    ' " counts as equal to the empty default and adds no condition.
                    If (Numero.DefValue IsNot Nothing) AndAlso (Numero.DefValue.Trim.ToUpper <> oNum.DefValue.Trim.ToUpper) Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DEF_VAL" & "='" & Numero.DefValue & "'"
                        Else
                            sSQL &= " and DEF_VAL" & "='" & Numero.DefValue & "'"
                        End If
                    End If
                    If Numero.Documentacion.Trim.ToUpper <> oNum.Documentacion.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DOCUMENTACION='" & Numero.Documentacion & "'"
                        Else
                            sSQL &= " and DOCUMENTACION='" & Numero.Documentacion & "'"
                        End If
                    End If
                    If Numero.Formula.Trim.ToUpper <> oNum.Formula.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FORMULA='" & Numero.Formula & "'"
                        Else
                            sSQL &= " and FORMULA='" & Numero.Formula & "'"
                        End If
                    End If
                    If Numero.FuncionAutomatica.Trim.ToUpper <> oNum.FuncionAutomatica.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        Else
                            sSQL &= " and FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        End If
                    End If
                    If Numero.FuncionEsp.Trim.ToUpper <> oNum.FuncionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        Else
                            sSQL &= " and FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        End If
                    End If
                    If Numero.Id_Num <> oNum.Id_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_NUM=" & Numero.Id_Num
                        Else
                            sSQL &= " and ID_NUM=" & Numero.Id_Num
                        End If
                    End If
                    If Numero.Idx_Tab <> oNum.Idx_Tab Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " IDX_TAB=" & Numero.Idx_Tab
                        Else
                            sSQL &= " and IDX_TAB=" & Numero.Idx_Tab
                        End If
                    End If
                    If Numero.Letra.Trim.ToUpper <> oNum.Letra.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LETRA='" & Numero.Letra & "'"
                        Else
                            sSQL &= " and LETRA='" & Numero.Letra & "'"
                        End If
                    End If
                    If Numero.LinkBook <> oNum.LinkBook Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_ADD_TABLE=" & Numero.LinkBook
                        Else
                            sSQL &= " and ID_ADD_TABLE=" & Numero.LinkBook
                        End If
                    End If
                    If Numero.UseColor <> oNum.UseColor Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " USE_COLOR=" & If(Numero.UseColor, 1, 0)
                        Else
                            sSQL &= " and USE_COLOR=" & If(Numero.UseColor, 1, 0)
                        End If
                    End If
                    If Numero.LinkVista <> oNum.LinkVista Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_VISTA=" & Numero.LinkVista
                        Else
                            sSQL &= " and ID_VISTA=" & Numero.LinkVista
                        End If
                    End If
                    If Numero.Llave.Trim.ToUpper <> oNum.Llave.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LLAVE='" & Numero.Llave & "'"
                        Else
                            sSQL &= " and LLAVE='" & Numero.Llave & "'"
                        End If
                    End If
                    If Numero.Nom_Col.Trim.ToUpper <> oNum.Nom_Col.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOM_COL='" & Numero.Nom_Col & "'"
                        Else
                            sSQL &= " and NOM_COL='" & Numero.Nom_Col & "'"
                        End If
                    End If
                    If Numero.Nombre.Trim.ToUpper <> oNum.Nombre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOMBRE='" & Numero.Nombre & "'"
                        Else
                            sSQL &= " and NOMBRE='" & Numero.Nombre & "'"
                        End If
                    End If
                    If Numero.O_Num <> oNum.O_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " O_NUM='" & Numero.O_Num & "'"
                        Else
                            sSQL &= " and O_NUM='" & Numero.O_Num & "'"
                        End If
                    End If
                    If Numero.Oculto.Trim.ToUpper <> oNum.Oculto.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " OCULTO='" & Numero.Oculto & "'"
                        Else
                            sSQL &= " and OCULTO='" & Numero.Oculto & "'"
                        End If
                    End If
                    If Numero.OrdenCalculo <> oNum.OrdenCalculo Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        Else
                            sSQL &= " and ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        End If
                    End If
                    If Numero.Page_Index <> oNum.Page_Index Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PAGE_INDEX=" & Numero.Page_Index
                        Else
                            sSQL &= " and PAGE_INDEX=" & Numero.Page_Index
                        End If
                    End If
                    If Numero.Plantilla <> oNum.Plantilla Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PLANTILLA=" & Numero.Plantilla
                        Else
                            sSQL &= " and PLANTILLA=" & Numero.Plantilla
                        End If
                    End If
                    If Numero.Rel_Def <> oNum.Rel_Def Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " REL_DEF='" & Numero.Rel_Def & "'"
                        Else
                            sSQL &= " and REL_DEF='" & Numero.Rel_Def & "'"
                        End If
                    End If
                    If Numero.SoloLectura.Trim.ToUpper <> oNum.SoloLectura.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        Else
                            sSQL &= " and SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        End If
                    End If
                    If Numero.Tab_Bng <> oNum.Tab_Bng Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TAB_BNG=" & Numero.Tab_Bng
                        Else
                            sSQL &= " and TAB_BNG=" & Numero.Tab_Bng
                        End If
                    End If
                    If Numero.Tipo_Sec <> oNum.Tipo_Sec Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        Else
                            sSQL &= " and TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        End If
                    End If
                    If Numero.Valida.Trim.ToUpper <> oNum.Valida.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VALIDA='" & Numero.Valida & "'"
                        Else
                            sSQL &= " and VALIDA='" & Numero.Valida & "'"
                        End If
                    End If
                    If Numero.ValidacionEsp.Trim.ToUpper <> oNum.ValidacionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        Else
                            sSQL &= " and VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        End If
                    End If
                    If Numero.Width <> oNum.Width Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " WIDTH=" & Numero.Width
                        Else
                            sSQL &= " and WIDTH=" & Numero.Width
                        End If
                    End If

                    If sSQL.Trim <> String.Empty Then sSQL = " WHERE" & sSQL

                    ' Same SELECT * shape as FindBy, but over SP_DOC_NUM; the five columns read
                    ' below must be present in it.
                    Datos = SqlHelper.ExecuteDatatable("SELECT * FROM SP_DOC_NUM" & sSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    'Si hay datos, los trasladaremos a las propiedades
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        Dim Lista(-1) As CLS_Doc_Num03
                        For Each sRow In Datos.Rows
                            ReDim Preserve Lista(Lista.Length)
                            ' Each slot gets a New() instance first, so every unfilled property
                            ' carries the same defaults as the reference object above.
                            Lista(Lista.Length - 1) = New CLS_Doc_Num03
                            oTmp = Lista(Lista.Length - 1)
                            ' ID_NUM is converted without a DBNull check, so a NULL key makes
                            ' CType throw and the whole search fails with the wrapped message;
                            ' IDX_TAB alone is guarded.
                            oTmp.Id_Num = CType(sRow("ID_NUM"), Integer)
                            oTmp.Dato_Num = sRow("DATO_NUM").ToString.Trim
                            oTmp.Nombre = sRow("NOMBRE").ToString.Trim
                            ' TIPO_SEC keeps its first character, as in Load_Data.
                            oTmp.Tipo_Sec = CType(sRow("TIPO_SEC").ToString.Trim, Char)
                            If Not IsDBNull(sRow("IDX_TAB")) Then oTmp.Idx_Tab = CType(sRow("IDX_TAB"), Short)
                            ' Clearing oTmp only drops the local reference; the instance stays in
                            ' Lista. The result is returned by assigning to the function name,
                            ' which VB hands back when the function ends.
                            oTmp = Nothing
                        Next
                        'Regresamos la lista encontrada
                        SimpleHelp_FindBy = Lista
                    End If
                Else
                    System.Console.WriteLine("No se recibieron parámetros para su inserción")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al buscar en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Works like the one-argument SimpleHelp_FindBy but queries SP_DOC_NUM through
        ''' connectionString. The result instances still carry the CONFIG connection string set by
        ''' New().
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Numero As CLS_Doc_Num03, ByVal connectionString As String) As CLS_Doc_Num03()
            Dim sSQL As String = String.Empty
            Dim Datos As DataTable
            Dim sRow As DataRow
            Dim oTmp As CLS_Doc_Num03

            Try


                If Numero IsNot Nothing Then
                    Numero = CopyForFilter(Numero)
                    Dim oNum As New CLS_Doc_Num03
                    If Numero.C_Num <> oNum.C_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " C_NUM=" & Numero.C_Num
                        Else
                            sSQL &= " and C_NUM=" & Numero.C_Num
                        End If
                    End If
                    If Numero.Cmp_Binding.Trim.ToUpper <> oNum.Cmp_Binding.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        Else
                            sSQL &= " and CMP_BINDING='" & Numero.Cmp_Binding & "'"
                        End If
                    End If
                    If Numero.Cmp_Filtro.Trim.ToUpper <> oNum.Cmp_Filtro.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        Else
                            sSQL &= " and CMP_FILTRO='" & Numero.Cmp_Filtro & "'"
                        End If
                    End If
                    If Numero.Cmp_Padre.Trim.ToUpper <> oNum.Cmp_Padre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        Else
                            sSQL &= " and CMP_PADRE='" & Numero.Cmp_Padre & "'"
                        End If
                    End If
                    If Numero.CmpBase <> oNum.CmpBase Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CMP_BASE='" & Numero.CmpBase & "'"
                        Else
                            sSQL &= " and CMP_BASE='" & Numero.CmpBase & "'"
                        End If
                    End If
                    If Numero.Coord_X <> oNum.Coord_X Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_X=" & Numero.Coord_X
                        Else
                            sSQL &= " and COORD_X=" & Numero.Coord_X
                        End If
                    End If
                    If Numero.Coord_Y <> oNum.Coord_Y Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " COORD_Y=" & Numero.Coord_Y
                        Else
                            sSQL &= " and COORD_Y=" & Numero.Coord_Y
                        End If
                    End If
                    If Numero.Cve_Doc <> oNum.Cve_Doc Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " CVE_DOC=" & Numero.Cve_Doc
                        Else
                            sSQL &= " and CVE_DOC=" & Numero.Cve_Doc
                        End If
                    End If
                    If Numero.Dato_Num.Trim.ToUpper <> oNum.Dato_Num.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DATO_NUM='" & Numero.Dato_Num & "'"
                        Else
                            sSQL &= " and DATO_NUM='" & Numero.Dato_Num & "'"
                        End If
                    End If
                    ' A Nothing DefValue is skipped before .Trim is reached, so it adds no
                    ' condition.
                    If (Numero.DefValue IsNot Nothing) AndAlso (Numero.DefValue.Trim.ToUpper <> oNum.DefValue.Trim.ToUpper) Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DEF_VAL" & "='" & Numero.DefValue & "'"
                        Else
                            sSQL &= " and DEF_VAL" & "='" & Numero.DefValue & "'"
                        End If
                    End If
                    If Numero.Documentacion.Trim.ToUpper <> oNum.Documentacion.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " DOCUMENTACION='" & Numero.Documentacion & "'"
                        Else
                            sSQL &= " and DOCUMENTACION='" & Numero.Documentacion & "'"
                        End If
                    End If
                    If Numero.Formula.Trim.ToUpper <> oNum.Formula.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FORMULA='" & Numero.Formula & "'"
                        Else
                            sSQL &= " and FORMULA='" & Numero.Formula & "'"
                        End If
                    End If
                    If Numero.FuncionAutomatica.Trim.ToUpper <> oNum.FuncionAutomatica.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        Else
                            sSQL &= " and FUN_AUTO='" & Numero.FuncionAutomatica & "'"
                        End If
                    End If
                    If Numero.FuncionEsp.Trim.ToUpper <> oNum.FuncionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        Else
                            sSQL &= " and FUN_ESPEC='" & Numero.FuncionEsp & "'"
                        End If
                    End If
                    If Numero.Id_Num <> oNum.Id_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_NUM=" & Numero.Id_Num
                        Else
                            sSQL &= " and ID_NUM=" & Numero.Id_Num
                        End If
                    End If
                    If Numero.Idx_Tab <> oNum.Idx_Tab Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " IDX_TAB=" & Numero.Idx_Tab
                        Else
                            sSQL &= " and IDX_TAB=" & Numero.Idx_Tab
                        End If
                    End If
                    If Numero.Letra.Trim.ToUpper <> oNum.Letra.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LETRA='" & Numero.Letra & "'"
                        Else
                            sSQL &= " and LETRA='" & Numero.Letra & "'"
                        End If
                    End If
                    If Numero.LinkBook <> oNum.LinkBook Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_ADD_TABLE=" & Numero.LinkBook
                        Else
                            sSQL &= " and ID_ADD_TABLE=" & Numero.LinkBook
                        End If
                    End If
                    If Numero.LinkVista <> oNum.LinkVista Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ID_VISTA=" & Numero.LinkVista
                        Else
                            sSQL &= " and ID_VISTA=" & Numero.LinkVista
                        End If
                    End If
                    If Numero.Llave.Trim.ToUpper <> oNum.Llave.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " LLAVE='" & Numero.Llave & "'"
                        Else
                            sSQL &= " and LLAVE='" & Numero.Llave & "'"
                        End If
                    End If
                    If Numero.Nom_Col.Trim.ToUpper <> oNum.Nom_Col.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOM_COL='" & Numero.Nom_Col & "'"
                        Else
                            sSQL &= " and NOM_COL='" & Numero.Nom_Col & "'"
                        End If
                    End If
                    If Numero.Nombre.Trim.ToUpper <> oNum.Nombre.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " NOMBRE='" & Numero.Nombre & "'"
                        Else
                            sSQL &= " and NOMBRE='" & Numero.Nombre & "'"
                        End If
                    End If
                    If Numero.O_Num <> oNum.O_Num Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " O_NUM='" & Numero.O_Num & "'"
                        Else
                            sSQL &= " and O_NUM='" & Numero.O_Num & "'"
                        End If
                    End If
                    If Numero.Oculto.Trim.ToUpper <> oNum.Oculto.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " OCULTO='" & Numero.Oculto & "'"
                        Else
                            sSQL &= " and OCULTO='" & Numero.Oculto & "'"
                        End If
                    End If
                    If Numero.OrdenCalculo <> oNum.OrdenCalculo Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        Else
                            sSQL &= " and ORDEN_CALCULO='" & Numero.OrdenCalculo & "'"
                        End If
                    End If
                    If Numero.Page_Index <> oNum.Page_Index Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PAGE_INDEX=" & Numero.Page_Index
                        Else
                            sSQL &= " and PAGE_INDEX=" & Numero.Page_Index
                        End If
                    End If
                    If Numero.Plantilla <> oNum.Plantilla Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " PLANTILLA=" & Numero.Plantilla
                        Else
                            sSQL &= " and PLANTILLA=" & Numero.Plantilla
                        End If
                    End If
                    If Numero.Rel_Def <> oNum.Rel_Def Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " REL_DEF='" & Numero.Rel_Def & "'"
                        Else
                            sSQL &= " and REL_DEF='" & Numero.Rel_Def & "'"
                        End If
                    End If
                    If Numero.SoloLectura.Trim.ToUpper <> oNum.SoloLectura.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        Else
                            sSQL &= " and SOLO_LECTURA='" & Numero.SoloLectura & "'"
                        End If
                    End If
                    If Numero.Tab_Bng <> oNum.Tab_Bng Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TAB_BNG=" & Numero.Tab_Bng
                        Else
                            sSQL &= " and TAB_BNG=" & Numero.Tab_Bng
                        End If
                    End If
                    If Numero.Tipo_Sec <> oNum.Tipo_Sec Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        Else
                            sSQL &= " and TIPO_SEC='" & Numero.Tipo_Sec & "'"
                        End If
                    End If
                    If Numero.Valida.Trim.ToUpper <> oNum.Valida.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VALIDA='" & Numero.Valida & "'"
                        Else
                            sSQL &= " and VALIDA='" & Numero.Valida & "'"
                        End If
                    End If
                    If Numero.ValidacionEsp.Trim.ToUpper <> oNum.ValidacionEsp.Trim.ToUpper Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        Else
                            sSQL &= " and VAL_ESPEC='" & Numero.ValidacionEsp & "'"
                        End If
                    End If
                    If Numero.Width <> oNum.Width Then
                        If sSQL.Trim = String.Empty Then
                            sSQL &= " WIDTH=" & Numero.Width
                        Else
                            sSQL &= " and WIDTH=" & Numero.Width
                        End If
                    End If

                    If sSQL.Trim <> String.Empty Then sSQL = " WHERE" & sSQL

                    ' The supplied connection is used for this query only; it is not copied onto
                    ' the returned instances.
                    Datos = SqlHelper.ExecuteDatatable("SELECT * FROM SP_DOC_NUM" & sSQL, connectionString)
                    'Si hay datos, los trasladaremos a las propiedades
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        Dim Lista(-1) As CLS_Doc_Num03
                        For Each sRow In Datos.Rows
                            ReDim Preserve Lista(Lista.Length)
                            Lista(Lista.Length - 1) = New CLS_Doc_Num03
                            oTmp = Lista(Lista.Length - 1)
                            ' As in the one-argument form, a NULL ID_NUM makes this conversion
                            ' throw and ends the search with the wrapped error.
                            oTmp.Id_Num = CType(sRow("ID_NUM"), Integer)
                            oTmp.Dato_Num = sRow("DATO_NUM").ToString.Trim
                            oTmp.Nombre = sRow("NOMBRE").ToString.Trim
                            oTmp.Tipo_Sec = CType(sRow("TIPO_SEC").ToString.Trim, Char)
                            If Not IsDBNull(sRow("IDX_TAB")) Then oTmp.Idx_Tab = CType(sRow("IDX_TAB"), Short)
                            oTmp = Nothing
                        Next
                        'Regresamos la lista encontrada
                        SimpleHelp_FindBy = Lista
                    End If
                Else
                    System.Console.WriteLine("No se recibieron parámetros para su inserción")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al buscar en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Obtenemos la cadena de letras correspondiente que identificará al contador de datos
        ''' </summary>
        Public Shared Function GetLetter(ByVal Counter As Short) As String
            ' Maps a zero-based counter to spreadsheet-style column letters. 0 gives "A" and 25
            ' gives "Z". From 26 on, the result has two letters: the first is Counter \ 26 counted
            ' from "A" = 1, and the second is Counter Mod 26 counted from "A" = 0. For 26: iPos1 =
            ' 1 and iPos2 = 0, giving "AA". For 27, "AB"; for 52, "BA"; for 701, "ZZ".
            Dim iPos1, iPos2 As UInt16
            Try
                ' Single letters cover 0 to 25, with Chr(65) being "A".
                If Counter >= 0 AndAlso Counter < 26 Then
                    Return CType(Chr(65 + Counter), String)
                End If
                ' Integer division and Mod run before narrowing to UInt16. A negative Counter
                ' skips the branch above, and Counter Mod 26 is then negative (for -1 it is -1).
                ' The UInt16 conversion then overflows, and the Catch rethrows that with its
                ' message.
                iPos1 = CType(Counter \ 26, UInt16)
                iPos2 = CType(Counter Mod 26, UInt16)
                ' The first letter is offset from 64 rather than 65 because iPos1 is at least 1
                ' here: counters below 26 already returned. The two-letter form runs from "AA" at
                ' 26 to "ZZ" at 701, and larger counters take the first character from codes after
                ' "Z".
                Return CType(Chr(64 + iPos1), String) & CType(Chr(65 + iPos2), String)
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al actualizar el registro en la base de datos,{0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Obtenemos una copia del objeto con los textos escapados para armar el filtro de búsqueda
        ''' </summary>
        Private Shared Function CopyForFilter(ByVal Numero As CLS_Doc_Num03) As CLS_Doc_Num03
            ' Produces a fresh instance carrying every property the FindBy family compares. Text
            ' properties pass through EscapeText; numeric, Boolean and Char properties are copied
            ' as they are. Properties not listed here, such as Totalizable or ActualizaChecka,
            ' keep their New() defaults, and the filters never read them. A new filter condition
            ' needs its property copied here first; otherwise it compares two defaults and never
            ' fires.
            Dim oCopy As New CLS_Doc_Num03
            oCopy.C_Num = Numero.C_Num
            oCopy.Cmp_Binding = EscapeText(Numero.Cmp_Binding)
            oCopy.Cmp_Filtro = EscapeText(Numero.Cmp_Filtro)
            oCopy.Cmp_Padre = EscapeText(Numero.Cmp_Padre)
            oCopy.CmpBase = Numero.CmpBase
            oCopy.Coord_X = Numero.Coord_X
            oCopy.Coord_Y = Numero.Coord_Y
            oCopy.m_Cve_Doc = Numero.m_Cve_Doc
            ' Every text value that the filters splice between quotes is escaped in this method,
            ' so each one is escaped exactly once before it reaches the WHERE clause.
            oCopy.Dato_Num = EscapeText(Numero.Dato_Num)
            ' DefValue keeps Nothing rather than becoming text, which lets the IsNot Nothing check
            ' in the search functions skip the DEF_VAL condition.
            If Numero.DefValue IsNot Nothing Then
                oCopy.m_DefValue = EscapeText(CStr(Numero.DefValue))
            Else
                oCopy.m_DefValue = Nothing
            End If
            oCopy.Documentacion = EscapeText(Numero.Documentacion)
            oCopy.Formula = EscapeText(Numero.Formula)
            oCopy.FuncionAutomatica = EscapeText(Numero.FuncionAutomatica)
            oCopy.FuncionEsp = EscapeText(Numero.FuncionEsp)
            oCopy.Id_Num = Numero.Id_Num
            oCopy.Idx_Tab = Numero.Idx_Tab
            oCopy.Letra = EscapeText(Numero.Letra)
            oCopy.LinkBook = Numero.LinkBook
            oCopy.UseColor = Numero.UseColor
            oCopy.LinkVista = Numero.LinkVista
            oCopy.Llave = EscapeText(Numero.Llave)
            oCopy.Nom_Col = EscapeText(Numero.Nom_Col)
            oCopy.Nombre = EscapeText(Numero.Nombre)
            oCopy.O_Num = Numero.O_Num
            oCopy.Oculto = EscapeText(Numero.Oculto)
            oCopy.OrdenCalculo = Numero.OrdenCalculo
            oCopy.Page_Index = Numero.Page_Index
            oCopy.Plantilla = Numero.Plantilla
            oCopy.Rel_Def = Numero.Rel_Def
            oCopy.SoloLectura = EscapeText(Numero.SoloLectura)
            oCopy.Tab_Bng = Numero.Tab_Bng
            ' Tipo_Sec, O_Num, CmpBase and Rel_Def are Char values and are copied without
            ' escaping.
            oCopy.Tipo_Sec = Numero.Tipo_Sec
            oCopy.Valida = EscapeText(Numero.Valida)
            oCopy.ValidacionEsp = EscapeText(Numero.ValidacionEsp)
            oCopy.Width = Numero.Width
            Return oCopy
        End Function

        ''' <summary>
        ''' Passes Nothing through unchanged and sends every other string to ModFunciones.sqlEscape,
        ''' so the copy's text properties are Nothing exactly where the probe's were.
        ''' </summary>
        Private Shared Function EscapeText(ByVal Value As String) As String
            If Value Is Nothing Then Return Nothing
            Return ModFunciones.sqlEscape(Value)
        End Function

#End Region


    End Class

End Namespace
