' Holds the settings of one grid column in a template and saves them to the GRD_DATOS_COLUMNA
' table through SqlHelper.ExecuteScalar on CONFIG.CONN_STRING_BOOK. Callers fill the properties
' and then call Insert_ for a new column, or Update_ for the existing row whose key is ID_Datos.
' Both methods choose their SQL from the trimmed, upper-cased TipoCampo and build it as literal
' text, passing the text values through ModFunciones.sqlEscape. The constructor's Width, inherited
' from the column style base, also feeds the stored width. Failures are shown in a message box and
' not thrown, and both methods then return 0.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
''' <summary>
''' Inheriting DataGridTextBoxColumn lets an instance act as a column style while also carrying the
''' template metadata that Insert_ and Update_ save; Width is the only base-class member the code
''' here reads.
''' </summary>
Public Class CLS_GridColumnBase
    Inherits DataGridTextBoxColumn

    Public Sub New()
        ' 110 is the starting width. Insert_ stores Width for CLONACAMPO, VALIDABD and PLANILLA
        ' columns but a fixed 112 for CALCULADO, and Update_ writes Width to GRD_Ancho only on
        ' rows whose GRD_TipoResultado is 2.
        Width = 110
    End Sub
    Public Property ID As Integer

    ''' <summary>
    ''' The backing field starts as String.Empty so the trimming getter works before any assignment.
    ''' The setter stores the value untouched, and assigning Nothing makes the getter throw
    ''' NullReferenceException on Trim; every string property with a backing field below follows
    ''' this pattern.
    ''' </summary>
    Private _Descripcion As String = String.Empty
    ''' <summary>
    ''' Insert_ reads _Descripcion directly, so surrounding spaces reach GRD_Descripcion on insert.
    ''' Update_ writes the trimmed value, except in the second CLONACAMPO/CALCULADO/VALIDABD
    ''' statement, which uses the raw field.
    ''' </summary>
    Public Property Descripcion As String
        Get
            Return _Descripcion.Trim
        End Get
        Set(value As String)
            _Descripcion = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other flags, this is an auto-property with no trimming; it defaults to "N" and is
    ''' sent to the database exactly as assigned.
    ''' </summary>
    Public Property Obligatorio As String = "N"

    Public Property Configuracion As Integer

    Private _Campo_Padre As String = String.Empty
    Public Property Campo_Padre As String
        Get
            Return _Campo_Padre.Trim
        End Get
        Set(value As String)
            _Campo_Padre = value
        End Set
    End Property
    Private _Campo_Filtro As String = String.Empty
    Public Property Campo_Filtro As String
        Get
            Return _Campo_Filtro.Trim
        End Get
        Set(value As String)
            _Campo_Filtro = value
        End Set
    End Property
    ''' <summary>
    ''' Numeric id, written without quotes to BNG_ID_Archivo.
    ''' </summary>
    Public Property Tabla_BNG As Integer
    Private _Nombre_Campo_BNG As String = String.Empty
    Public Property Nombre_Campo_BNG As String
        Get
            Return _Nombre_Campo_BNG.Trim
        End Get
        Set(value As String)
            _Nombre_Campo_BNG = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to "N"; it is saved in GPD_EsLlave.
    ''' </summary>
    Private _Es_Campo_Llave_BNG As String = "N"
    Public Property Es_Campo_Llave_BNG As String
        Get
            Return _Es_Campo_Llave_BNG.Trim
        End Get
        Set(value As String)
            _Es_Campo_Llave_BNG = value
        End Set
    End Property
    ''' <summary>
    ''' Template id. Insert_ writes it twice, to GRD_ID_ArchivoPrincipal and
    ''' GRD_Archivo_ID_Plantilla, and the VARIABLES duplicate check limits its search by it; Update_
    ''' ignores it and targets ID_Datos instead.
    ''' </summary>
    Public Property ID_Plantilla As Integer
    Private _TipoCampo As String = String.Empty
    ''' <summary>
    ''' Selects the SQL shape in both methods after Trim and ToUpper, so "calculado " matches
    ''' CALCULADO. Values other than CLONACAMPO, CALCULADO, VALIDABD, PLANILLA, PASSWD and VARIABLES
    ''' produce no statement, and PLANILLA is recognised only by Insert_.
    ''' </summary>
    Public Property TipoCampo As String
        Get
            Return _TipoCampo.Trim
        End Get
        Set(value As String)
            _TipoCampo = value
        End Set
    End Property
    ''' <summary>
    ''' Written to GRD_Ocultar on insert; Update_ changes it only on rows whose GRD_TipoResultado is
    ''' 2.
    ''' </summary>
    Private _Oculto As String = "N"
    Public Property Oculto As String
        Get
            Return _Oculto.Trim
        End Get
        Set(value As String)
            _Oculto = value
        End Set
    End Property

    ''' <summary>
    ''' Saved as GRD_ActualizaFiltro. Both methods read the raw field, so surrounding spaces are
    ''' kept, and Update_ writes it only to result type 2 rows.
    ''' </summary>
    Private _ActualizaCheca As String = "N"
    Public Property ActualizaCheca As String
        Get
            Return _ActualizaCheca.Trim
        End Get
        Set(value As String)
            _ActualizaCheca = value
        End Set
    End Property

    ''' <summary>
    ''' Only the PASSWD branches use this value, storing it in GRD_Valor; the raw field is written
    ''' on insert and the trimmed value on update.
    ''' </summary>
    Private _Password As String = String.Empty
    Public Property Password As String
        Get
            Return _Password.Trim
        End Get
        Set(value As String)
            _Password = value
        End Set
    End Property
    ''' <summary>
    ''' Written without quotes to GRD_TipoPassword, and only by the PASSWD branches.
    ''' </summary>
    Public Property TablaPassword As Integer
    ''' <summary>
    ''' Defaults to 50 and goes to GRD_Longitud in the CLONACAMPO/CALCULADO/VALIDABD/PLANILLA insert
    ''' and the matching updates; the PASSWD and VARIABLES statements never write it.
    ''' </summary>
    Public Property Longitud As Integer = 50
    ''' <summary>
    ''' In the VARIABLES update this text is stored in GRD_ColumnaVirtual, the column that the other
    ''' insert branches fill from NombreColumna.
    ''' </summary>
    Private _Validacion As String = String.Empty
    Public Property Validacion As String
        Get
            Return _Validacion.Trim
        End Get
        Set(value As String)
            _Validacion = value
        End Set
    End Property
    ''' <summary>
    ''' Declared Shadows, so code holding this class reads and writes this plain integer. It reaches
    ''' GRD_Tabindex through the inserts and through the result type 2 updates only.
    ''' </summary>
    Public Shadows Property TabIndex As Integer
    ''' <summary>
    ''' Key of the existing GRD_DATOS_COLUMNA row. Every Update_ statement filters on
    ''' GRD_DatosColumnaID equal to this value, so an id with no row makes Update_ change nothing.
    ''' </summary>
    Public Property ID_Datos As Integer
    ''' <summary>
    ''' Stored in GRD_ColumnaVirtual by the CLONACAMPO-group and PASSWD inserts; Update_ never
    ''' rewrites it.
    ''' </summary>
    Private _NombreColumna As String = String.Empty
    Public Property NombreColumna As String
        Get
            Return _NombreColumna.Trim
        End Get
        Set(value As String)
            _NombreColumna = value
        End Set
    End Property
    ''' <summary>
    ''' Only the PASSWD branches use this value, saving it as GRD_ValorProperties.
    ''' </summary>
    Private _WebService As String = String.Empty
    Public Property WebService As String
        Get
            Return _WebService.Trim
        End Get
        Set(value As String)
            _WebService = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to "S". Insert_ writes it to GRD_Duplicado for the CLONACAMPO group but to
    ''' GRD_ForzarGuardar for PASSWD, and every Update_ statement writes it to GRD_ForzarGuardar.
    ''' </summary>
    Private _Duplicado As String = "S"
    Public Property Duplicado As String
        Get
            Return _Duplicado.Trim
        End Get
        Set(value As String)
            _Duplicado = value
        End Set
    End Property
    ''' <summary>
    ''' Written for the CLONACAMPO group only: to GRD_Multiple on insert and to Multiple on update.
    ''' </summary>
    Private _Multiple As String = "N"
    Public Property Multiple As String
        Get
            Return _Multiple.Trim
        End Get
        Set(value As String)
            _Multiple = value
        End Set
    End Property

    ''' <summary>
    ''' The VARIABLES update saves it as GRD_Simbolo.
    ''' </summary>
    Private _Formula As String = String.Empty
    Public Property Formula As String
        Get
            Return _Formula.Trim
        End Get
        Set(value As String)
            _Formula = value
        End Set
    End Property

    ''' <summary>
    ''' Gates the VARIABLES insert: the trimmed text must be non-empty and the first raw character
    ''' must be a letter.
    ''' </summary>
    Private _Letra As String = String.Empty
    Public Property Letra As String
        Get
            Return _Letra.Trim
        End Get
        Set(value As String)
            _Letra = value
        End Set
    End Property

    ''' <summary>
    ''' The VARIABLES update stores it without quotes as GRD_Posicion.
    ''' </summary>
    Public Property OrdenCalculo As Integer = 0

    ''' <summary>
    ''' The CLONACAMPO-group insert reads the trimmed property, while the other branches use the raw
    ''' field; Update_ writes it only to result type 2 rows.
    ''' </summary>
    Private _SoloLectura As String = "N"
    Public Property SoloLectura As String
        Get
            Return _SoloLectura.Trim
        End Get
        Set(value As String)
            _SoloLectura = value
        End Set
    End Property
    Private _Relacional As String = "S"
    Public Property Relacional As String
        Get
            Return _Relacional.Trim
        End Get
        Set(value As String)
            _Relacional = value
        End Set
    End Property
    ''' <summary>
    ''' Tested with ModFunciones.isReservedName before any insert. Update_ writes it only in the
    ''' GRD_TipoResultado &lt;&gt; 2 statements, so rows of result type 2 keep their stored Nombre.
    ''' </summary>
    Private _Nombre As String = String.Empty
    Public Property Nombre As String
        Get
            Return _Nombre.Trim
        End Get
        Set(value As String)
            _Nombre = value
        End Set
    End Property
    Private _Documentacion As String = String.Empty
    Public Property Documentacion As String
        Get
            Return _Documentacion.Trim
        End Get
        Set(value As String)
            _Documentacion = value
        End Set
    End Property
    Private _ValidacionEspecial As String = String.Empty
    Public Property ValidacionEspecial As String
        Get
            Return _ValidacionEspecial.Trim
        End Get
        Set(value As String)
            _ValidacionEspecial = value
        End Set
    End Property
    Private _FuncionEspecial As String = String.Empty
    Public Property FuncionEspecial As String
        Get
            Return _FuncionEspecial.Trim
        End Get
        Set(value As String)
            _FuncionEspecial = value
        End Set
    End Property
    Private _FuncionAutomatica As String = "N"
    Public Property FuncionAutomatica As String
        Get
            Return _FuncionAutomatica.Trim
        End Get
        Set(value As String)
            _FuncionAutomatica = value
        End Set
    End Property
    ''' <summary>
    ''' Used only by VARIABLES. Update_ writes LinkToBook and UseColor (as 1 or 0) only to result
    ''' type 2 rows, while LinkaVista is written to both kinds of row.
    ''' </summary>
    Public Property LinkToBook As Integer
    Public Property UseColor As Boolean
    Public Property LinkaVista As Integer = 0
    ''' <summary>
    ''' Saved as Valor_Defecto; in Update_ only the result type 2 statements write it.
    ''' </summary>
    Private _DefValue As String = String.Empty
    Public Property DefValue As String
        Get
            Return _DefValue.Trim
        End Get
        Set(value As String)
            _DefValue = value
        End Set
    End Property
    ''' <summary>
    ''' Only the VARIABLES branches read this flag; the CLONACAMPO group fills the Totalizable
    ''' column from HourType instead, as 1 or 0.
    ''' </summary>
    Public Property Totalizable As Boolean = False
    Public Property HourType As Boolean = False
    ''' <summary>
    ''' An enum value. PASSWD converts it with CInt, while the other branches concatenate the enum
    ''' itself. The CLONACAMPO-group insert stores it in IdVariable; the other statements use the
    ''' EnvironmentVariable column.
    ''' </summary>
    Public Property EnvironmentVariable As MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable
    ''' <summary>
    ''' Saved as NombreDespliegue; in Update_ only the result type 2 statements write it.
    ''' </summary>
    Public Property DisplayFormat As String = String.Empty
    ''' <summary>
    ''' These auto-properties have no initializer, so they hold Nothing until set and are handed to
    ''' sqlEscape as they are.
    ''' </summary>
    Public Property FunctionInParameters As String
    Public Property FunctionOutParameters As String
    Public Property IsCheckBoxField As Boolean
    ''' <summary>
    ''' Builds one batch for the column's TipoCampo, runs it and returns the scalar result converted
    ''' to Integer. It returns 0 without touching the database when Nombre is reserved, when the
    ''' type is unknown or when a VARIABLES Letra fails its check.
    ''' </summary>
    Public Function Insert_() As Integer
        ' Stays 0 unless a batch runs; this is the value that every early exit returns.
        Dim bExecute As Integer = 0
        Dim q As String = String.Empty

        Try
            ' The reserved-name test runs on the trimmed Nombre before the type is examined, so a
            ' rejected name stops every kind of column and shows the message even for types that
            ' no branch would insert.
            If Not ModFunciones.isReservedName(_Nombre.Trim) Then
                Select Case _TipoCampo.Trim.ToUpper
                    ' These four types share one INSERT and differ only in GRD_TIPO_DATO and in
                    ' the width that is stored.
                    Case "CLONACAMPO", "CALCULADO", "VALIDABD", "PLANILLA"

                        ' Example: "Calculado" gives float and a stored width of 112; "PLANILLA"
                        ' gives int and the current Width; CLONACAMPO falls to Case Else and gets
                        ' varchar.
                        Dim strDefault As String = String.Empty
                        Select Case _TipoCampo.Trim.ToUpper
                            Case "CALCULADO"
                                strDefault = "float"
                            Case "VALIDABD"
                                strDefault = "varchar"
                            Case "PLANILLA"
                                strDefault = "int"
                            Case Else
                                strDefault = "varchar"
                        End Select

                        ' The values follow the column list one for one, 32 of each. ID_Plantilla
                        ' fills both template columns, NombreColumna fills GRD_ColumnaVirtual,
                        ' Tabla_BNG fills BNG_ID_Archivo, and the Totalizable column takes
                        ' HourType as 1 or 0.
                        q = "INSERT INTO GRD_DATOS_COLUMNA " _
                            & "(GRD_ID_ArchivoPrincipal ,GRD_Descripcion ,GRD_TIPO_DATO,GRD_Configuracion, GRD_Obligatorior, " _
                            & "GRD_Longitud, GRD_Tabindex, GRD_Ancho, GRD_ColumnaVirtual,GRD_Padre,GRD_Filtro,GRD_Archivo_ID_Plantilla, " _
                            & "GRD_CampoBDG ,GPD_EsLlave ,BNG_ID_Archivo, GRD_Ocultar ,GRD_ActualizaFiltro, GRD_Duplicado, " _
                            & "GRD_Multiple, GRD_SoloLectura, GRD_Relacional, " _
                            & "Nombre, Documentacion, ValidacionEspecial,FuncionEspecial, FuncionAutomatica, Valor_Defecto, " _
                            & "Totalizable, " _
                            & "IdVariable,NombreDespliegue, FunctionInParameters,FunctionOutParameters" _
                            & ") " _
                            & " VALUES(" _
                            & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Descripcion) & "','" & strDefault & "'," & Configuracion & ",'" & ModFunciones.sqlEscape(Obligatorio) & "', " _
                            & Longitud & "," & TabIndex & "," & IIf(_TipoCampo.Trim.ToUpper = "CLONACAMPO" OrElse _TipoCampo.Trim.ToUpper = "VALIDABD" OrElse _TipoCampo.Trim.ToUpper = "PLANILLA", Width, 112) & ",'" & ModFunciones.sqlEscape(_NombreColumna) & "','" & ModFunciones.sqlEscape(_Campo_Padre) & "'," _
                            & "'" & ModFunciones.sqlEscape(_Campo_Filtro) & "'," & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Nombre_Campo_BNG) & "','" & ModFunciones.sqlEscape(_Es_Campo_Llave_BNG) & "'," & Tabla_BNG & ",'" & ModFunciones.sqlEscape(_Oculto) & "'," _
                            & "'" & ModFunciones.sqlEscape(_ActualizaCheca) & "'," _
                            & "'" & ModFunciones.sqlEscape(_Duplicado) & "','" & ModFunciones.sqlEscape(Multiple) & "','" & ModFunciones.sqlEscape(SoloLectura) & "','" & ModFunciones.sqlEscape(_Relacional) & "','" & ModFunciones.sqlEscape(_Nombre) & "'," _
                            & "'" & ModFunciones.sqlEscape(_Documentacion) & "','" & ModFunciones.sqlEscape(_ValidacionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionAutomatica) & "','" & ModFunciones.sqlEscape(_DefValue) & "'," & IIf(HourType, 1, 0) & ",'" & EnvironmentVariable & "','" & ModFunciones.sqlEscape(DisplayFormat) & "','" & ModFunciones.sqlEscape(Me.FunctionInParameters) & "','" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & "')"

                        q &= ";"
                    Case "PASSWD"
                        ' PASSWD writes 30 columns and has no GRD_TIPO_DATO, GRD_Longitud or
                        ' GRD_Ancho. Password goes to GRD_Valor, TablaPassword to
                        ' GRD_TipoPassword, WebService to GRD_ValorProperties and Duplicado to
                        ' GRD_ForzarGuardar.
                        q = "INSERT INTO GRD_DATOS_COLUMNA " _
                        & "(GRD_ID_ArchivoPrincipal ,GRD_Descripcion ,GRD_Configuracion, GRD_Obligatorior, " _
                        & "GRD_Tabindex, GRD_ColumnaVirtual, GRD_Padre,GRD_Filtro,GRD_Archivo_ID_Plantilla, " _
                        & "GRD_CampoBDG ,GPD_EsLlave,BNG_ID_Archivo, GRD_Valor, GRD_Ocultar ,GRD_ActualizaFiltro, GRD_TipoPassword, GRD_ValorProperties, GRD_ForzarGuardar, " _
                        & "GRD_SoloLectura, Relacional, Nombre, Documentacion, ValidacionEspecial, FuncionEspecial, FuncionAutomatica, Valor_Defecto, " _
                        & "EnvironmentVariable, NombreDespliegue, FunctionInParameters, FunctionOutParameters) " _
                        & " VALUES(" & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Descripcion) & "'," & Configuracion & ",'" & ModFunciones.sqlEscape(Obligatorio) & "', " _
                        & TabIndex & ",'" & ModFunciones.sqlEscape(_NombreColumna) & "','" & ModFunciones.sqlEscape(_Campo_Padre) & "','" & ModFunciones.sqlEscape(_Campo_Filtro) & "'," & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Nombre_Campo_BNG) & "','" & ModFunciones.sqlEscape(_Es_Campo_Llave_BNG) & "'," & Tabla_BNG & ",'" & ModFunciones.sqlEscape(_Password) & "','" & ModFunciones.sqlEscape(_Oculto) & "','" & ModFunciones.sqlEscape(_ActualizaCheca) & "'," & TablaPassword & ",'" & ModFunciones.sqlEscape(_WebService) & "','" & ModFunciones.sqlEscape(_Duplicado) & "','" & ModFunciones.sqlEscape(_SoloLectura) & "','" & ModFunciones.sqlEscape(_Relacional) & "','" & ModFunciones.sqlEscape(_Nombre) & "','" & ModFunciones.sqlEscape(_Documentacion) & "','" & ModFunciones.sqlEscape(_ValidacionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionAutomatica) & "','" & ModFunciones.sqlEscape(_DefValue) & "'," & CInt(EnvironmentVariable) & ",'" & ModFunciones.sqlEscape(DisplayFormat) & "','" & ModFunciones.sqlEscape(Me.FunctionInParameters) & "','" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & "')"

                        q &= ";"

                        'VARIABLES-INSERT
                    Case "VARIABLES"
                        '/*----------------  Agregar Validacion para evitar Columnas Duplicadas en el Template 09/02/2010-------------------*/
                        If _Letra.Trim <> String.Empty AndAlso Char.IsLetter(_Letra(0)) Then
                            'Revisar si ya existe la variable
                            q = "SELECT (case when exists(SELECT GRD_Descripcion " _
                       & "FROM GRD_DATOS_COLUMNA " _
                       & "WHERE GRD_Descripcion ='" & ModFunciones.sqlEscape(_Nombre.Trim) & "' AND GRD_ID_ArchivoPrincipal = " & ID_Plantilla & " )" _
                       & "then 1 else 0 end)"

                            'Insertar la nueva Columna para el template 
                            q &= ";IF NOT EXISTS(SELECT GRD_Descripcion FROM GRD_DATOS_COLUMNA " _
                    & "WHERE GRD_Descripcion ='" & ModFunciones.sqlEscape(_Nombre.Trim) & "' AND GRD_ID_ArchivoPrincipal = " & ID_Plantilla & ") " _
                    & "INSERT INTO GRD_DATOS_COLUMNA " _
                    & "(GRD_ID_ArchivoPrincipal ,GRD_Descripcion ,GRD_TIPO_DATO,GRD_Configuracion, GRD_Obligatorior,GRD_Tabindex,GRD_ColumnaVirtual,GRD_Padre,GRD_Filtro,GRD_Archivo_ID_Plantilla, " _
                    & "GRD_CampoBDG ,GPD_EsLlave,GRD_ActualizaFiltro,GRD_Simbolo,GRD_Posicion,GRD_Duplicado,Multiple,GRD_SoloLectura,Relacional,Nombre, Documentacion, ValidacionEspecial,FuncionEspecial, FuncionAutomatica,BNG_ID_Archivo,LinkToBook,UseColor,LinkaVista,Valor_Defecto,Totalizable,EnvironmentVariable) " _
                    & " VALUES(" & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Descripcion) & "','" & ModFunciones.sqlEscape(Obligatorio) & "'," & Configuracion & "," & TabIndex & ",'" & ModFunciones.sqlEscape(_NombreColumna) & "','" & ModFunciones.sqlEscape(_Validacion) & "','" & ModFunciones.sqlEscape(_Campo_Padre) & "','" & ModFunciones.sqlEscape(_Campo_Filtro) & "'," & ID_Plantilla & ",'" & ModFunciones.sqlEscape(_Nombre_Campo_BNG) & "','" & ModFunciones.sqlEscape(_Es_Campo_Llave_BNG) & "'," & Tabla_BNG & ",'" & ModFunciones.sqlEscape(_Oculto) & "','" & ModFunciones.sqlEscape(_ActualizaCheca) & "','" & ModFunciones.sqlEscape(_Formula) & "','" & ModFunciones.sqlEscape(_Letra) & "'," & OrdenCalculo & ",'" & ModFunciones.sqlEscape(_Duplicado) & "','" & ModFunciones.sqlEscape(_SoloLectura) & "','" & ModFunciones.sqlEscape(_Relacional) & "','" & ModFunciones.sqlEscape(_Nombre) & "','" & ModFunciones.sqlEscape(_Documentacion) & "','" & ModFunciones.sqlEscape(_ValidacionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionEspecial) & "','" & ModFunciones.sqlEscape(_FuncionAutomatica) & "'," & LinkToBook & "," & If(UseColor, 1, 0) & "," & LinkaVista & ",'" & ModFunciones.sqlEscape(_DefValue) & "'," & IIf(Totalizable, 1, 0) & "," & EnvironmentVariable & ",'" & ModFunciones.sqlEscape(DisplayFormat) & "','" & ModFunciones.sqlEscape(Me.FunctionInParameters) & "','" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & "')"

                            ' At this point the batch holds the existence SELECT followed by the
                            ' INSERT. The INSERT runs only when the name does not already exist. The
                            ' scalar handed back to the caller is the SELECT's flag: 1 when
                            ' template ID_Plantilla already has a column whose GRD_Descripcion
                            ' equals Nombre, else 0.
                            q &= ";"
                        Else
                            ' Reached when Letra trims to empty or its raw first character is not
                            ' a letter. For example, "" and "  " fail, "B7" passes, and " B" fails
                            ' because index 0 is a space. q stays empty, so nothing runs and the
                            ' method returns 0.
                            MessageBox.Show(String.Format("El identificador {0} no es compatible con los programas MINETRA y GASNASA", _Descripcion), "GASNASA", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If

                End Select
            Else

                ' Shown when isReservedName returns True for Nombre. The message names
                ' Descripcion, not Nombre, and q stays empty, so the execution step is skipped.
                MessageBox.Show(String.Format("El identificador {0} no es compatible con los programas MINETRA y GASNASA", Me.Descripcion.Trim), "GASNASA", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Only a built batch is executed; every path that showed a message or met an unknown
            ' type leaves q empty.
            If q.Trim <> String.Empty Then
                ' The whole batch goes to CONFIG.CONN_STRING_BOOK in a single call, and the
                ' returned Object is converted implicitly to Integer, which depends on Option
                ' Strict being off.
                bExecute = SqlHelper.ExecuteScalar(q, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            End If
            Return bExecute
        Catch ex As Exception
            ' The error is shown, not rethrown. With no Return after the Try, the function ends
            ' with the Integer default 0, the same value a VARIABLES insert returns when the name
            ' was new.
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Rewrites row ID_Datos from the current properties. Each case queues two UPDATEs on that id,
    ''' one for GRD_TipoResultado = 2 and one for any other value, so at most one matches a given
    ''' row, and a NULL GRD_TipoResultado matches neither.
    ''' </summary>
    Public Function Update_() As Integer
        Dim resp As Integer = 0
        Dim q As String = String.Empty

        Try
            ' PLANILLA has no case here, so updating such a column builds nothing and returns 0;
            ' the same happens for any unknown type.
            Select Case _TipoCampo.Trim.ToUpper
                Case "CLONACAMPO", "CALCULADO", "VALIDABD"
                    ' Result type 2 rows get the full set, including Ancho from Width, Tabindex,
                    ' Obligatorior, Ocultar, ActualizaFiltro, SoloLectura, Valor_Defecto,
                    ' EnvironmentVariable and NombreDespliegue, but not Nombre.
                    q = "UPDATE GRD_DATOS_COLUMNA SET " _
                    & "GRD_Descripcion ='" & ModFunciones.sqlEscape(Descripcion) & "',GRD_Longitud=" & Longitud & ",GRD_Ancho=" & Width & ",GRD_Obligatorior='" & ModFunciones.sqlEscape(Obligatorio) & "',GRD_Configuracion=" & Configuracion & ",GRD_Tabindex=" & TabIndex & ",GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_Ocultar='" & ModFunciones.sqlEscape(Oculto) & "',GRD_ActualizaFiltro='" & ModFunciones.sqlEscape(_ActualizaCheca) & "',GRD_SoloLectura='" & ModFunciones.sqlEscape(SoloLectura) & "',GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',Multiple='" & ModFunciones.sqlEscape(Multiple) & "',Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "'" _
                    & ",ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "',FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "'" _
                    & ",Valor_Defecto='" & ModFunciones.sqlEscape(DefValue.Trim) & "',Totalizable=" & IIf(HourType = True, 1, 0) & ",EnvironmentVariable='" & EnvironmentVariable & "',NombreDespliegue='" & ModFunciones.sqlEscape(DisplayFormat) & "', FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado = 2" & ";"

                    ' Other rows leave Ancho, Tabindex, Obligatorior, Ocultar, ActualizaFiltro,
                    ' SoloLectura, Valor_Defecto, EnvironmentVariable and NombreDespliegue as
                    ' stored, and this is the only statement that writes Nombre; Descripcion comes
                    ' from the raw field here.
                    q &= "UPDATE GRD_DATOS_COLUMNA SET " _
                    & "GRD_Descripcion='" & ModFunciones.sqlEscape(_Descripcion) & "',GRD_Longitud=" & Longitud & ",GRD_Configuracion=" & Configuracion & ",GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',Multiple='" & ModFunciones.sqlEscape(Multiple) & "'" _
                    & ",Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "',ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "'" _
                    & ",FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "',Totalizable=" & IIf(HourType = True, 1, 0) & ", FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "', Nombre = '" & ModFunciones.sqlEscape(_Nombre.Trim) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado <> 2" & ";"

                Case "PASSWD"
                    ' Type 2 password rows get Password, TablaPassword and WebService along with
                    ' the visibility flags. EnvironmentVariable goes through CInt and is then
                    ' escaped as text, and no length or width is written.
                    q = "UPDATE GRD_DATOS_COLUMNA SET GRD_Descripcion='" & ModFunciones.sqlEscape(Descripcion) & "',GRD_Obligatorior='" & ModFunciones.sqlEscape(Obligatorio) & "',GRD_Configuracion=" & Configuracion & ",GRD_Tabindex=" & TabIndex & ",GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_Ocultar='" & ModFunciones.sqlEscape(Oculto) & "',GRD_ActualizaFiltro='" & ModFunciones.sqlEscape(_ActualizaCheca) & "',GRD_SoloLectura='" & ModFunciones.sqlEscape(SoloLectura) & "',GRD_Valor='" & ModFunciones.sqlEscape(Password) & "',GRD_TipoPassword=" & TablaPassword & ",GRD_ValorProperties='" & ModFunciones.sqlEscape(WebService.Trim) & "',GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "',ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "',FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "',Valor_Defecto='" & ModFunciones.sqlEscape(DefValue.Trim) & "',EnvironmentVariable='" & ModFunciones.sqlEscape(CInt(EnvironmentVariable)) & "',NombreDespliegue='" & ModFunciones.sqlEscape(DisplayFormat) & "', FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado = 2;"

                    ' Rows of other types keep the password fields but skip Obligatorio, Tabindex,
                    ' Ocultar, ActualizaFiltro, SoloLectura, Valor_Defecto, EnvironmentVariable
                    ' and NombreDespliegue, and they gain Nombre.
                    q &= "UPDATE GRD_DATOS_COLUMNA SET GRD_Descripcion='" & ModFunciones.sqlEscape(Descripcion) & "',GRD_Configuracion=" & Configuracion & ",GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_Valor='" & ModFunciones.sqlEscape(Password) & "',GRD_TipoPassword=" & TablaPassword & ",GRD_ValorProperties='" & ModFunciones.sqlEscape(WebService.Trim) & "',GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "',ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "',FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "', FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "', Nombre = '" & ModFunciones.sqlEscape(_Nombre.Trim) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado <> 2;"

                Case "VARIABLES"
                    ' Validacion goes to GRD_ColumnaVirtual, Formula to GRD_Simbolo and
                    ' OrdenCalculo to GRD_Posicion. Totalizable comes from its own property here,
                    ' and LinkToBook and UseColor are written only in this statement.
                    q = "UPDATE GRD_DATOS_COLUMNA SET GRD_Descripcion='" & ModFunciones.sqlEscape(Descripcion) & "',GRD_Obligatorior='" & ModFunciones.sqlEscape(Obligatorio) & "',GRD_Configuracion=" & Configuracion & ",GRD_Tabindex=" & TabIndex & ",GRD_ColumnaVirtual='" & ModFunciones.sqlEscape(Validacion) & "',GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_Ocultar='" & ModFunciones.sqlEscape(Oculto) & "',GRD_ActualizaFiltro='" & ModFunciones.sqlEscape(_ActualizaCheca) & "',GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',GRD_SoloLectura='" & ModFunciones.sqlEscape(SoloLectura) & "',GRD_Simbolo='" & ModFunciones.sqlEscape(Formula) & "',GRD_Posicion=" & OrdenCalculo & ",Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "',ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "',FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "',LinkToBook=" & Me.LinkToBook & ",UseColor=" & If(Me.UseColor, 1, 0) & ",LinkaVista=" & Me.LinkaVista & ",Valor_Defecto='" & ModFunciones.sqlEscape(DefValue.Trim) & "',Totalizable=" & IIf(Totalizable = True, 1, 0) & ",EnvironmentVariable='" & EnvironmentVariable & "',NombreDespliegue='" & ModFunciones.sqlEscape(DisplayFormat) & "', FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado = 2" & ";"

                    ' This statement carries LinkaVista and the formula fields but not LinkToBook,
                    ' UseColor, Tabindex, Obligatorio, Ocultar, ActualizaFiltro, SoloLectura,
                    ' Valor_Defecto, EnvironmentVariable or NombreDespliegue; it is the only one
                    ' that sets Nombre.
                    q &= "UPDATE GRD_DATOS_COLUMNA SET GRD_Descripcion='" & ModFunciones.sqlEscape(Descripcion) & "',GRD_Configuracion=" & Configuracion & ",GRD_ColumnaVirtual='" & ModFunciones.sqlEscape(Validacion) & "',GRD_Padre='" & ModFunciones.sqlEscape(Campo_Padre) & "',GRD_Filtro='" & ModFunciones.sqlEscape(Campo_Filtro) & "',GRD_CampoBDG='" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "',GPD_EsLlave='" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "',BNG_ID_Archivo=" & Tabla_BNG & ",GRD_Simbolo='" & ModFunciones.sqlEscape(Formula) & "',GRD_Posicion=" & OrdenCalculo & ",GRD_ForzarGuardar='" & ModFunciones.sqlEscape(Duplicado) & "',Relacional='" & ModFunciones.sqlEscape(Relacional) & "',Documentacion='" & ModFunciones.sqlEscape(Documentacion) & "',ValidacionEspecial='" & ModFunciones.sqlEscape(ValidacionEspecial) & "',FuncionEspecial='" & ModFunciones.sqlEscape(FuncionEspecial) & "',FuncionAutomatica='" & ModFunciones.sqlEscape(FuncionAutomatica) & "',LinkaVista=" & Me.LinkaVista & ",Totalizable=" & IIf(Totalizable = True, 1, 0) & ", FunctionInParameters = '" & ModFunciones.sqlEscape(FunctionInParameters) & "', FunctionOutParameters = '" & ModFunciones.sqlEscape(FunctionOutParameters) & "', Nombre = '" & ModFunciones.sqlEscape(_Nombre.Trim) & "' WHERE GRD_DatosColumnaID=" & ID_Datos & " AND GRD_TipoResultado <> 2" & ";"

            End Select

            ' Both UPDATEs are sent in one call, and the scalar result is converted implicitly to
            ' Integer.
            If q.Trim <> String.Empty Then resp = SqlHelper.ExecuteScalar(q, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            ' Unlike Insert_, this error box has a title and an error icon. resp keeps 0 and is
            ' returned after the Try.
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return resp

    End Function

End Class
End Namespace
