' Maps rows of the DOC_Grl01 table to CLS_DOC_GRL01 objects and writes them back with SQL text
' built by string concatenation. The constructors set the connection string from CONFIG. Given an
' id or a DataRow, they fill the fields through the two _Init overloads, and the id overload
' queries the table and hands the first row to the row overload. Insert, Update and Delete run the
' scripts from GetInsertScript and GetUpdateScript through SqlHelper, using the object's
' ConnectionString unless a string is passed. The update scripts also copy a subset of columns
' onto other rows that share Nombre and Tipo_Sec. The FindBy and SimpleHelp_FindBy overloads build
' a WHERE clause from each property of a probe object that differs from a freshly constructed one.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Holds one DOC_Grl01 row as properties. Several columns (Cve_Doc, Tipo_Sec, Unico, Nombre,
    ''' DefValue, DisplayFormat, Environment and the function parameter columns) are read and
    ''' written through members inherited from CLS_BaseTemplateField, such as m_Cve_Doc and
    ''' m_Tipo_Sec. The SQL below therefore depends on both classes matching the table's column
    ''' names.
    ''' </summary>
    Public Class CLS_DOC_GRL01
        Inherits CLS_BaseTemplateField
#Region " Constructores "
        ''' <summary>
        ''' Produces the all-defaults object. Every FindBy overload builds one of these as its
        ''' reference for "unset", so changing a default here or in a field initializer changes
        ''' which probe values searches ignore.
        ''' </summary>
        Public Sub New()
            ' Insert(), Update(), Delete() and _Init(Integer) all use this connection unless a
            ' string is passed. Objects returned by any FindBy overload also carry this value,
            ' because they are built through these constructors.
            Me.ConnectionString = CONFIG.SystemConnectionString
            ' Both inherited values start as empty text. The scripts then write '' for DefValue
            ' and DisplayFormat on a new object, and FindBy compares probes against empty text.
            m_DefValue = String.Empty
            m_DisplayFormat = String.Empty
        End Sub
        ''' <summary>
        ''' Constructor que recibe como parámetro un entero que contiene el valor de la llave primaria 
        ''' "Id_Grl01"
        ''' </summary>
        ''' <param name="Id_Grl01">Valor entero de la columna "Id_Grl01"</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Id_Grl01 As Integer)
            MyBase.New()
            ' The connection string must be assigned before _Init runs, because _Init(Integer)
            ' queries through ConnectionString. Moving this below the call would run the SELECT
            ' while _ConnectionString is still Nothing.
            Me.ConnectionString = CONFIG.SystemConnectionString
            m_DefValue = String.Empty
            m_DisplayFormat = String.Empty
            ' Loads the row whose Id_Dato01 equals the argument. When no row matches, the object
            ' silently keeps its defaults and Id_Dato01 stays 0. If the row copy fails, the
            ' exception leaves the constructor with the prefix twice, as "Function _Init:Function
            ' _Init:...", because both _Init overloads wrap it.
            _Init(Id_Grl01)
        End Sub
        ''' <summary>
        ''' Constructor que inicializa el objeto con una fila de la tabla "DOC_Grl01"
        ''' </summary>
        ''' <param name="Row">Objeto DataRow que contiene el registro</param>
        ''' <remarks></remarks>

        Public Sub New(ByVal Row As DataRow)
            MyBase.New()
            ' Set before _Init for the same reason as in the id constructor, although the row
            ' overload itself never touches the database.
            Me.ConnectionString = CONFIG.SystemConnectionString
            m_DefValue = String.Empty
            m_DisplayFormat = String.Empty
            ' Copies the supplied row without a query. The row must contain every column _Init
            ' reads, because indexing a DataRow by a missing column name throws. A row from
            ' SimpleHelp_FindBy's eight-column SELECT therefore cannot be passed here, and a
            ' Nothing row raises "No se encuentran datos" wrapped with the _Init prefix.
            _Init(Row)
        End Sub
#End Region
#Region " Atributos "
        ''' <summary>
        ''' Starts as Nothing until a constructor assigns it; there is no fallback if a caller later
        ''' sets it to Nothing.
        ''' </summary>
        Private _ConnectionString As String
        ''' <summary>
        ''' Identity of the row. It is 0 for a new object or an id that was not found. Insert
        ''' returns the new id but does not store it here, so Update and Delete on a freshly
        ''' inserted object target id 0 until the caller assigns the returned value.
        ''' </summary>
        Private _Id_Dato01 As Int32
        Private _Dato_Gen As String = String.Empty
        ''' <summary>
        ''' The Char fields F_Obs, O_Dato, Multiple, CmpBase and Rel_Def default to "0". _Init keeps
        ''' that default whenever the matching column is empty after trimming.
        ''' </summary>
        Private _F_Obs As Char = "0"
        ''' <summary>
        ''' C_Dato defaults to 0, which FindBy treats as "no filter"; a search for C_Dato = 0 is
        ''' therefore not possible through FindBy.
        ''' </summary>
        Private _C_Dato As Integer
        Private _O_Dato As Char = "0"
        Private _Coord_X As Int16
        Private _Coord_Y As Int16
        ''' <summary>
        ''' Longitud defaults to 50 and Width to 112. Because FindBy ignores values equal to a fresh
        ''' object's, a probe cannot filter on Longitud = 50 or Width = 112; such rows are only
        ''' found by leaving those properties unset.
        ''' </summary>
        Private _Longitud As Int16 = 50
        Private _Idx_Tab As Int16
        Private _Width As Int16 = 112
        Private _Nom_Col As String = String.Empty
        Private _Cmp_Padre As String = String.Empty
        Private _Cmp_Filtro As String = String.Empty
        ''' <summary>
        ''' Plantilla defaults to 0. It is written unquoted, and it is the only number the
        ''' template-based update overloads use to tell the target rows from the rows in other
        ''' templates.
        ''' </summary>
        Private _Plantilla As Int32
        Private _Cmp_Binding As String = String.Empty
        ''' <summary>
        ''' Llave, Oculto, SoloLectura and FuncionAutomatica all default to the text [Id_Dato01].
        ''' _Init replaces them only with non-empty column text, so an empty column reads back as
        ''' this default, and the next Insert or Update writes the default into the table.
        ''' </summary>
        Private _Llave As String = "[Id_Dato01]"
        Private _Tab_Bng As Int32
        Private _Oculto As String = "[Id_Dato01]"
        ''' <summary>
        ''' Text, not Boolean: "0" by default, and "True" after _Init reads a column whose trimmed
        ''' text is TRUE in any case. GetInsertScript writes it, but none of the update scripts set
        ''' it; the checka overload only tests it in its WHERE.
        ''' </summary>
        Private _ActualizaChecka As String = "0"
        Private _Multiple As Char = "0"
        Private _SoloLectura As String = "[Id_Dato01]"
        Private _CmpBase As Char = "0"
        Private _Rel_Def As Char = "0"
        Private _Documentacion As String = String.Empty
        Private _ValidacionEsp As String = String.Empty
        Private _FuncionEsp As String = String.Empty
        Private _FuncionAutomatica As String = "[Id_Dato01]"
        ''' <summary>
        ''' HourType and Multilinea are written by the scripts and matched by FindBy as 1 or 0
        ''' through IIf.
        ''' </summary>
        Private _HourType As Boolean = False
        Private _Multilinea As Boolean
        ''' <summary>
        ''' Page_Index and Field_is_Email default to 0 and are concatenated into the SQL as bare
        ''' numbers.
        ''' </summary>
        Private _Page_Index As Integer
        Private _Field_is_Email As Int16
#End Region
#Region " Propiedades "
        ''' <summary>
        ''' Connection used by the instance methods. FindBy and SimpleHelp_FindBy never read it;
        ''' they use either CONFIG.SystemConnectionString or their own argument.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal Value As String)
                _ConnectionString = Value
            End Set
        End Property
        ''' <summary>
        ''' Valor entero: Llave primaria de la tabla. Este valor no es clave de empalme.
        ''' </summary>
        ''' <value>Integer</value>
        ''' <returns>Integer</returns>
        ''' <remarks>
        ''' Acerca de la clase: Esta clase esta dirigida a la tabla "DOC_GRL01" mapeada como 
        ''' "CLS_DOC_GRL01" que corresponde al nombre de la clase; con "DOC_GRL01" se hace 
        ''' referencia al nombre de la tabla y con "CLS_DOC_GRL01" se hace referencia a la clase 
        ''' que es usada.
        ''' </remarks>
        Public Property Id_Dato01() As Integer
            Get
                Return _Id_Dato01
            End Get
            Set(ByVal Value As Integer)
                _Id_Dato01 = Value
            End Set
        End Property

        ''' <summary>
        ''' _Init trims Dato_Gen on load. FindBy matches it with LIKE '%...%', so a probe of "Nom"
        ''' also finds a row whose Dato_Gen is "Nombre".
        ''' </summary>
        Public Property Dato_Gen() As String
            Get
                Return _Dato_Gen
            End Get
            Set(ByVal Value As String)
                _Dato_Gen = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as one Char. The scripts pass it through CStr and wrap it in quotes, so the
        ''' column receives a one-character string.
        ''' </summary>
        Public Property F_Obs() As Char
            Get
                Return _F_Obs
            End Get
            Set(ByVal Value As Char)
                _F_Obs = Value
            End Set
        End Property

        Public Property C_Dato() As Integer
            Get
                Return _C_Dato
            End Get
            Set(ByVal Value As Integer)
                _C_Dato = Value
            End Set
        End Property

        Public Property O_Dato() As Char
            Get
                Return _O_Dato
            End Get
            Set(ByVal Value As Char)
                _O_Dato = Value
            End Set
        End Property

        ''' <summary>
        ''' Coord_X and Coord_Y are Int16. Every script widens them with CInt before concatenation,
        ''' so they print as plain integers such as 15 or -3.
        ''' </summary>
        Public Property Coord_X() As Int16
            Get
                Return _Coord_X
            End Get
            Set(ByVal Value As Int16)
                _Coord_X = Value
            End Set
        End Property

        Public Property Coord_Y() As Int16
            Get
                Return _Coord_Y
            End Get
            Set(ByVal Value As Int16)
                _Coord_Y = Value
            End Set
        End Property

        ''' <summary>
        ''' On load _Init converts the column with CShort, so a stored value above 32767 makes the
        ''' conversion throw and the load fails with the _Init prefix.
        ''' </summary>
        Public Property Longitud() As Int16
            Get
                Return _Longitud
            End Get
            Set(ByVal Value As Int16)
                _Longitud = Value
            End Set
        End Property

        Public Property Idx_Tab() As Int16
            Get
                Return _Idx_Tab
            End Get
            Set(ByVal Value As Int16)
                _Idx_Tab = Value
            End Set
        End Property

        Public Property Width() As Int16
            Get
                Return _Width
            End Get
            Set(ByVal Value As Int16)
                _Width = Value
            End Set
        End Property

        Public Property Nom_Col() As String
            Get
                Return _Nom_Col
            End Get
            Set(ByVal Value As String)
                _Nom_Col = Value
            End Set
        End Property

        Public Property Cmp_Padre() As String
            Get
                Return _Cmp_Padre
            End Get
            Set(ByVal Value As String)
                _Cmp_Padre = Value
            End Set
        End Property

        Public Property Cmp_Filtro() As String
            Get
                Return _Cmp_Filtro
            End Get
            Set(ByVal Value As String)
                _Cmp_Filtro = Value
            End Set
        End Property

        Public Property Plantilla() As Integer
            Get
                Return _Plantilla
            End Get
            Set(ByVal Value As Integer)
                _Plantilla = Value
            End Set
        End Property

        Public Property Cmp_Binding() As String
            Get
                Return _Cmp_Binding
            End Get
            Set(ByVal Value As String)
                _Cmp_Binding = Value
            End Set
        End Property

        ''' <summary>
        ''' Text key list with the [Id_Dato01] default. FindBy searches it with LIKE, so a probe
        ''' that differs from the default only in case or surrounding spaces adds no filter.
        ''' </summary>
        Public Property Llave() As String
            Get
                Return _Llave
            End Get
            Set(ByVal Value As String)
                _Llave = Value
            End Set
        End Property

        Public Property Tab_Bng() As Integer
            Get
                Return _Tab_Bng
            End Get
            Set(ByVal Value As Integer)
                _Tab_Bng = Value
            End Set
        End Property

        Public Property Oculto() As String
            Get
                Return _Oculto
            End Get
            Set(ByVal Value As String)
                _Oculto = Value
            End Set
        End Property

        ''' <summary>
        ''' Only "0" or "True" can come from _Init; any other text here comes from a caller's
        ''' assignment and is written as-is by GetInsertScript.
        ''' </summary>
        Public Property ActualizaChecka() As String
            Get
                Return _ActualizaChecka
            End Get
            Set(ByVal Value As String)
                _ActualizaChecka = Value
            End Set
        End Property

        Public Property Multiple() As Char
            Get
                Return _Multiple
            End Get
            Set(ByVal Value As Char)
                _Multiple = Value
            End Set
        End Property

        Public Property SoloLectura() As String
            Get
                Return _SoloLectura
            End Get
            Set(ByVal Value As String)
                _SoloLectura = Value
            End Set
        End Property

        Public Property CmpBase() As Char
            Get
                Return _CmpBase
            End Get
            Set(ByVal Value As Char)
                _CmpBase = Value
            End Set
        End Property

        Public Property Rel_Def() As Char
            Get
                Return _Rel_Def
            End Get
            Set(ByVal Value As Char)
                _Rel_Def = Value
            End Set
        End Property

        Public Property Documentacion() As String
            Get
                Return _Documentacion
            End Get
            Set(ByVal Value As String)
                _Documentacion = Value
            End Set
        End Property

        Public Property ValidacionEsp() As String
            Get
                Return _ValidacionEsp
            End Get
            Set(ByVal Value As String)
                _ValidacionEsp = Value
            End Set
        End Property

        Public Property FuncionEsp() As String
            Get
                Return _FuncionEsp
            End Get
            Set(ByVal Value As String)
                _FuncionEsp = Value
            End Set
        End Property

        Public Property FuncionAutomatica() As String
            Get
                Return _FuncionAutomatica
            End Get
            Set(ByVal Value As String)
                _FuncionAutomatica = Value
            End Set
        End Property

        ''' <summary>
        ''' Converted from the column with CBool on load, so a bit or a numeric column both work: 0
        ''' gives False and any other number gives True.
        ''' </summary>
        Public Property HourType() As Boolean
            Get
                Return _HourType
            End Get
            Set(ByVal Value As Boolean)
                _HourType = Value
            End Set
        End Property

        Public Property Multilinea() As Boolean
            Get
                Return _Multilinea
            End Get
            Set(ByVal Value As Boolean)
                _Multilinea = Value
            End Set
        End Property

        Public Property Page_Index() As Integer
            Get
                Return _Page_Index
            End Get
            Set(ByVal Value As Integer)
                _Page_Index = Value
            End Set
        End Property

        Public Property Field_is_Email() As Int16
            Get
                Return _Field_is_Email
            End Get
            Set(ByVal Value As Int16)
                _Field_is_Email = Value
            End Set
        End Property

#End Region
#Region " Métodos Generador "

        ''' <summary>
        ''' Builds one INSERT that names each column it writes and leaves out Id_Dato01. The values
        ''' follow the same order as the column list, so adding a column means adding it at the same
        ''' position in both lists. Text and Char values go through sqlEscape inside single quotes.
        ''' Integers, CInt-widened Int16 values and the IIf 1/0 flags are concatenated bare. Being
        ''' Protected Friend Overridable, a subclass override changes what Insert executes.
        ''' </summary>
        Protected Friend Overridable Function GetInsertScript() As String
            Try
                ' Position example: with HourType True and Multilinea False, the VALUES list holds
                ' ...,1,0,... just before Field_is_Email and Page_Index, matching
                ' [HourType],[Multilinea] in the column list.
                Return "INSERT INTO [DOC_Grl01]" & _
                    "([Cve_Doc],[Dato_Gen],[F_Obs],[C_Dato],[O_Dato],[Coord_X]," & _
                    "[Coord_Y],[Tipo_Sec],[Longitud],[Idx_Tab],[Width],[Nom_Col]," & _
                    "[Cmp_Padre],[Cmp_Filtro],[Plantilla],[Cmp_Binding],[Llave],[Tab_Bng],[Oculto],[Unico]," & _
                    "[Multiple],[SoloLectura],[CmpBase],[Rel_Def],[Nombre],[Documentacion]," & _
                    "[ValidacionEsp],[FuncionEsp],[FuncionAutomatica],[DefValue],[HourType]," & _
                    "[Multilinea],[Field_is_Email],[Page_Index],[Environment],[DisplayFormat]," & _
                    "[ActualizaChecka],[FunctionInParameters],[FunctionOutParameters])" & _
                    " VALUES(" & m_Cve_Doc & ",'" & sqlEscape(Me.Dato_Gen) & "','" & _
                    sqlEscape(CStr(Me.F_Obs)) & "'," & Me.C_Dato & ",'" & sqlEscape(CStr(Me.O_Dato)) & "'," & _
                    CInt(Me.Coord_X) & "," & CInt(Me.Coord_Y) & ",'" & sqlEscape(CStr(m_Tipo_Sec)) & "'," & _
                    CInt(Me.Longitud) & "," & CInt(Me.Idx_Tab) & "," & CInt(Me.Width) & ",'" & _
                    sqlEscape(Me.Nom_Col) & "','" & sqlEscape(Me.Cmp_Padre) & "','" & _
                    sqlEscape(Me.Cmp_Filtro) & "'," & Me.Plantilla & ",'" & _
                    sqlEscape(Me.Cmp_Binding) & "','" & sqlEscape(Me.Llave) & "'," & _
                    Me.Tab_Bng & ",'" & sqlEscape(Me.Oculto) & "','" & sqlEscape(CStr(m_Unico)) & _
                    "','" & sqlEscape(CStr(Me.Multiple)) & "','" & sqlEscape(Me.SoloLectura) & "','" & _
                    sqlEscape(CStr(Me.CmpBase)) & "','" & sqlEscape(CStr(Me.Rel_Def)) & "','" & sqlEscape(m_Nombre) & "','" & _
                    sqlEscape(Me.Documentacion) & "','" & sqlEscape(Me.ValidacionEsp) & "','" & _
                    sqlEscape(Me.FuncionEsp) & "','" & sqlEscape(Me.FuncionAutomatica) & "','" & _
                    sqlEscape(m_DefValue) & "'," & IIf(Me.HourType = True, 1, 0) & "," & IIf(Me.Multilinea = True, 1, 0) & "," & _
                    Me.Field_is_Email & "," & Me.Page_Index & "," & m_EnvironmentVariable & ",'" & _
                    sqlEscape(m_DisplayFormat) & "','" & sqlEscape(Me.ActualizaChecka) & "','" & sqlEscape(Me.FunctionInParameters) & "','" & _
                    sqlEscape(Me.FunctionOutParameters) & "')"

            Catch ex As Exception
                ' Every Catch in this class follows the same pattern: it writes the message to the
                ' console, then throws a plain Exception whose message carries the method prefix.
                ' Callers therefore see only the System.Exception type, not the type of the caught
                ' exception.
                Console.WriteLine(String.Format("Function GetInsertCommand:{0}", ex.Message))
                Throw New Exception(String.Format("Function GetInsertCommand:{0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Shorthand that runs the insert on the object's own ConnectionString.
        ''' </summary>
        Public Overloads Function Insert() As Integer
            Return Insert(Me.ConnectionString)
        End Function

        Public Overloads Function Insert(ByVal ConnString As String) As Integer
            Try
                ' Appends SELECT SCOPE_IDENTITY() to the same batch, so the scalar is the identity
                ' generated by this INSERT in this scope rather than one from another session.
                ' CInt turns the numeric result into an Integer.
                Dim Result As Integer = CInt(SqlHelper.ExecuteScalar(String.Format("{0};SELECT SCOPE_IDENTITY();", GetInsertScript), ConnString))
                ' The new id is only returned, not assigned to Id_Dato01; callers that go on to
                ' Update or Delete must set it themselves.
                Return Result
            Catch ex As Exception
                Console.WriteLine(String.Format("Function Insert:{0}", ex.Message))
                Throw New Exception(String.Format("Function Insert:{0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Returns two UPDATE statements, each ending with a semicolon and a line break. The first
        ''' rewrites every listed column of the row whose Id_Dato01 matches this object, Environment
        ''' included. The second copies the definition columns onto every other row with the same
        ''' Nombre and Tipo_Sec. Layout and per-row columns such as Coord_X, Coord_Y, Idx_Tab,
        ''' Width, Plantilla, Nom_Col, Oculto, SoloLectura, CmpBase, F_Obs, Page_Index,
        ''' DisplayFormat and DefValue stay as they are on those rows.
        ''' </summary>
        Public Function GetUpdateScript() As String
            Try
                ' Example: for an object with Id_Dato01 = 10, Nombre FIELD and Tipo_Sec 'E', row
                ' 10 gets every value. Rows 11 and 20, which also hold FIELD and 'E', receive
                ' Dato_Gen, Longitud, C_Dato, Llave, Multiple and the other shared columns but
                ' keep their own Coord_X and Width. A row with FIELD and section 'D' is not
                ' touched.
                Return "UPDATE [DOC_Grl01]" & _
                    " SET[Cve_Doc]=" & m_Cve_Doc & ",[Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "'" & _
                    ",[F_Obs]='" & sqlEscape(CStr(Me.F_Obs)) & "',[C_Dato]=" & Me.C_Dato & ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & _
                    "',[Coord_X]=" & CInt(Me.Coord_X) & ",[Coord_Y]=" & CInt(Me.Coord_Y) & ",[Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "'" & _
                    ",[Longitud]=" & CInt(Me.Longitud) & ",[Idx_Tab]=" & CInt(Me.Idx_Tab) & ",[Width]=" & CInt(Me.Width) & _
                    ",[Nom_Col]='" & sqlEscape(Me.Nom_Col) & "',[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "'" & _
                    ",[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "',[Plantilla]=" & Me.Plantilla & ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "'" & _
                    ",[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Oculto]='" & sqlEscape(Me.Oculto) & "',[Unico]='" & sqlEscape(CStr(m_Unico)) & "'" & _
                    ",[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[SoloLectura]='" & sqlEscape(Me.SoloLectura) & "'" & _
                    ",[CmpBase]='" & sqlEscape(CStr(Me.CmpBase)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "',[Nombre]='" & sqlEscape(m_Nombre) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "',[DefValue]='" & sqlEscape(m_DefValue) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & "" & _
                    ",[Page_Index] = " & Me.Page_Index & ",[Environment] = " & m_EnvironmentVariable & ",[DisplayFormat] ='" & sqlEscape(m_DisplayFormat) & "'" & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Id_Dato01]=" & Id_Dato01 & ";" & vbCrLf & _
                    "UPDATE [DOC_Grl01] SET [Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "',[Longitud]=" & Me.Longitud & _
                    ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & "',[C_Dato]=" & Me.C_Dato & _
                    ",[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "',[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "'" & _
                    ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "',[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Unico]='" & sqlEscape(CStr(m_Unico)) & "',[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Nombre]='" & sqlEscape(m_Nombre) & "' AND [Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "' AND [Id_Dato01]<>" & Me._Id_Dato01 & ";" & vbCrLf
            Catch ex As Exception
                ' Prefixed rethrow; the script text is built in memory, so this path only fires on
                ' a failure while reading the inherited values.
                Console.WriteLine(String.Format("Function GetUpdateScript:{0}", ex.Message))
                Throw New Exception(String.Format("Function GetUpdateScript:{0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Devuelve el script para actualizar los datos del campo estándar a la plantilla indicada
        ''' </summary>
        ''' <param name="TemplateId">Plantilla donde se aplicará la actualización del campo</param>
        ''' <param name="SectionType">Sección de la plantilla</param>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String) As String
            ' Targets a field by template, section and column name instead of by id. The first
            ' statement updates the rows where Plantilla = TemplateId, Tipo_Sec = SectionType and
            ' Nom_Col = FieldName. It writes this object's own Plantilla, Tipo_Sec and Nom_Col, so
            ' the matched rows take whatever values the object holds. Environment is not written
            ' here, unlike the parameterless overload.
            Try
                ' The second statement reaches rows in other templates (Plantilla <> TemplateId).
                ' Its WHERE tests Tipo_Sec twice, against m_Tipo_Sec and against SectionType, so
                ' it matches only when the two agree: with m_Tipo_Sec 'E' and SectionType 'D', no
                ' other row changes. Unlike the parameterless overload, it also copies DefValue.
                Return "UPDATE [DOC_Grl01]" & _
                    " SET[Cve_Doc]=" & m_Cve_Doc & ",[Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "'" & _
                    ",[F_Obs]='" & sqlEscape(CStr(Me.F_Obs)) & "',[C_Dato]=" & Me.C_Dato & ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & _
                    "',[Coord_X]=" & CInt(Me.Coord_X) & ",[Coord_Y]=" & CInt(Me.Coord_Y) & ",[Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "'" & _
                    ",[Longitud]=" & CInt(Me.Longitud) & ",[Idx_Tab]=" & CInt(Me.Idx_Tab) & ",[Width]=" & CInt(Me.Width) & _
                    ",[Nom_Col]='" & sqlEscape(Me.Nom_Col) & "',[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "'" & _
                    ",[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "',[Plantilla]=" & Me.Plantilla & ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "'" & _
                    ",[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Oculto]='" & sqlEscape(Me.Oculto) & "',[Unico]='" & sqlEscape(CStr(m_Unico)) & "'" & _
                    ",[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[SoloLectura]='" & sqlEscape(Me.SoloLectura) & "'" & _
                    ",[CmpBase]='" & sqlEscape(CStr(Me.CmpBase)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "',[Nombre]='" & sqlEscape(m_Nombre) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "',[DefValue]='" & sqlEscape(m_DefValue) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & "" & _
                    ",[Page_Index] = " & Me.Page_Index & ",[DisplayFormat] ='" & sqlEscape(m_DisplayFormat) & "'" & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Plantilla]=" & TemplateId & " AND [Tipo_Sec]='" & sqlEscape(SectionType) & "' AND Nom_Col ='" & sqlEscape(FieldName) & "';" & vbCrLf & _
                    "UPDATE [DOC_Grl01] SET [Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "',[Longitud]=" & Me.Longitud & _
                    ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & "',[C_Dato]=" & Me.C_Dato & _
                    ",[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "',[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "'" & _
                    ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "',[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Unico]='" & sqlEscape(CStr(m_Unico)) & "',[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "',[DefValue]='" & sqlEscape(m_DefValue) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Nombre]='" & sqlEscape(m_Nombre) & "' AND [Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "' AND [Plantilla]<>" & TemplateId & _
                    " AND [Tipo_Sec]='" & sqlEscape(SectionType) & "' AND Nom_Col ='" & sqlEscape(FieldName) & "';" & vbCrLf
            Catch ex As Exception
                ' Same prefixed rethrow as the other GetUpdateScript overload, so the message
                ' alone does not tell which overload failed.
                Console.WriteLine(String.Format("Function GetUpdateScript:{0}", ex.Message))
                Throw New Exception(String.Format("Function GetUpdateScript:{0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Builds the same two statements as the three-argument overload and appends AND
        ''' [ActualizaChecka]=1 to both WHERE clauses. Rows whose ActualizaChecka is not 1 keep
        ''' their values, in the target template as well as in the other templates.
        ''' </summary>
        Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String, ByVal byCheckaModule As Boolean) As String
            Try
                ' Example: with TemplateId 5, a matching row in template 5 whose ActualizaChecka
                ' is 0 is skipped, and so is a row in template 8 flagged 0. Rows in 5 and 8
                ' flagged 1 are rewritten, template 8 only with the shared definition columns.
                Return "UPDATE [DOC_Grl01]" & _
                    " SET[Cve_Doc]=" & m_Cve_Doc & ",[Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "'" & _
                    ",[F_Obs]='" & sqlEscape(CStr(Me.F_Obs)) & "',[C_Dato]=" & Me.C_Dato & ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & _
                    "',[Coord_X]=" & CInt(Me.Coord_X) & ",[Coord_Y]=" & CInt(Me.Coord_Y) & ",[Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "'" & _
                    ",[Longitud]=" & CInt(Me.Longitud) & ",[Idx_Tab]=" & CInt(Me.Idx_Tab) & ",[Width]=" & CInt(Me.Width) & _
                    ",[Nom_Col]='" & sqlEscape(Me.Nom_Col) & "',[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "'" & _
                    ",[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "',[Plantilla]=" & Me.Plantilla & ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "'" & _
                    ",[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Oculto]='" & sqlEscape(Me.Oculto) & "',[Unico]='" & sqlEscape(CStr(m_Unico)) & "'" & _
                    ",[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[SoloLectura]='" & sqlEscape(Me.SoloLectura) & "'" & _
                    ",[CmpBase]='" & sqlEscape(CStr(Me.CmpBase)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "',[Nombre]='" & sqlEscape(m_Nombre) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "',[DefValue]='" & sqlEscape(m_DefValue) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & "" & _
                    ",[Page_Index] = " & Me.Page_Index & ",[DisplayFormat] ='" & sqlEscape(m_DisplayFormat) & "'" & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Plantilla]=" & TemplateId & " AND [Tipo_Sec]='" & sqlEscape(SectionType) & "' AND Nom_Col ='" & sqlEscape(FieldName) & "'" & _
                    " AND [ActualizaChecka]=1" & ";" & vbCrLf & _
                    "UPDATE [DOC_Grl01] SET [Dato_Gen]='" & sqlEscape(Me.Dato_Gen) & "',[Longitud]=" & Me.Longitud & _
                    ",[O_Dato]='" & sqlEscape(CStr(Me.O_Dato)) & "',[C_Dato]=" & Me.C_Dato & _
                    ",[Cmp_Padre]='" & sqlEscape(Me.Cmp_Padre) & "',[Cmp_Filtro]='" & sqlEscape(Me.Cmp_Filtro) & "'" & _
                    ",[Cmp_Binding]='" & sqlEscape(Me.Cmp_Binding) & "',[Llave]='" & sqlEscape(Me.Llave) & "',[Tab_Bng]=" & Me.Tab_Bng & _
                    ",[Unico]='" & sqlEscape(CStr(m_Unico)) & "',[Multiple]='" & sqlEscape(CStr(Me.Multiple)) & "',[Rel_Def]='" & sqlEscape(CStr(Me.Rel_Def)) & "'" & _
                    ",[Documentacion]='" & sqlEscape(Me.Documentacion) & "',[ValidacionEsp]='" & sqlEscape(Me.ValidacionEsp) & "'" & _
                    ",[FuncionEsp]='" & sqlEscape(Me.FuncionEsp) & "',[FuncionAutomatica]='" & sqlEscape(Me.FuncionAutomatica) & "',[DefValue]='" & sqlEscape(m_DefValue) & "'" & _
                    ",[HourType]=" & IIf(Me.HourType, 1, 0) & ",[Multilinea]=" & IIf(Me.Multilinea, 1, 0) & ",[Field_is_Email] = " & Me.Field_is_Email & _
                    ",[FunctionInParameters] ='" & sqlEscape(FunctionInParameters) & "',[FunctionOutParameters] ='" & sqlEscape(FunctionOutParameters) & "'" & _
                    " WHERE [Nombre]='" & sqlEscape(m_Nombre) & "' AND [Tipo_Sec]='" & sqlEscape(CStr(m_Tipo_Sec)) & "' AND [Plantilla]<>" & TemplateId & _
                    " AND [Tipo_Sec]='" & sqlEscape(SectionType) & "' AND Nom_Col ='" & sqlEscape(FieldName) & "'" & _
                    " AND [ActualizaChecka]=1" & ";" & vbCrLf
            Catch ex As Exception
                ' Prefixed rethrow, the same as in the three-argument overload.
                Console.WriteLine(String.Format("Function GetUpdateScript:{0}", ex.Message))
                Throw New Exception(String.Format("Function GetUpdateScript:{0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Shorthand for the object's own ConnectionString; use Update(ConnString) to run against
        ''' another database.
        ''' </summary>
        Public Overloads Function Update() As Integer
            Return Update(Me.ConnectionString)
        End Function

        Public Overloads Function Update(ByVal ConnString As String) As Integer
            Try
                ' Always runs the parameterless GetUpdateScript: the update by id plus the
                ' Nombre/Tipo_Sec propagation. The template-based overloads are never executed by
                ' Update. @@ROWCOUNT is read after the last UPDATE, so the result counts the other
                ' rows changed by the propagation: updating row 10 with two siblings returns 2,
                ' and with none returns 0 even though row 10 changed.
                Dim Result As Integer = CInt(SqlHelper.ExecuteScalar(GetUpdateScript() & ";SELECT @@ROWCOUNT;", ConnString))
                Return Result
            Catch ex As Exception
                Console.WriteLine(String.Format("Function Update:{0}", ex.Message))
                Throw New Exception(String.Format("Function Update:{0}", ex.Message))
            End Try
        End Function

        Public Function Delete() As Integer
            Try
                ' Deletes by Id_Dato01 on the object's ConnectionString; an object whose Id_Dato01
                ' is still 0 targets id 0. No row count is selected, so the returned number is
                ' just the scalar from SqlHelper.ExecuteScalar passed through CInt.
                Dim Result As Integer = CInt(SqlHelper.ExecuteScalar(String.Format("DELETE FROM [DOC_Grl01] WHERE Id_Dato01 = {0}", Me.Id_Dato01), ConnectionString))
                Return Result
            Catch ex As Exception
                Console.WriteLine(String.Format("Function Delete:{0}", ex.Message))
                Throw New Exception(String.Format("Function Delete:{0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Looks up the row by id through ConnectionString, which is why every constructor assigns
        ''' it before calling here. Only the first returned row is used. A Nothing table or zero
        ''' rows leaves the fields at their defaults and raises no error.
        ''' </summary>
        Private Sub _Init(ByVal Id_Grl01 As Integer)
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM [DOC_Grl01] WHERE [Id_Dato01]=" & Id_Grl01, ConnectionString)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Delegates the column copy, so both load paths share one set of
                        ' conversion rules.
                        Me._Init(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Function _Init:{0}", ex.Message))
                Throw New Exception(String.Format("Function _Init:{0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Copies one row into the fields, converting each column by kind. Text columns go through
        ''' ToString.Trim, so DBNull becomes empty text. Numeric and Boolean columns are assigned
        ''' only when not DBNull, so the default otherwise stays. Char columns are assigned only
        ''' when their trimmed text is non-empty, and CChar keeps just the first character, so "AB"
        ''' becomes 'A'.
        ''' </summary>
        Private Sub _Init(ByVal Row As DataRow)
            Try
                If Not Row Is Nothing Then
                    ' Id_Dato01 and Cve_Doc are written straight to fields; m_Cve_Doc is the
                    ' inherited value used unquoted by every script.
                    If Not IsDBNull(Row("Id_Dato01")) Then Me._Id_Dato01 = CInt(Row("Id_Dato01"))
                    If Not IsDBNull(Row("Cve_Doc")) Then Me.m_Cve_Doc = CInt(Row("Cve_Doc"))
                    Me.Dato_Gen = Row("Dato_Gen").ToString.Trim
                    ' Example: a stored F_Obs of "1 " becomes '1', while NULL or "  " leaves the
                    ' default '0'.
                    If Not Row("F_Obs").ToString.Trim = String.Empty Then Me.F_Obs = CChar(Row("F_Obs").ToString.Trim)
                    If Not IsDBNull(Row("C_Dato")) Then Me.C_Dato = CInt(Row("C_Dato"))
                    If Not Row("O_Dato").ToString.Trim = String.Empty Then Me.O_Dato = CChar(Row("O_Dato").ToString.Trim)
                    If Not IsDBNull(Row("Coord_X")) Then Me.Coord_X = CShort(Row("Coord_X"))
                    If Not IsDBNull(Row("Coord_Y")) Then Me.Coord_Y = CShort(Row("Coord_Y"))
                    ' The section code goes to the inherited m_Tipo_Sec; the update scripts use
                    ' this value in the propagation WHERE clauses.
                    Me.m_Tipo_Sec = CChar(Row("Tipo_Sec").ToString.Trim)
                    If Not IsDBNull(Row("Longitud")) Then Me.Longitud = CShort(Row("Longitud"))
                    If Not IsDBNull(Row("Idx_Tab")) Then Me.Idx_Tab = CShort(Row("Idx_Tab"))
                    If Not IsDBNull(Row("Width")) Then Me.Width = CShort(Row("Width"))
                    Me.Nom_Col = Row("Nom_Col").ToString.Trim
                    Me.Cmp_Padre = Row("Cmp_Padre").ToString.Trim
                    Me.Cmp_Filtro = Row("Cmp_Filtro").ToString.Trim
                    If Not IsDBNull(Row("Plantilla")) Then Me.Plantilla = CInt(Row("Plantilla"))
                    Me.Cmp_Binding = Row("Cmp_Binding").ToString.Trim
                    ' Empty Llave text keeps the [Id_Dato01] default instead of overwriting it
                    ' with "". Oculto, SoloLectura and FuncionAutomatica below follow the same
                    ' rule.
                    If Not Row("Llave").ToString.Trim = String.Empty Then Me.Llave = Row("Llave").ToString.Trim
                    If Not IsDBNull(Row("Tab_Bng")) Then Me.Tab_Bng = CInt(Row("Tab_Bng"))
                    If Not Row("Oculto").ToString.Trim = String.Empty Then Me.Oculto = Row("Oculto").ToString.Trim
                    ' Example: a bit column read as Boolean True has ToString "True", so
                    ' ActualizaChecka becomes "True". Text "1", False or DBNull leave the existing
                    ' value, which is "0" on a new object.
                    If Row("ActualizaChecka").ToString.Trim.ToUpper = "TRUE" Then Me.ActualizaChecka = CStr(True)
                    ' Unico goes to the inherited m_Unico, guarded like the other Char columns.
                    If Not Row("Unico").ToString.Trim = String.Empty Then Me.m_Unico = CChar(Row("Unico").ToString.Trim)
                    If Not Row("Multiple").ToString.Trim = String.Empty Then Me.Multiple = CChar(Row("Multiple").ToString.Trim)
                    If Not Row("SoloLectura").ToString.Trim = String.Empty Then Me.SoloLectura = Row("SoloLectura").ToString.Trim
                    If Not Row("CmpBase").ToString.Trim = String.Empty Then Me.CmpBase = CChar(Row("CmpBase").ToString.Trim)
                    If Not Row("Rel_Def").ToString.Trim = String.Empty Then Me.Rel_Def = CChar(Row("Rel_Def").ToString.Trim)
                    ' Nombre is the key the update scripts use to find other rows, so trimming
                    ' here also decides which rows those statements match.
                    Me.m_Nombre = Row("Nombre").ToString.Trim
                    Me.Documentacion = Row("Documentacion").ToString.Trim
                    Me.ValidacionEsp = Row("ValidacionEsp").ToString.Trim
                    Me.FuncionEsp = Row("FuncionEsp").ToString.Trim
                    If Not Row("FuncionAutomatica").ToString.Trim = String.Empty Then Me.FuncionAutomatica = Row("FuncionAutomatica").ToString.Trim
                    ' DefValue and DisplayFormat are assigned even when empty, which overwrites
                    ' the empty defaults with another empty string for NULL columns.
                    Me.m_DefValue = Row("DefValue").ToString.Trim
                    If Not IsDBNull(Row("HourType")) Then Me.HourType = CBool(Row("HourType"))
                    If Not IsDBNull(Row("Multilinea")) Then Me.Multilinea = CBool(Row("Multilinea"))
                    ' CShort on Field_is_Email accepts the stored number as long as it fits in an
                    ' Int16.
                    If Not IsDBNull(Row("Field_is_Email")) Then Me.Field_is_Email = CShort(Row("Field_is_Email"))
                    If Not IsDBNull(Row("Page_Index")) Then Me.Page_Index = CInt(Row("Page_Index"))
                    ' Environment goes to the inherited m_EnvironmentVariable, which only
                    ' GetInsertScript and the parameterless GetUpdateScript write back.
                    If Not IsDBNull(Row("Environment")) Then Me.m_EnvironmentVariable = CInt(Row("Environment"))
                    Me.m_DisplayFormat = Row("DisplayFormat").ToString.Trim
                    ' The function parameter columns are read through inherited properties and
                    ' written back quoted by every script.
                    Me.FunctionInParameters = Row("FunctionInParameters").ToString.Trim
                    Me.FunctionOutParameters = Row("FunctionOutParameters").ToString.Trim
                Else
                    ' Reached only for a Nothing row. The Catch below wraps this message as well,
                    ' so callers see "Function _Init:No se encuentran datos".
                    Throw New Exception("No se encuentran datos")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Function _Init:{0}", ex.Message))
                Throw New Exception(String.Format("Function _Init:{0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Query by example. Each property of Dato that differs from the same property of a new
        ''' CLS_DOC_GRL01 adds one condition, joined with " and " in the fixed order of the checks
        ''' below. Text is compared trimmed and upper-cased, then searched with LIKE '%value%'.
        ''' Numbers, Int16 values, Chars and flags use equality. A probe equal to every default
        ''' yields no WHERE and returns every row of the table.
        ''' </summary>
        Public Shared Function FindBy(ByVal Dato As CLS_DOC_GRL01) As CLS_DOC_GRL01()
            ' Stays Nothing when Dato is Nothing or no row matches, so callers must test for
            ' Nothing rather than for an empty array.
            Dim Result As CLS_DOC_GRL01() = Nothing
            Try
                Dim Where As String = String.Empty
                If Not Dato Is Nothing Then
                    ' Reference for "unset". Its defaults (0, '0', 50, 112, [Id_Dato01] and empty
                    ' text) decide which probe values are ignored.
                    Dim objEmpty As New CLS_DOC_GRL01

                    ' Each check picks its prefix by whether Where is still blank: the first
                    ' condition is added bare and later ones get " and ". Example: a probe with
                    ' only Nom_Col = Fecha and Plantilla = 7 set gives " Nom_Col like '%Fecha%'
                    ' and Plantilla = 7", with Fecha as returned by sqlEscape.
                    If Dato.C_Dato <> objEmpty.C_Dato Then If Where.Trim = String.Empty Then Where &= " C_Dato = " & Dato.C_Dato Else Where &= " and C_Dato = " & Dato.C_Dato
                    If Dato.Cmp_Binding.Trim.ToUpper <> objEmpty.Cmp_Binding.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'" Else Where &= " and Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'"
                    If Dato.Cmp_Filtro.Trim.ToUpper <> objEmpty.Cmp_Filtro.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'" Else Where &= " and Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'"
                    If Dato.Cmp_Padre.Trim.ToUpper <> objEmpty.Cmp_Padre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'" Else Where &= " and Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'"
                    If Dato.CmpBase <> objEmpty.CmpBase Then If Where.Trim = String.Empty Then Where &= " CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'" Else Where &= " and CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'"
                    ' Int16 probes are widened with CInt so the condition prints as a plain
                    ' number.
                    If Dato.Coord_X <> objEmpty.Coord_X Then If Where.Trim = String.Empty Then Where &= " Coord_X = " & CInt(Dato.Coord_X) Else Where &= " and Coord_X = " & CInt(Dato.Coord_X)
                    If Dato.Coord_Y <> objEmpty.Coord_Y Then If Where.Trim = String.Empty Then Where &= " Coord_Y = " & CInt(Dato.Coord_Y) Else Where &= " and Coord_Y = " & CInt(Dato.Coord_Y)
                    If Dato.Cve_Doc <> objEmpty.Cve_Doc Then If Where.Trim = String.Empty Then Where &= " Cve_Doc = " & Dato.Cve_Doc Else Where &= " and Cve_Doc = " & Dato.Cve_Doc
                    If Dato.Dato_Gen.Trim.ToUpper <> objEmpty.Dato_Gen.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'" Else Where &= " and  Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'"
                    ' DefValue is the only text property checked for Nothing first. For the
                    ' others, a Nothing value makes .Trim throw, which surfaces as "Function
                    ' FindBy:..." from the Catch below.
                    If Not Dato.DefValue Is Nothing Then
                        If Dato.DefValue.ToString.Trim.ToUpper <> objEmpty.DefValue.ToString.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'" Else Where &= " and DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'"
                    End If
                    If Dato.Documentacion.Trim.ToUpper <> objEmpty.Documentacion.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'" Else Where &= " and Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'"
                    If Dato.F_Obs <> objEmpty.F_Obs Then If Where.Trim = String.Empty Then Where &= " F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'" Else Where &= " and F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'"
                    If Dato.Field_is_Email <> objEmpty.Field_is_Email Then If Where.Trim = String.Empty Then Where &= " Field_is_Email = " & CInt(Dato.Field_is_Email) Else Where &= " and Field_is_Email = " & CInt(Dato.Field_is_Email)
                    If Dato.FuncionAutomatica.Trim.ToUpper <> objEmpty.FuncionAutomatica.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'" Else Where &= " and FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'"
                    If Dato.FuncionEsp.Trim.ToUpper <> objEmpty.FuncionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'" Else Where &= " and FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'"
                    ' Flags print as 1 or 0. Because a new object holds False, only a probe set to
                    ' True adds a condition, so rows with HourType = 0 cannot be selected this
                    ' way.
                    If Dato.HourType <> objEmpty.HourType Then If Where.Trim = String.Empty Then Where &= " HourType = " & IIf(Dato.HourType = True, 1, 0) Else Where &= " and HourType = " & IIf(Dato.HourType = True, 1, 0)
                    ' Id_Dato01 filters only when non-zero, so passing a probe with just an id set
                    ' returns at most that one row.
                    If Dato.Id_Dato01 <> objEmpty.Id_Dato01 Then If Where.Trim = String.Empty Then Where &= " Id_Dato01 = " & Dato.Id_Dato01 Else Where &= " and Id_Dato01 = " & Dato.Id_Dato01
                    If Dato.Idx_Tab <> objEmpty.Idx_Tab Then If Where.Trim = String.Empty Then Where &= " Idx_Tab = " & CInt(Dato.Idx_Tab) Else Where &= " and Idx_Tab = " & CInt(Dato.Idx_Tab)
                    If Dato.Llave.Trim.ToUpper <> objEmpty.Llave.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Llave like '%" & sqlEscape(Dato.Llave) & "%'" Else Where &= " and Llave like '%" & sqlEscape(Dato.Llave) & "%'"
                    ' Example: Longitud 60 adds "Longitud = 60", while Longitud 50 adds nothing
                    ' because it equals the default.
                    If Dato.Longitud <> objEmpty.Longitud Then If Where.Trim = String.Empty Then Where &= " Longitud = " & CInt(Dato.Longitud) Else Where &= " and Longitud = " & CInt(Dato.Longitud)
                    If Dato.Multiple <> objEmpty.Multiple Then If Where.Trim = String.Empty Then Where &= " Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'" Else Where &= " and Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'"
                    If Dato.Nom_Col.Trim.ToUpper <> objEmpty.Nom_Col.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'" Else Where &= " and Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'"
                    If Dato.Nombre.Trim.ToUpper <> objEmpty.Nombre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nombre like '%" & sqlEscape(Dato.Nombre) & "%'" Else Where &= " and Nombre like '%" & sqlEscape(Dato.Nombre) & "%'"
                    If Dato.O_Dato <> objEmpty.O_Dato Then If Where.Trim = String.Empty Then Where &= " O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'" Else Where &= " and O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'"
                    If Dato.Oculto.Trim.ToUpper <> objEmpty.Oculto.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Oculto like '%" & sqlEscape(Dato.Oculto) & "%'" Else Where &= " and Oculto like '%" & sqlEscape(Dato.Oculto) & "%'"
                    If Dato.Page_Index <> objEmpty.Page_Index Then If Where.Trim = String.Empty Then Where &= " Page_Index = " & Dato.Page_Index Else Where &= " and Page_Index = " & Dato.Page_Index
                    If Dato.Plantilla <> objEmpty.Plantilla Then If Where.Trim = String.Empty Then Where &= " Plantilla = " & Dato.Plantilla Else Where &= " and Plantilla = " & Dato.Plantilla
                    If Dato.Rel_Def <> objEmpty.Rel_Def Then If Where.Trim = String.Empty Then Where &= " Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'" Else Where &= " and Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'"
                    ' The first SoloLectura condition uses equality and later ones use LIKE
                    ' without wildcards; both compare against the whole escaped text.
                    If Dato.SoloLectura.Trim.ToUpper <> objEmpty.SoloLectura.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " SoloLectura = '" & sqlEscape(Dato.SoloLectura) & "'" Else Where &= " and SoloLectura like '" & sqlEscape(Dato.SoloLectura) & "'"
                    If Dato.Tab_Bng <> objEmpty.Tab_Bng Then If Where.Trim = String.Empty Then Where &= " Tab_Bng = " & Dato.Tab_Bng Else Where &= " and Tab_Bng = " & Dato.Tab_Bng
                    If Dato.Tipo_Sec <> objEmpty.Tipo_Sec Then If Where.Trim = String.Empty Then Where &= " Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'" Else Where &= " and Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'"
                    If Dato.Unico <> objEmpty.Unico Then If Where.Trim = String.Empty Then Where &= " Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'" Else Where &= " and Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'"
                    If Dato.ValidacionEsp.Trim.ToUpper <> objEmpty.ValidacionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'" Else Where &= " and ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'"
                    If Dato.Width <> objEmpty.Width Then If Where.Trim = String.Empty Then Where &= " Width = " & CInt(Dato.Width) Else Where &= " and Width = " & CInt(Dato.Width) & ""
                    ' Written as a block instead of on one line, but it follows the same prefix
                    ' rule as the single-line checks.
                    If Dato.Multilinea <> objEmpty.Multilinea Then
                        If Where.Trim = String.Empty Then
                            Where &= " Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        Else
                            Where &= " and Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        End If
                    End If

                    ' The keyword is added only when at least one condition exists. Example: "
                    ' Plantilla = 7" becomes " where  Plantilla = 7", and the extra space does not
                    ' change the query.
                    If Where.Trim <> String.Empty Then Where = " where " & Where
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM [DOC_Grl01] " & Where, CONFIG.SystemConnectionString)
                    ' A Nothing table and a zero-row table both leave Result as Nothing.
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' Starts from an empty array. Each pass through ReDim Preserve
                            ' Result(Result.Length) raises the upper bound to the old length,
                            ' growing the array by one: length 0 becomes 1 with the row in slot 0,
                            ' then 1 becomes 2 with the row in slot 1.
                            ReDim Result(-1)
                            For Each Row As DataRow In dt.Rows
                                ReDim Preserve Result(Result.Length)
                                ' Each result goes through the DataRow constructor, so it holds
                                ' every stored column and ConnectionString set to
                                ' CONFIG.SystemConnectionString.
                                Result(Result.Length - 1) = New CLS_DOC_GRL01(Row)
                            Next
                        End If
                    End If
                Else
                    ' A Nothing probe is only logged; the method then returns Nothing without
                    ' raising.
                    Console.WriteLine("No hay un objeto para buscar")
                End If
            Catch ex As Exception
                ' Prefixed rethrow. Errors from _Init inside the loop arrive already prefixed,
                ' giving "Function FindBy:Function _Init:...".
                Console.WriteLine(String.Format("Function FindBy:{0}", ex.Message))
                Throw New Exception(String.Format("Function FindBy:{0}", ex.Message))
            End Try
            ' Reached after a Nothing probe or a completed loop; on any error the Catch has
            ' already thrown.
            Return Result
        End Function
        ''' <summary>
        ''' Builds the same filter as FindBy(Dato) but runs the query on the given connection. The
        ''' returned objects still receive CONFIG.SystemConnectionString from their constructor, so
        ''' Update() or Delete() without an argument goes to the system database. Set their
        ''' ConnectionString or call Update(ConnString) to stay on the passed one.
        ''' </summary>
        Public Shared Function FindBy(ByVal Dato As CLS_DOC_GRL01, ByVal ConnectionString As String) As CLS_DOC_GRL01()
            Dim Result As CLS_DOC_GRL01() = Nothing
            Try
                Dim Where As String = String.Empty
                If Not Dato Is Nothing Then
                    ' Built with the parameterless constructor, so its defaults match those used
                    ' by the other search overloads.
                    Dim objEmpty As New CLS_DOC_GRL01
                    ' C_Dato 0 is the unset value; any other number adds an exact match.
                    If Dato.C_Dato <> objEmpty.C_Dato Then If Where.Trim = String.Empty Then Where &= " C_Dato = " & Dato.C_Dato Else Where &= " and C_Dato = " & Dato.C_Dato
                    If Dato.Cmp_Binding.Trim.ToUpper <> objEmpty.Cmp_Binding.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'" Else Where &= " and Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'"
                    If Dato.Cmp_Filtro.Trim.ToUpper <> objEmpty.Cmp_Filtro.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'" Else Where &= " and Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'"
                    If Dato.Cmp_Padre.Trim.ToUpper <> objEmpty.Cmp_Padre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'" Else Where &= " and Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'"
                    ' Char probes are compared as single characters against the '0' default, and a
                    ' match is quoted after sqlEscape.
                    If Dato.CmpBase <> objEmpty.CmpBase Then If Where.Trim = String.Empty Then Where &= " CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'" Else Where &= " and CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'"
                    If Dato.Coord_X <> objEmpty.Coord_X Then If Where.Trim = String.Empty Then Where &= " Coord_X = " & CInt(Dato.Coord_X) Else Where &= " and Coord_X = " & CInt(Dato.Coord_X)
                    If Dato.Coord_Y <> objEmpty.Coord_Y Then If Where.Trim = String.Empty Then Where &= " Coord_Y = " & CInt(Dato.Coord_Y) Else Where &= " and Coord_Y = " & CInt(Dato.Coord_Y)
                    ' Cve_Doc is an inherited property; its value on a new object sets the
                    ' threshold for this filter.
                    If Dato.Cve_Doc <> objEmpty.Cve_Doc Then If Where.Trim = String.Empty Then Where &= " Cve_Doc = " & Dato.Cve_Doc Else Where &= " and Cve_Doc = " & Dato.Cve_Doc
                    If Dato.Dato_Gen.Trim.ToUpper <> objEmpty.Dato_Gen.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'" Else Where &= " and  Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'"
                    If Not Dato.DefValue Is Nothing Then
                        If Dato.DefValue.ToString.Trim.ToUpper <> objEmpty.DefValue.ToString.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'" Else Where &= " and DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'"
                    End If
                    If Dato.Documentacion.Trim.ToUpper <> objEmpty.Documentacion.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'" Else Where &= " and Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'"
                    ' F_Obs '0' adds no condition, so searching for rows whose F_Obs is '0' is not
                    ' possible through this method.
                    If Dato.F_Obs <> objEmpty.F_Obs Then If Where.Trim = String.Empty Then Where &= " F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'" Else Where &= " and F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'"
                    If Dato.Field_is_Email <> objEmpty.Field_is_Email Then If Where.Trim = String.Empty Then Where &= " Field_is_Email = " & CInt(Dato.Field_is_Email) Else Where &= " and Field_is_Email = " & CInt(Dato.Field_is_Email)
                    If Dato.FuncionAutomatica.Trim.ToUpper <> objEmpty.FuncionAutomatica.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'" Else Where &= " and FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'"
                    If Dato.FuncionEsp.Trim.ToUpper <> objEmpty.FuncionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'" Else Where &= " and FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'"
                    If Dato.HourType <> objEmpty.HourType Then If Where.Trim = String.Empty Then Where &= " HourType = " & IIf(Dato.HourType = True, 1, 0) Else Where &= " and HourType = " & IIf(Dato.HourType = True, 1, 0)
                    ' Id filter: only non-zero ids become a condition, and they are printed
                    ' unquoted.
                    If Dato.Id_Dato01 <> objEmpty.Id_Dato01 Then If Where.Trim = String.Empty Then Where &= " Id_Dato01 = " & Dato.Id_Dato01 Else Where &= " and Id_Dato01 = " & Dato.Id_Dato01
                    If Dato.Idx_Tab <> objEmpty.Idx_Tab Then If Where.Trim = String.Empty Then Where &= " Idx_Tab = " & CInt(Dato.Idx_Tab) Else Where &= " and Idx_Tab = " & CInt(Dato.Idx_Tab)
                    If Dato.Llave.Trim.ToUpper <> objEmpty.Llave.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Llave like '%" & sqlEscape(Dato.Llave) & "%'" Else Where &= " and Llave like '%" & sqlEscape(Dato.Llave) & "%'"
                    If Dato.Longitud <> objEmpty.Longitud Then If Where.Trim = String.Empty Then Where &= " Longitud = " & CInt(Dato.Longitud) Else Where &= " and Longitud = " & CInt(Dato.Longitud)
                    ' Multiple follows the same Char rule: '1' adds " Multiple = '1'", while '0'
                    ' is ignored.
                    If Dato.Multiple <> objEmpty.Multiple Then If Where.Trim = String.Empty Then Where &= " Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'" Else Where &= " and Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'"
                    If Dato.Nom_Col.Trim.ToUpper <> objEmpty.Nom_Col.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'" Else Where &= " and Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'"
                    If Dato.Nombre.Trim.ToUpper <> objEmpty.Nombre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nombre like '%" & sqlEscape(Dato.Nombre) & "%'" Else Where &= " and Nombre like '%" & sqlEscape(Dato.Nombre) & "%'"
                    If Dato.O_Dato <> objEmpty.O_Dato Then If Where.Trim = String.Empty Then Where &= " O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'" Else Where &= " and O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'"
                    If Dato.Oculto.Trim.ToUpper <> objEmpty.Oculto.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Oculto like '%" & sqlEscape(Dato.Oculto) & "%'" Else Where &= " and Oculto like '%" & sqlEscape(Dato.Oculto) & "%'"
                    If Dato.Page_Index <> objEmpty.Page_Index Then If Where.Trim = String.Empty Then Where &= " Page_Index = " & Dato.Page_Index Else Where &= " and Page_Index = " & Dato.Page_Index
                    ' Example: a probe with only Plantilla = 7 set returns every field row stored
                    ' for template 7.
                    If Dato.Plantilla <> objEmpty.Plantilla Then If Where.Trim = String.Empty Then Where &= " Plantilla = " & Dato.Plantilla Else Where &= " and Plantilla = " & Dato.Plantilla
                    If Dato.Rel_Def <> objEmpty.Rel_Def Then If Where.Trim = String.Empty Then Where &= " Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'" Else Where &= " and Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'"
                    If Dato.SoloLectura.Trim.ToUpper <> objEmpty.SoloLectura.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " SoloLectura = '" & sqlEscape(Dato.SoloLectura) & "'" Else Where &= " and SoloLectura like '" & sqlEscape(Dato.SoloLectura) & "'"
                    If Dato.Tab_Bng <> objEmpty.Tab_Bng Then If Where.Trim = String.Empty Then Where &= " Tab_Bng = " & Dato.Tab_Bng Else Where &= " and Tab_Bng = " & Dato.Tab_Bng
                    ' Tipo_Sec comes from the inherited property and is compared against a new
                    ' object's value from the same property.
                    If Dato.Tipo_Sec <> objEmpty.Tipo_Sec Then If Where.Trim = String.Empty Then Where &= " Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'" Else Where &= " and Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'"
                    If Dato.Unico <> objEmpty.Unico Then If Where.Trim = String.Empty Then Where &= " Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'" Else Where &= " and Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'"
                    If Dato.ValidacionEsp.Trim.ToUpper <> objEmpty.ValidacionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'" Else Where &= " and ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'"
                    If Dato.Width <> objEmpty.Width Then If Where.Trim = String.Empty Then Where &= " Width = " & CInt(Dato.Width) Else Where &= " and Width = " & CInt(Dato.Width) & ""
                    If Dato.Multilinea <> objEmpty.Multilinea Then
                        If Where.Trim = String.Empty Then
                            Where &= " Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        Else
                            Where &= " and Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        End If
                    End If

                    ' Adds " where " only when Where is non-blank; otherwise the SELECT reads the
                    ' whole table.
                    If Where.Trim <> String.Empty Then Where = " where " & Where
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM [DOC_Grl01] " & Where, ConnectionString)
                    ' As in FindBy, zero rows leave Result as Nothing.
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ReDim Result(-1)
                            For Each Row As DataRow In dt.Rows
                                ReDim Preserve Result(Result.Length)
                                ' Rows become full objects through the DataRow constructor, each
                                ' carrying the system connection string regardless of the
                                ' ConnectionString argument.
                                Result(Result.Length - 1) = New CLS_DOC_GRL01(Row)
                            Next
                        End If
                    End If
                Else
                    ' A Nothing probe returns Nothing after logging.
                    Console.WriteLine("No hay un objeto para buscar")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Function FindBy:{0}", ex.Message))
                ' Same prefixed rethrow as FindBy; the message does not show which connection was
                ' used.
                Throw New Exception(String.Format("Function FindBy:{0}", ex.Message))
            End Try
            ' Nothing unless rows were found.
            Return Result
        End Function

        ''' <summary>
        ''' Builds the same WHERE as FindBy but selects only eight columns. Each result comes from
        ''' the parameterless constructor plus direct assignments, so every other property keeps its
        ''' default (for example Longitud 50, Width 112, Plantilla 0) rather than the stored value.
        ''' Update on such an object would write those defaults back over the stored row.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Dato As CLS_DOC_GRL01) As CLS_DOC_GRL01()
            Dim Result As CLS_DOC_GRL01() = Nothing
            Try
                Dim Where As String = String.Empty
                If Not Dato Is Nothing Then
                    ' Same "unset" reference as in FindBy, so a probe behaves identically in both
                    ' methods.
                    Dim objEmpty As New CLS_DOC_GRL01
                    If Dato.C_Dato <> objEmpty.C_Dato Then If Where.Trim = String.Empty Then Where &= " C_Dato = " & Dato.C_Dato Else Where &= " and C_Dato = " & Dato.C_Dato
                    If Dato.Cmp_Binding.Trim.ToUpper <> objEmpty.Cmp_Binding.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'" Else Where &= " and Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'"
                    If Dato.Cmp_Filtro.Trim.ToUpper <> objEmpty.Cmp_Filtro.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'" Else Where &= " and Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'"
                    If Dato.Cmp_Padre.Trim.ToUpper <> objEmpty.Cmp_Padre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'" Else Where &= " and Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'"
                    If Dato.CmpBase <> objEmpty.CmpBase Then If Where.Trim = String.Empty Then Where &= " CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'" Else Where &= " and CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'"
                    If Dato.Coord_X <> objEmpty.Coord_X Then If Where.Trim = String.Empty Then Where &= " Coord_X = " & CInt(Dato.Coord_X) Else Where &= " and Coord_X = " & CInt(Dato.Coord_X)
                    If Dato.Coord_Y <> objEmpty.Coord_Y Then If Where.Trim = String.Empty Then Where &= " Coord_Y = " & CInt(Dato.Coord_Y) Else Where &= " and Coord_Y = " & CInt(Dato.Coord_Y)
                    If Dato.Cve_Doc <> objEmpty.Cve_Doc Then If Where.Trim = String.Empty Then Where &= " Cve_Doc = " & Dato.Cve_Doc Else Where &= " and Cve_Doc = " & Dato.Cve_Doc
                    If Dato.Dato_Gen.Trim.ToUpper <> objEmpty.Dato_Gen.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'" Else Where &= " and  Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'"
                    If Not Dato.DefValue Is Nothing Then
                        ' Here DefValue is trimmed and compared directly. After the Nothing check,
                        ' the condition it adds is the same LIKE '%...%' pattern as in FindBy.
                        If Dato.DefValue.Trim.ToUpper <> objEmpty.DefValue.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'" Else Where &= " and DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'"
                    End If
                    If Dato.Documentacion.Trim.ToUpper <> objEmpty.Documentacion.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'" Else Where &= " and Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'"
                    If Dato.F_Obs <> objEmpty.F_Obs Then If Where.Trim = String.Empty Then Where &= " F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'" Else Where &= " and F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'"
                    If Dato.Field_is_Email <> objEmpty.Field_is_Email Then If Where.Trim = String.Empty Then Where &= " Field_is_Email = " & CInt(Dato.Field_is_Email) Else Where &= " and Field_is_Email = " & CInt(Dato.Field_is_Email)
                    If Dato.FuncionAutomatica.Trim.ToUpper <> objEmpty.FuncionAutomatica.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'" Else Where &= " and FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'"
                    If Dato.FuncionEsp.Trim.ToUpper <> objEmpty.FuncionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'" Else Where &= " and FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'"
                    If Dato.HourType <> objEmpty.HourType Then If Where.Trim = String.Empty Then Where &= " HourType = " & IIf(Dato.HourType = True, 1, 0) Else Where &= " and HourType = " & IIf(Dato.HourType = True, 1, 0)
                    ' Id filter as in FindBy; passing an id yields at most one lightweight object.
                    If Dato.Id_Dato01 <> objEmpty.Id_Dato01 Then If Where.Trim = String.Empty Then Where &= " Id_Dato01 = " & Dato.Id_Dato01 Else Where &= " and Id_Dato01 = " & Dato.Id_Dato01
                    If Dato.Idx_Tab <> objEmpty.Idx_Tab Then If Where.Trim = String.Empty Then Where &= " Idx_Tab = " & CInt(Dato.Idx_Tab) Else Where &= " and Idx_Tab = " & CInt(Dato.Idx_Tab)
                    If Dato.Llave.Trim.ToUpper <> objEmpty.Llave.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Llave like '%" & sqlEscape(Dato.Llave) & "%'" Else Where &= " and Llave like '%" & sqlEscape(Dato.Llave) & "%'"
                    If Dato.Longitud <> objEmpty.Longitud Then If Where.Trim = String.Empty Then Where &= " Longitud = " & CInt(Dato.Longitud) Else Where &= " and Longitud = " & CInt(Dato.Longitud)
                    If Dato.Multiple <> objEmpty.Multiple Then If Where.Trim = String.Empty Then Where &= " Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'" Else Where &= " and Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'"
                    If Dato.Nom_Col.Trim.ToUpper <> objEmpty.Nom_Col.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'" Else Where &= " and Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'"
                    ' Nombre is matched with LIKE, so "FIELD" also finds rows named "FIELD_2".
                    If Dato.Nombre.Trim.ToUpper <> objEmpty.Nombre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nombre like '%" & sqlEscape(Dato.Nombre) & "%'" Else Where &= " and Nombre like '%" & sqlEscape(Dato.Nombre) & "%'"
                    If Dato.O_Dato <> objEmpty.O_Dato Then If Where.Trim = String.Empty Then Where &= " O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'" Else Where &= " and O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'"
                    If Dato.Oculto.Trim.ToUpper <> objEmpty.Oculto.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Oculto like '%" & sqlEscape(Dato.Oculto) & "%'" Else Where &= " and Oculto like '%" & sqlEscape(Dato.Oculto) & "%'"
                    If Dato.Page_Index <> objEmpty.Page_Index Then If Where.Trim = String.Empty Then Where &= " Page_Index = " & Dato.Page_Index Else Where &= " and Page_Index = " & Dato.Page_Index
                    If Dato.Plantilla <> objEmpty.Plantilla Then If Where.Trim = String.Empty Then Where &= " Plantilla = " & Dato.Plantilla Else Where &= " and Plantilla = " & Dato.Plantilla
                    If Dato.Rel_Def <> objEmpty.Rel_Def Then If Where.Trim = String.Empty Then Where &= " Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'" Else Where &= " and Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'"
                    If Dato.SoloLectura.Trim.ToUpper <> objEmpty.SoloLectura.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " SoloLectura = '" & sqlEscape(Dato.SoloLectura) & "'" Else Where &= " and SoloLectura like '" & sqlEscape(Dato.SoloLectura) & "'"
                    If Dato.Tab_Bng <> objEmpty.Tab_Bng Then If Where.Trim = String.Empty Then Where &= " Tab_Bng = " & Dato.Tab_Bng Else Where &= " and Tab_Bng = " & Dato.Tab_Bng
                    If Dato.Tipo_Sec <> objEmpty.Tipo_Sec Then If Where.Trim = String.Empty Then Where &= " Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'" Else Where &= " and Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'"
                    If Dato.Unico <> objEmpty.Unico Then If Where.Trim = String.Empty Then Where &= " Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'" Else Where &= " and Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'"
                    If Dato.ValidacionEsp.Trim.ToUpper <> objEmpty.ValidacionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'" Else Where &= " and ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'"
                    If Dato.Width <> objEmpty.Width Then If Where.Trim = String.Empty Then Where &= " Width = " & CInt(Dato.Width) Else Where &= " and Width = " & CInt(Dato.Width) & ""
                    If Dato.Multilinea <> objEmpty.Multilinea Then
                        If Where.Trim = String.Empty Then
                            Where &= " Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        Else
                            Where &= " and Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        End If
                    End If

                    ' Where gets its prefix exactly as in FindBy; only the SELECT list below
                    ' differs.
                    If Where.Trim <> String.Empty Then Where = " where " & Where
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT [Dato_Gen],[Id_Dato01],[Idx_Tab],[Nombre],[Tipo_Sec],[F_Obs],[Unico],[Multiple] FROM [DOC_Grl01] " & Where, CONFIG.SystemConnectionString)
                    ' No table or no rows leaves Result as Nothing.
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' Grows one slot per row, the same as in FindBy.
                            ReDim Result(-1)
                            For Each Row As DataRow In dt.Rows
                                ReDim Preserve Result(Result.Length)
                                ' The object is created empty instead of from the row, because the
                                ' row lacks most columns that _Init(Row) requires.
                                Result(Result.Length - 1) = New CLS_DOC_GRL01
                                With Result(Result.Length - 1)
                                    ' Id_Dato01 is converted with CInt without a DBNull check.
                                    ' Idx_Tab below is the only selected number with one.
                                    .Id_Dato01 = CInt(Row("Id_Dato01"))
                                    .Dato_Gen = Row("Dato_Gen").ToString.Trim
                                    ' Nombre and Tipo_Sec are set through inherited properties;
                                    ' Tipo_Sec keeps only the first character of the trimmed text.
                                    .Nombre = Row("Nombre").ToString.Trim
                                    .Tipo_Sec = CChar(Row("Tipo_Sec").ToString.Trim)
                                    If Not IsDBNull(Row("Idx_Tab")) Then .Idx_Tab = CShort(Row("Idx_Tab"))
                                    ' F_Obs and Multiple are assigned without the emptiness guard
                                    ' used in _Init.
                                    .F_Obs = CChar(Row("F_Obs").ToString.Trim)
                                    ' Unico is written to the inherited field and only when
                                    ' non-empty, so an empty column keeps the new object's
                                    ' default.
                                    If Not Row("Unico").ToString.Trim = String.Empty Then .m_Unico = CChar(Row("Unico").ToString.Trim)
                                    .Multiple = CChar(Row("Multiple").ToString.Trim)
                                End With
                            Next
                        End If
                    End If
                Else
                    ' Logs and returns Nothing for a Nothing probe.
                    Console.WriteLine("No hay un objeto para buscar")
                End If
            Catch ex As Exception
                ' Prefixed with SimpleHelp_FindBy so the message tells this search apart from
                ' FindBy.
                Console.WriteLine(String.Format("Function SimpleHelp_FindBy:{0}", ex.Message))
                Throw New Exception(String.Format("Function SimpleHelp_FindBy:{0}", ex.Message))
            End Try
            ' An array of partly filled objects, or Nothing.
            Return Result
        End Function
        ''' <summary>
        ''' Same lightweight search as the one-argument overload, with the SELECT run on
        ''' ConnectionString. The returned objects still get CONFIG.SystemConnectionString, and the
        ''' columns not selected keep their defaults.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Dato As CLS_DOC_GRL01, ByVal ConnectionString As String) As CLS_DOC_GRL01()
            Dim Result As CLS_DOC_GRL01() = Nothing
            Try
                Dim Where As String = String.Empty
                If Not Dato Is Nothing Then
                    ' The "unset" reference again; its defaults do not depend on the
                    ' ConnectionString argument.
                    Dim objEmpty As New CLS_DOC_GRL01
                    ' An exact C_Dato match is added only for non-zero probes.
                    If Dato.C_Dato <> objEmpty.C_Dato Then If Where.Trim = String.Empty Then Where &= " C_Dato = " & Dato.C_Dato Else Where &= " and C_Dato = " & Dato.C_Dato
                    If Dato.Cmp_Binding.Trim.ToUpper <> objEmpty.Cmp_Binding.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'" Else Where &= " and Cmp_Binding like '%" & sqlEscape(Dato.Cmp_Binding) & "%'"
                    If Dato.Cmp_Filtro.Trim.ToUpper <> objEmpty.Cmp_Filtro.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'" Else Where &= " and Cmp_Filtro like '%" & sqlEscape(Dato.Cmp_Filtro) & "%'"
                    If Dato.Cmp_Padre.Trim.ToUpper <> objEmpty.Cmp_Padre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'" Else Where &= " and Cmp_Padre like '%" & sqlEscape(Dato.Cmp_Padre) & "%'"
                    If Dato.CmpBase <> objEmpty.CmpBase Then If Where.Trim = String.Empty Then Where &= " CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'" Else Where &= " and CmpBase = '" & sqlEscape(CStr(Dato.CmpBase)) & "'"
                    If Dato.Coord_X <> objEmpty.Coord_X Then If Where.Trim = String.Empty Then Where &= " Coord_X = " & CInt(Dato.Coord_X) Else Where &= " and Coord_X = " & CInt(Dato.Coord_X)
                    If Dato.Coord_Y <> objEmpty.Coord_Y Then If Where.Trim = String.Empty Then Where &= " Coord_Y = " & CInt(Dato.Coord_Y) Else Where &= " and Coord_Y = " & CInt(Dato.Coord_Y)
                    ' Cve_Doc filter from the inherited property; it is unquoted because the value
                    ' is numeric.
                    If Dato.Cve_Doc <> objEmpty.Cve_Doc Then If Where.Trim = String.Empty Then Where &= " Cve_Doc = " & Dato.Cve_Doc Else Where &= " and Cve_Doc = " & Dato.Cve_Doc
                    If Dato.Dato_Gen.Trim.ToUpper <> objEmpty.Dato_Gen.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'" Else Where &= " and  Dato_Gen like '%" & sqlEscape(Dato.Dato_Gen) & "%'"
                    If Not Dato.DefValue Is Nothing Then
                        If Dato.DefValue.Trim.ToUpper <> objEmpty.DefValue.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'" Else Where &= " and DefValue like '%" & sqlEscape(Dato.DefValue.ToString) & "%'"
                    End If
                    If Dato.Documentacion.Trim.ToUpper <> objEmpty.Documentacion.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'" Else Where &= " and Documentacion like '%" & sqlEscape(Dato.Documentacion) & "%'"
                    ' F_Obs '0' is ignored here as in every search overload.
                    If Dato.F_Obs <> objEmpty.F_Obs Then If Where.Trim = String.Empty Then Where &= " F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'" Else Where &= " and F_Obs = '" & sqlEscape(CStr(Dato.F_Obs)) & "'"
                    If Dato.Field_is_Email <> objEmpty.Field_is_Email Then If Where.Trim = String.Empty Then Where &= " Field_is_Email = " & CInt(Dato.Field_is_Email) Else Where &= " and Field_is_Email = " & CInt(Dato.Field_is_Email)
                    If Dato.FuncionAutomatica.Trim.ToUpper <> objEmpty.FuncionAutomatica.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'" Else Where &= " and FuncionAutomatica like '%" & sqlEscape(Dato.FuncionAutomatica) & "%'"
                    If Dato.FuncionEsp.Trim.ToUpper <> objEmpty.FuncionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'" Else Where &= " and FuncionEsp like '%" & sqlEscape(Dato.FuncionEsp) & "%'"
                    If Dato.HourType <> objEmpty.HourType Then If Where.Trim = String.Empty Then Where &= " HourType = " & IIf(Dato.HourType = True, 1, 0) Else Where &= " and HourType = " & IIf(Dato.HourType = True, 1, 0)
                    ' A non-zero id limits the result to at most one row.
                    If Dato.Id_Dato01 <> objEmpty.Id_Dato01 Then If Where.Trim = String.Empty Then Where &= " Id_Dato01 = " & Dato.Id_Dato01 Else Where &= " and Id_Dato01 = " & Dato.Id_Dato01
                    If Dato.Idx_Tab <> objEmpty.Idx_Tab Then If Where.Trim = String.Empty Then Where &= " Idx_Tab = " & CInt(Dato.Idx_Tab) Else Where &= " and Idx_Tab = " & CInt(Dato.Idx_Tab)
                    If Dato.Llave.Trim.ToUpper <> objEmpty.Llave.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Llave like '%" & sqlEscape(Dato.Llave) & "%'" Else Where &= " and Llave like '%" & sqlEscape(Dato.Llave) & "%'"
                    If Dato.Longitud <> objEmpty.Longitud Then If Where.Trim = String.Empty Then Where &= " Longitud = " & CInt(Dato.Longitud) Else Where &= " and Longitud = " & CInt(Dato.Longitud)
                    If Dato.Multiple <> objEmpty.Multiple Then If Where.Trim = String.Empty Then Where &= " Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'" Else Where &= " and Multiple = '" & sqlEscape(CStr(Dato.Multiple)) & "'"
                    If Dato.Nom_Col.Trim.ToUpper <> objEmpty.Nom_Col.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'" Else Where &= " and Nom_Col like '%" & sqlEscape(Dato.Nom_Col) & "%'"
                    If Dato.Nombre.Trim.ToUpper <> objEmpty.Nombre.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Nombre like '%" & sqlEscape(Dato.Nombre) & "%'" Else Where &= " and Nombre like '%" & sqlEscape(Dato.Nombre) & "%'"
                    If Dato.O_Dato <> objEmpty.O_Dato Then If Where.Trim = String.Empty Then Where &= " O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'" Else Where &= " and O_Dato = '" & sqlEscape(CStr(Dato.O_Dato)) & "'"
                    If Dato.Oculto.Trim.ToUpper <> objEmpty.Oculto.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " Oculto like '%" & sqlEscape(Dato.Oculto) & "%'" Else Where &= " and Oculto like '%" & sqlEscape(Dato.Oculto) & "%'"
                    If Dato.Page_Index <> objEmpty.Page_Index Then If Where.Trim = String.Empty Then Where &= " Page_Index = " & Dato.Page_Index Else Where &= " and Page_Index = " & Dato.Page_Index
                    ' Plantilla filter; with only this set, the call lists the short form of every
                    ' field in that template.
                    If Dato.Plantilla <> objEmpty.Plantilla Then If Where.Trim = String.Empty Then Where &= " Plantilla = " & Dato.Plantilla Else Where &= " and Plantilla = " & Dato.Plantilla
                    If Dato.Rel_Def <> objEmpty.Rel_Def Then If Where.Trim = String.Empty Then Where &= " Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'" Else Where &= " and Rel_Def = '" & sqlEscape(CStr(Dato.Rel_Def)) & "'"
                    If Dato.SoloLectura.Trim.ToUpper <> objEmpty.SoloLectura.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " SoloLectura = '" & sqlEscape(Dato.SoloLectura) & "'" Else Where &= " and SoloLectura like '" & sqlEscape(Dato.SoloLectura) & "'"
                    If Dato.Tab_Bng <> objEmpty.Tab_Bng Then If Where.Trim = String.Empty Then Where &= " Tab_Bng = " & Dato.Tab_Bng Else Where &= " and Tab_Bng = " & Dato.Tab_Bng
                    ' The section filter is an equality on one quoted character.
                    If Dato.Tipo_Sec <> objEmpty.Tipo_Sec Then If Where.Trim = String.Empty Then Where &= " Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'" Else Where &= " and Tipo_Sec = '" & sqlEscape(CStr(Dato.Tipo_Sec)) & "'"
                    If Dato.Unico <> objEmpty.Unico Then If Where.Trim = String.Empty Then Where &= " Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'" Else Where &= " and Unico = '" & sqlEscape(CStr(Dato.Unico)) & "'"
                    If Dato.ValidacionEsp.Trim.ToUpper <> objEmpty.ValidacionEsp.Trim.ToUpper Then If Where.Trim = String.Empty Then Where &= " ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'" Else Where &= " and ValidacionEsp like '%" & sqlEscape(Dato.ValidacionEsp) & "%'"
                    If Dato.Width <> objEmpty.Width Then If Where.Trim = String.Empty Then Where &= " Width = " & CInt(Dato.Width) Else Where &= " and Width = " & CInt(Dato.Width) & ""
                    If Dato.Multilinea <> objEmpty.Multilinea Then
                        If Where.Trim = String.Empty Then
                            Where &= " Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        Else
                            Where &= " and Multilinea = " & IIf(Dato.Multilinea = True, 1, 0)
                        End If
                    End If

                    ' The WHERE prefix is applied only when conditions exist.
                    If Where.Trim <> String.Empty Then Where = " where " & Where
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT [Dato_Gen],[Id_Dato01],[Idx_Tab],[Nombre],[Tipo_Sec],[F_Obs],[Unico],[Multiple] FROM [DOC_Grl01] " & Where, ConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' Empty array first, then one slot per row.
                            ReDim Result(-1)
                            For Each Row As DataRow In dt.Rows
                                ReDim Preserve Result(Result.Length)
                                Result(Result.Length - 1) = New CLS_DOC_GRL01
                                With Result(Result.Length - 1)
                                    ' Same direct assignments as the one-argument overload; a
                                    ' DBNull id would make CInt throw, and that ends the whole
                                    ' search through the Catch.
                                    .Id_Dato01 = CInt(Row("Id_Dato01"))
                                    .Dato_Gen = Row("Dato_Gen").ToString.Trim
                                    .Nombre = Row("Nombre").ToString.Trim
                                    .Tipo_Sec = CChar(Row("Tipo_Sec").ToString.Trim)
                                    If Not IsDBNull(Row("Idx_Tab")) Then .Idx_Tab = CShort(Row("Idx_Tab"))
                                    .F_Obs = CChar(Row("F_Obs").ToString.Trim)
                                    If Not Row("Unico").ToString.Trim = String.Empty Then .m_Unico = CChar(Row("Unico").ToString.Trim)
                                    ' Multiple is the last column copied; the other properties of
                                    ' each result keep their defaults.
                                    .Multiple = CChar(Row("Multiple").ToString.Trim)
                                End With
                            Next
                        End If
                    End If
                Else
                    ' A Nothing probe is logged, and the method returns Nothing.
                    Console.WriteLine("No hay un objeto para buscar")
                End If
            Catch ex As Exception
                ' Same prefix as the one-argument overload.
                Console.WriteLine(String.Format("Function SimpleHelp_FindBy:{0}", ex.Message))
                Throw New Exception(String.Format("Function SimpleHelp_FindBy:{0}", ex.Message))
            End Try
            ' Nothing when no rows matched, otherwise one lightweight object per row in the order
            ' the query returned them.
            Return Result
        End Function
#End Region
    End Class
End Namespace
