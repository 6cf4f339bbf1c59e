' Gives a WinForms user control the definition data of one form field, and saves that definition
' through SQL. It uses the control's position, tab order and width together with a set of private
' settings that the form sets through properties. Many setters cut the input to a fixed length,
' and most getters return trimmed text. Insert and Update_ each pick one of three branches from
' the field type, build a SQL text from the current settings, and run it through
' SqlHelper.ExecuteScalar against the book connection string. The settings must be filled before
' either method is called, because both read the fields at call time. Errors are shown in a
' MessageBox instead of being rethrown to the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook
''' <summary>
''' Each instance is one field placed on a template page. Its Location, TabIndex and Width are
''' inherited from UserControl and stored next to the metadata, so moving or resizing the control
''' changes what Insert and Update_ write.
''' </summary>
Public Class CLS_ControlBase
    Inherits UserControl '#A01

    Public Sub New()
        ' Gives the starting width. Some branches of Insert and Update_ store Me.Width, so a
        ' control that is never resized is stored with this width.
        Width = 110
    End Sub

#Region "EBOOK"
    ''' <summary>
    ''' The private fields below back the public properties one to one. Insert and Update_ often
    ''' read these fields directly instead of the properties, so they bypass the trimming done in
    ''' the getters.
    ''' </summary>
    Private privaID As Integer
    Private privaDescripcion As String = String.Empty
    ''' <summary>
    ''' A one-character flag; the setter keeps only the first character of whatever is assigned.
    ''' </summary>
    Private privaObligatorio As String = "0"
    Private privaConfiguracion As Integer = 0 '0 Basico. 1 Decimales es diferente de   config='X' #A05
    Private provaEsCampoBase As String = "0"
    Private privaCampo_Padre As String = String.Empty
    Private privaCampo_Filtro As String = String.Empty
    Private privaTabla_BNG As Integer
    Private privaNombre_Campo_BNG As String = String.Empty
    ''' <summary>
    ''' Defaults to "N", and the setter keeps up to two characters.
    ''' </summary>
    Private privaEs_Campo_Llave_BNG As String = "N"
    Private privaID_Plantilla As Integer
    Private privaTipoCampo As String = String.Empty
    Private privaOculto As String = "N"
    Private privaActualizaChecka As String 'SI / NO SI SE ACTUALIZA EN CHECK-OUT EL VALOR
    Private privaMultilinea As Boolean = False
    Private privaPassword As String = String.Empty
    ''' <summary>
    ''' No range check is applied; the value is written as a plain number in the first branch of
    ''' Insert and Update_.
    ''' </summary>
    Private privaLongitud As Integer = 50
    Private privaTablaPassword As Integer
    Private privaValidacion As String = String.Empty
    Private privaID_Datos As Integer
    Private privaNombreColumna As String = String.Empty
    Private privaWebService As String = String.Empty
    Private privaDuplicado As String = "0"
    Private privaMultiple As String = "0"
    Private privaFormula As String = String.Empty
    ''' <summary>
    ''' Insert's third branch requires this value to start with a letter.
    ''' </summary>
    Private privaLetra As String = String.Empty
    ''' <summary>
    ''' Written only in the third branch of Insert and Update_, next to Formula and Letra.
    ''' </summary>
    Private privaOrdenCalculo As Integer
    Private privaSoloLectura As String = "N"
    Private privaRelacional As String = "0"
    Private privaNombre As String = String.Empty
    Private privaDocumentacion As String = String.Empty
    Private privaValidacionEspecial As String = String.Empty
    Private privaFuncionEspecial As String = String.Empty
    Private privaFuncionAutomatica As String = "N"
    Private privaLinkToBook As Integer
    Private privaUseColor As Boolean
    Private privaLinkaVista As Integer = 0
    Private privaDefValue As String = String.Empty
    Private privaHourType As Boolean = False   '#MA009
    Private privaPageIndex As Integer = 0
    ''' <summary>
    ''' Holds an integer rather than a flag string, and it is concatenated into the SQL as is.
    ''' </summary>
    Private modelIsEmail As Integer = 0
    Private privaVariableEntorno As eVariable
    Private privaDisplayFormat As String = String.Empty '#MA022
    ''' <summary>
    ''' This field and the next have no initial value, so they stay Nothing until set, and their
    ''' getters return them untrimmed.
    ''' </summary>
    Private privaFunctionInParameters As String
    Private privaFunctionOutParameters As String
    Public Property ID() As Integer
        Get
            Return privaID
        End Get
        Set(ByVal Value As Integer)
            privaID = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return (privaDescripcion.Trim)
        End Get
        Set(ByVal Value As String)
            ' Mid keeps at most the first 50 characters, so a 60-character value is stored as its
            ' first 50. Insert reads the untrimmed field, while the getter trims it.
            privaDescripcion = Mid(Value, 1, 50)
        End Set
    End Property

    Public Property Obligatorio() As String
        Get
            Return (privaObligatorio)
        End Get
        Set(ByVal Value As String)
            ' Only the first character is kept; for example, "10" is stored as "1".
            privaObligatorio = Mid(Value, 1, 1)
        End Set
    End Property

    Public Property Configuracion() As Integer
        Get
            Return (privaConfiguracion)
        End Get
        Set(ByVal Value As Integer)
            privaConfiguracion = Value
        End Set
    End Property

    Public Property esCampoBase() As String
        Get
            Return (provaEsCampoBase.Trim)
        End Get
        Set(ByVal Value As String)
            ' Keeps one character, like Obligatorio, even though the getter trims.
            provaEsCampoBase = Mid(Value, 1, 1)
        End Set
    End Property
    Public Property Campo_Padre() As String
        Get
            Return (privaCampo_Padre.Trim)
        End Get
        Set(ByVal Value As String)
            ' Cut to 50 characters; the same limit applies to Campo_Filtro, Nombre_Campo_BNG,
            ' NombreColumna and Nombre.
            privaCampo_Padre = Mid(Value, 1, 50)
        End Set
    End Property

    Public Property Campo_Filtro() As String
        Get
            Return (privaCampo_Filtro.Trim)
        End Get
        Set(ByVal Value As String)
            privaCampo_Filtro = Mid(Value, 1, 50)
        End Set
    End Property

    Public Property Tabla_BNG() As Integer
        Get
            Return (privaTabla_BNG)
        End Get
        Set(ByVal Value As Integer)
            privaTabla_BNG = Value
        End Set
    End Property

    Public Property Nombre_Campo_BNG() As String
        Get
            Return (privaNombre_Campo_BNG.Trim)
        End Get
        Set(ByVal Value As String)
            privaNombre_Campo_BNG = Mid(Value, 1, 50)
        End Set
    End Property

    Public Property Es_Campo_Llave_BNG() As String
        Get
            Return (privaEs_Campo_Llave_BNG.Trim)
        End Get
        Set(ByVal Value As String)
            ' Keeps at most two characters; for example, "SI " is stored as "SI", and the getter
            ' trims it.
            privaEs_Campo_Llave_BNG = Mid(Value, 1, 2)
        End Set
    End Property

    Public Property ID_Plantilla() As Integer
        Get
            Return (privaID_Plantilla)
        End Get
        Set(ByVal Value As Integer)
            privaID_Plantilla = Value
        End Set
    End Property

    Public Property TipoCampo() As String
        Get
            Return (privaTipoCampo.Trim)
        End Get
        Set(ByVal Value As String)
            ' Stored without truncation. Insert and Update_ compare its trimmed upper-case form,
            ' so " abc" and "ABC" choose the same branch.
            privaTipoCampo = Value
        End Set
    End Property

    Public Property Oculto() As String
        Get
            Return (privaOculto.Trim)
        End Get
        Set(ByVal Value As String)
            ' Truncated to two characters, like Es_Campo_Llave_BNG and ActualizaChecka.
            privaOculto = Mid(Value, 1, 2)
        End Set
    End Property

    Public Property ActualizaChecka() As String
        Get
            ' The field has no initial value, so an unassigned field is read as an empty string.
            Return (If(privaActualizaChecka, String.Empty).Trim)
        End Get
        Set(ByVal Value As String)
            ' Keeps two characters. Insert and Update_ read the private field, not this getter, so
            ' an unset value reaches sqlEscape as Nothing.
            privaActualizaChecka = Mid(Value, 1, 2)
        End Set
    End Property

    Public Property Password() As String
        Get
            Return (privaPassword.Trim)
        End Get
        Set(ByVal Value As String)
            ' Only two characters are kept. The value is written only in the second branch of
            ' Insert and Update_.
            privaPassword = Mid(Value, 1, 2)
        End Set
    End Property

    Public Property TablaPassword() As Integer
        Get
            Return (privaTablaPassword)
        End Get
        Set(ByVal Value As Integer)
            privaTablaPassword = Value
        End Set
    End Property
    Public Property Longitud() As Integer
        Get
            Return (privaLongitud)
        End Get
        Set(ByVal Value As Integer)
            ' Not bounded. The first branch of Insert writes it, and so do both segments of the
            ' first branch of Update_.
            privaLongitud = Value
        End Set
    End Property
    Public Property Validacion() As String
        Get
            Return (privaValidacion.Trim)
        End Get
        Set(ByVal Value As String)
            ' Used only in the third branch of Insert and Update_.
            privaValidacion = Value
        End Set
    End Property

    Public Property ID_Datos() As Integer
        Get
            Return (privaID_Datos)
        End Get
        Set(ByVal Value As Integer)
            ' Update_ writes this value into each branch's SQL. Insert never reads it.
            privaID_Datos = Value
        End Set
    End Property

    Public Property NombreColumna() As String
        Get
            Return (privaNombreColumna.Trim)
        End Get
        Set(ByVal Value As String)
            privaNombreColumna = Mid(Value, 1, 50)
        End Set
    End Property
    Public Property WebService() As String
        Get
            Return (privaWebService.Trim)
        End Get
        Set(ByVal Value As String)
            ' Stored untrimmed. Update_ trims it on read with WebService.Trim.
            privaWebService = Value
        End Set
    End Property

    Public Property Duplicado() As String
        Get
            Return (privaDuplicado.Trim)
        End Get
        Set(ByVal Value As String)
            privaDuplicado = Value
        End Set
    End Property
    Public Property Multiple() As String
        Get
            Return (privaMultiple.Trim)
        End Get
        Set(ByVal Value As String)
            privaMultiple = Value
        End Set
    End Property

    '-------  ECC -------------
    Public Property Formula() As String
        Get
            ' Written only in the third branch, together with Letra and OrdenCalculo.
            Return (privaFormula.Trim)
        End Get
        Set(ByVal Value As String)
            privaFormula = Value
        End Set
    End Property
    Public Property Letra() As String
        Get
            Return (privaLetra.Trim)
        End Get
        Set(ByVal Value As String)
            privaLetra = Value
        End Set
    End Property
    Public Property OrdenCalculo() As Integer
        Get
            Return (privaOrdenCalculo)
        End Get
        Set(ByVal Value As Integer)
            privaOrdenCalculo = Value
        End Set
    End Property
    '-------- FIn ECC --------

    Public Property SoloLectura() As String
        Get
            Return (privaSoloLectura.Trim)
        End Get
        Set(ByVal Value As String)
            privaSoloLectura = Value
        End Set
    End Property

    Public Property Multilinea() As Boolean
        Get
            Return (privaMultilinea)
        End Get
        Set(ByVal Value As Boolean)
            privaMultilinea = Value
        End Set
    End Property

    Public Property Relacional() As String
        Get
            Return (privaRelacional.Trim)
        End Get
        Set(ByVal Value As String)
            privaRelacional = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return (privaNombre.Trim)
        End Get
        Set(ByVal Value As String)
            ' Insert checks the trimmed form against ModFunciones.isReservedName, and it also
            ' writes the untrimmed field later in the same statement.
            privaNombre = Mid(Value, 1, 50)
        End Set
    End Property

    Public Property Documentacion() As String
        Get
            Return (privaDocumentacion.Trim)
        End Get
        Set(ByVal Value As String)
            ' Allows up to 200 characters, a higher limit than the other truncated text settings.
            privaDocumentacion = Mid(Value, 1, 200)
        End Set
    End Property

    Public Property ValidacionEspecial() As String
        Get
            Return (privaValidacionEspecial.Trim)
        End Get
        Set(ByVal Value As String)
            privaValidacionEspecial = Value
        End Set
    End Property

    Public Property FuncionEspecial() As String
        Get
            Return (privaFuncionEspecial.Trim)
        End Get
        Set(ByVal Value As String)
            privaFuncionEspecial = Value
        End Set
    End Property

    Public Property FuncionAutomatica() As String
        Get
            Return (privaFuncionAutomatica.Trim)
        End Get
        Set(ByVal Value As String)
            privaFuncionAutomatica = Value
        End Set
    End Property

    Public Property LinkToBook() As Integer
        Get
            Return (privaLinkToBook)
        End Get
        Set(ByVal Value As Integer)
            privaLinkToBook = Value
        End Set
    End Property
    Public Property UseColor() As Boolean
        Get
            Return (privaUseColor)
        End Get
        Set(ByVal Value As Boolean)
            ' Written as 1 or 0 in the third branch of Insert and Update_.
            privaUseColor = Value
        End Set
    End Property

    Public Property LinkaVista() As Integer
        Get
            Return (privaLinkaVista)
        End Get
        Set(ByVal Value As Integer)
            privaLinkaVista = Value
        End Set
    End Property

    Public Property DefValue() As String
        Get
            Return (privaDefValue.Trim)
        End Get
        Set(ByVal Value As String)
            ' Trimmed on read. Update_ trims it again before escaping it in two of its branches.
            privaDefValue = Value
        End Set
    End Property

    Public Property HourType() As Boolean     '#MA009
        Get
            Return (privaHourType)
        End Get
        Set(ByVal Value As Boolean)
            ' Written as 1 or 0 in the first branch of Insert and Update_.
            privaHourType = Value
        End Set
    End Property

    ''' <summary>
    ''' The designer attributes show this property under the Design category with its description.
    ''' </summary>
    <System.ComponentModel.Description("Indicates the page number that contains the control."), _
                   System.ComponentModel.Category("Design")> _
   Public Property PAGEINDEX() As Integer
        Get
            Return (privaPageIndex)
        End Get
        Set(ByVal Value As Integer)
            privaPageIndex = Value
        End Set
    End Property


    Public Property FieldIsEmail() As Integer
        Get
            Return (modelIsEmail)
        End Get
        Set(ByVal Value As Integer)
            modelIsEmail = Value
        End Set
    End Property

    Public Property EnvironmentVariable() As eVariable
        Get
            Return (privaVariableEntorno)
        End Get
        Set(ByVal Value As eVariable)
            privaVariableEntorno = Value
        End Set
    End Property
    'Inicio #MA022 20190805
    Public Property DisplayFormat() As String
        Get
            ' Unlike the other text getters, this one returns the value untrimmed.
            Return (privaDisplayFormat)
        End Get
        Set(ByVal Value As String)
            privaDisplayFormat = Value
        End Set
    End Property
    'Fin #MA022 20190805

    Public Property FunctionInParameters() As String
        Get
            Return (privaFunctionInParameters)
        End Get
        Set(ByVal Value As String)
            privaFunctionInParameters = Value
        End Set
    End Property

    Public Property FunctionOutParameters() As String
        Get
            Return (privaFunctionOutParameters)
        End Get
        Set(ByVal Value As String)
            privaFunctionOutParameters = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns the integer that the executed SQL returns. The result is 0 when the name is
    ''' reserved, when the type matches no branch, when the Letra check fails, or when the scalar is
    ''' null or DBNull. On an exception the message box is shown, and the function keeps its default
    ''' value of 0.
    ''' </summary>
    Public Function Insert() As Integer
        Dim strSQL As String
        Dim objResultado As Object
        Dim intResultado As Integer = 0
        Dim strTipo As String
        strSQL = String.Empty
        Try
            ' A reserved name skips every branch. The message at the end is shown, and no SQL is
            ' run.
            If Not ModFunciones.isReservedName(privaNombre.Trim) Then
                ' The trimmed upper-case type chooses the branch. A type that matches no Case
                ' leaves strSQL empty, so the execute guard below skips the database call.
                Select Case privaTipoCampo.Trim.ToUpper
                    Case "", "", "", ""
                        ' Within the first group the exact type chooses strTipo. A type that
                        ' passes none of the three tests gets "0".
                        strTipo = String.Empty
                        If privaTipoCampo.Trim.ToUpper = "" Then
                            strTipo = ""
                        ElseIf privaTipoCampo.Trim.ToUpper = "" Then
                            strTipo = ""
                        ElseIf privaTipoCampo.Trim.ToUpper = "" Then
                            strTipo = ""
                        Else
                            strTipo = "0"
                        End If
                        strSQL = "" & ModFunciones.sqlEscape(privaNombre.Trim) & "" & privaID_Plantilla & ""
                        ' Negative X or Y is stored as 0, so a control at (-5, 40) is saved at (0,
                        ' 40). Width is stored only for the types tested in the IIf; the others
                        ' get a fixed 112. HourType becomes 1 or 0, and Multilinea becomes either
                        ' a literal or "0".
                        strSQL &= "" & privaID_Plantilla & "" & ModFunciones.sqlEscape(privaDescripcion) & "" & strTipo & "" & privaConfiguracion & "" & ModFunciones.sqlEscape(privaObligatorio) & "" &
                            IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                            IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & "" & privaLongitud & "" & Me.TabIndex & "" &
                            IIf(privaTipoCampo.Trim.ToUpper = "" OrElse privaTipoCampo.Trim.ToUpper = "" OrElse privaTipoCampo.Trim.ToUpper = "", Me.Width, 112) & "" &
                            ModFunciones.sqlEscape(privaNombreColumna) & "" & ModFunciones.sqlEscape(privaCampo_Padre) & "" & "" & ModFunciones.sqlEscape(privaCampo_Filtro) & "" & ID_Plantilla & "" &
                            ModFunciones.sqlEscape(privaNombre_Campo_BNG) & "" & ModFunciones.sqlEscape(privaEs_Campo_Llave_BNG) & "" & privaTabla_BNG & "" & ModFunciones.sqlEscape(privaOculto) & "" &
                            ModFunciones.sqlEscape(privaActualizaChecka) & "" & "" & ModFunciones.sqlEscape(privaDuplicado) & "" & ModFunciones.sqlEscape(Multiple) & "" & ModFunciones.sqlEscape(SoloLectura) & "" & ModFunciones.sqlEscape(provaEsCampoBase) & "" &
                            ModFunciones.sqlEscape(privaRelacional) & "" & ModFunciones.sqlEscape(privaNombre) & "" & "" & ModFunciones.sqlEscape(privaDocumentacion) & "" &
                            ModFunciones.sqlEscape(privaValidacionEspecial) & "" & ModFunciones.sqlEscape(privaFuncionEspecial) & "" &
                            ModFunciones.sqlEscape(privaFuncionAutomatica) & "" & ModFunciones.sqlEscape(privaDefValue) & "" & IIf(privaHourType, 1, 0) & "" & privaPageIndex & "" &
                            IIf(privaMultilinea, "", "0") & "" & modelIsEmail & "" & ModFunciones.sqlEscape(CStr(privaVariableEntorno)) & "" &
                            ModFunciones.sqlEscape(privaDisplayFormat) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                            ModFunciones.sqlEscape(FunctionOutParameters) & ""
                        ' Appends the closing text to the statement built above. The second and
                        ' third branches do the same.
                        strSQL &= ""
                    Case ""
                        strSQL = "" & ModFunciones.sqlEscape(privaNombre.Trim) & "" & privaID_Plantilla & ""
                        ' This branch writes the password settings (Password, TablaPassword) and
                        ' WebService, but not Longitud, Width or Multilinea. It also reads
                        ' Obligatorio through its property.
                        strSQL &= "" & privaID_Plantilla & "" & ModFunciones.sqlEscape(privaDescripcion) & "" & privaConfiguracion & "" & ModFunciones.sqlEscape(Obligatorio) & "" &
                            IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                            IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & "" & Me.TabIndex & "" & "" &
                            ModFunciones.sqlEscape(privaNombreColumna) & "" & ModFunciones.sqlEscape(privaCampo_Padre) & "" & ModFunciones.sqlEscape(privaCampo_Filtro) & "" & privaID_Plantilla & "" &
                            ModFunciones.sqlEscape(privaNombre_Campo_BNG) & "" & ModFunciones.sqlEscape(privaEs_Campo_Llave_BNG) & "" & privaTabla_BNG & "" & ModFunciones.sqlEscape(privaPassword) & "" &
                            ModFunciones.sqlEscape(privaOculto) & "" & ModFunciones.sqlEscape(privaActualizaChecka) & "" & privaTablaPassword & "" & ModFunciones.sqlEscape(privaWebService) & "" & ModFunciones.sqlEscape(privaDuplicado) & "" &
                            ModFunciones.sqlEscape(privaSoloLectura) & "" & ModFunciones.sqlEscape(provaEsCampoBase) & "" & ModFunciones.sqlEscape(privaRelacional) & "" & "" & ModFunciones.sqlEscape(privaNombre) & "" &
                            ModFunciones.sqlEscape(privaDocumentacion) & "" & ModFunciones.sqlEscape(privaValidacionEspecial) & "" &
                            ModFunciones.sqlEscape(privaFuncionEspecial) & "" & "" & ModFunciones.sqlEscape(privaFuncionAutomatica) & "" & ModFunciones.sqlEscape(privaDefValue) & "" &
                            privaPageIndex & "" & privaVariableEntorno & "" & ModFunciones.sqlEscape(privaDisplayFormat) & "" &
                            ModFunciones.sqlEscape(FunctionInParameters) & "" & ModFunciones.sqlEscape(FunctionOutParameters) & ""
                        strSQL &= ""
                    Case ""
                        ' Letra must be non-blank after trimming, and its untrimmed first
                        ' character must be a letter. " A" fails because Chars(0) is a space,
                        ' while "A1" passes.
                        If privaLetra.Trim <> String.Empty AndAlso Char.IsLetter(privaLetra.Chars(0)) Then
                            strSQL = "" & ModFunciones.sqlEscape(privaNombre.Trim) & "" & privaID_Plantilla & ""
                            ' Adds the calculation settings (Validacion, Formula, Letra,
                            ' OrdenCalculo) and the link settings (LinkToBook, UseColor as 1 or 0,
                            ' LinkaVista). Width is always stored in this branch.
                            strSQL &= "" & privaID_Plantilla & "" & ModFunciones.sqlEscape(privaDescripcion) & "" & ModFunciones.sqlEscape(Obligatorio) & "" & privaConfiguracion & "" &
                                IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                                IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & Me.TabIndex & "" & Me.Width & "" &
                                ModFunciones.sqlEscape(privaNombreColumna) & "" & ModFunciones.sqlEscape(privaValidacion) & "" & ModFunciones.sqlEscape(privaCampo_Padre) & "" &
                                ModFunciones.sqlEscape(privaCampo_Filtro) & "" & privaID_Plantilla & "" & ModFunciones.sqlEscape(privaNombre_Campo_BNG) & "" &
                                ModFunciones.sqlEscape(privaEs_Campo_Llave_BNG) & "" & privaTabla_BNG & "" & ModFunciones.sqlEscape(privaOculto) & "" & ModFunciones.sqlEscape(privaActualizaChecka) & "" &
                                ModFunciones.sqlEscape(privaFormula) & "" & "" & ModFunciones.sqlEscape(privaLetra) & "" & privaOrdenCalculo & "" & ModFunciones.sqlEscape(privaDuplicado) & "" &
                                ModFunciones.sqlEscape(privaSoloLectura) & "" & ModFunciones.sqlEscape(provaEsCampoBase) & "" & ModFunciones.sqlEscape(privaRelacional) & "" & ModFunciones.sqlEscape(privaNombre) & "" & "" &
                                ModFunciones.sqlEscape(privaDocumentacion) & "" & ModFunciones.sqlEscape(privaValidacionEspecial) & "" &
                                ModFunciones.sqlEscape(privaFuncionEspecial) & "" & ModFunciones.sqlEscape(privaFuncionAutomatica) & "" & LinkToBook & "" & If(UseColor, 1, 0) & "" &
                                privaLinkaVista & "" & ModFunciones.sqlEscape(privaDefValue) & "" & privaPageIndex & "" & privaVariableEntorno & "" &
                                ModFunciones.sqlEscape(privaDisplayFormat) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                                ModFunciones.sqlEscape(FunctionOutParameters) & ""
                            strSQL &= ""
                        Else
                            ' Shows the description in a message. strSQL stays empty, so nothing
                            ' is executed and Insert returns 0.
                            MessageBox.Show("" & privaDescripcion & "", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                End Select
                ' Runs the database call only when one of the branches produced text.
                If strSQL.Trim <> String.Empty Then
                    ' ExecuteScalar runs the statement and returns the first column of the first
                    ' row. That value is taken as the result.
                    objResultado = SqlHelper.ExecuteScalar(strSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
                    ' A null or DBNull result leaves intResultado at 0. Any other value goes
                    ' through CInt, and a conversion failure falls into the Catch.
                    If objResultado IsNot Nothing AndAlso Not IsDBNull(objResultado) Then
                        intResultado = CInt(objResultado)
                    End If
                End If
            Else
                ' Reports the rejected reserved name using the description as the format argument.
                MessageBox.Show(String.Format("", privaDescripcion), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Insert = intResultado
        Catch ex As Exception
            ' Uses the name of the failing method and the exception message in the error box.
            MessageBox.Show(String.Format("", ex.TargetSite.Name, ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Saves the current settings of an existing field and returns the executed SQL's scalar as an
    ''' integer. Unlike Insert, it neither checks for reserved names nor validates Letra, and it
    ''' returns 0 when the type matches no branch or an exception occurs.
    ''' </summary>
    Public Function Update_() As Integer
        Dim strSQL As String
        Dim intResultado As Integer = 0
        strSQL = String.Empty
        Try
            ' The branches follow the same type groups as Insert. A type outside them leaves
            ' strSQL empty.
            Select Case privaTipoCampo.Trim.ToUpper
                Case "", "", "", ""
                    ' The first segment writes the clamped position, size, tab order and all
                    ' settings, and it ends with ID_Datos. It reads the private description but
                    ' the trimmed property values for most other settings.
                    strSQL = "" & ModFunciones.sqlEscape(privaDescripcion) & "" &
                        IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                        IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & Longitud & "" & ModFunciones.sqlEscape(Obligatorio) & "" & Configuracion & "" &
                        Me.TabIndex & "" & Me.Width & "" & ModFunciones.sqlEscape(Campo_Padre) & "" & ModFunciones.sqlEscape(Campo_Filtro) & "" &
                        ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" & ModFunciones.sqlEscape(Oculto) & "" & "" &
                        ModFunciones.sqlEscape(privaActualizaChecka) & "" & "" & ModFunciones.sqlEscape(SoloLectura) & "" & ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(Multiple) & "" & ModFunciones.sqlEscape(esCampoBase) & "" & ModFunciones.sqlEscape(Relacional) & "" &
                        ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" & ModFunciones.sqlEscape(DefValue.Trim) & "" &
                        IIf(privaHourType, 1, 0) & "" & privaPageIndex & "" & IIf(privaMultilinea, "", "0") & "" & modelIsEmail & "" &
                        privaVariableEntorno & "" & ModFunciones.sqlEscape(privaDisplayFormat) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                        ModFunciones.sqlEscape(FunctionOutParameters) & "" & ID_Datos & "" & ""
                    ' A second segment is appended. It repeats the editable settings without
                    ' position or tab order and adds the trimmed name next to ID_Datos.
                    strSQL &= "" & ModFunciones.sqlEscape(privaDescripcion) & "" & Longitud & "" & Configuracion & "" &
                        ModFunciones.sqlEscape(Campo_Padre) & "" & ModFunciones.sqlEscape(Campo_Filtro) & "" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" &
                        ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" & ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(Multiple) & "" & ModFunciones.sqlEscape(Relacional) & "" &
                        ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" &
                        IIf(privaHourType, 1, 0) & "" & IIf(privaMultilinea, "", "0") & "" & modelIsEmail & "" &
                        ModFunciones.sqlEscape(FunctionInParameters) & "" & "" & ModFunciones.sqlEscape(FunctionOutParameters) & "" & "" &
                        ModFunciones.sqlEscape(privaNombre.Trim) & "" & ID_Datos & "" & ""
                Case ""
                    ' The password branch writes Password, TablaPassword and the trimmed
                    ' WebService. Like Insert's second branch, it writes no width or length.
                    strSQL = "" & ModFunciones.sqlEscape(Descripcion) & "" &
                        IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                        IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & ModFunciones.sqlEscape(Obligatorio) & "" & Configuracion & "" & Me.TabIndex & "" &
                        ModFunciones.sqlEscape(Campo_Padre) & "" & ModFunciones.sqlEscape(Campo_Filtro) & "" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" &
                        ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" & ModFunciones.sqlEscape(Oculto) & "" & "" & ModFunciones.sqlEscape(privaActualizaChecka) & "" & "" & ModFunciones.sqlEscape(SoloLectura) & "" &
                        ModFunciones.sqlEscape(Password) & "" & TablaPassword & "" & ModFunciones.sqlEscape(WebService.Trim) & "" & ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(esCampoBase) & "" & ModFunciones.sqlEscape(Relacional) & "" &
                        ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(DefValue) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" & privaPageIndex & "" &
                        privaVariableEntorno & "" & ModFunciones.sqlEscape(privaDisplayFormat) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                        ModFunciones.sqlEscape(FunctionOutParameters) & "" & ID_Datos & "" & ""
                    ' The second segment repeats the password and web service values, then the
                    ' trimmed name and ID_Datos.
                    strSQL = strSQL & "" & ModFunciones.sqlEscape(Descripcion) & "" & Configuracion & "" & ModFunciones.sqlEscape(Campo_Padre) & "" &
                        ModFunciones.sqlEscape(Campo_Filtro) & "" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" &
                        ModFunciones.sqlEscape(Password) & "" & TablaPassword & "" & ModFunciones.sqlEscape(WebService.Trim) & "" & ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(Relacional) & "" &
                        ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                        ModFunciones.sqlEscape(FunctionOutParameters) & "" & ModFunciones.sqlEscape(privaNombre.Trim) & "" & ID_Datos & ""
                Case ""
                    ' The calculation branch writes Validacion, Formula, OrdenCalculo, the link
                    ' settings and Me.Width, with ID_Datos last.
                    strSQL = "" & ModFunciones.sqlEscape(Descripcion) & "" &
                        IIf(Me.Location.X < 0, 0, Me.Location.X) & "" &
                        IIf(Me.Location.Y < 0, 0, Me.Location.Y) & "" & ModFunciones.sqlEscape(Obligatorio) & "" & Configuracion & "" & Me.TabIndex & "" &
                        ModFunciones.sqlEscape(Validacion) & "" & ModFunciones.sqlEscape(Campo_Padre) & "" & ModFunciones.sqlEscape(Campo_Filtro) & "" &
                        ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" & ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" & ModFunciones.sqlEscape(Oculto) & "" & "" &
                        ModFunciones.sqlEscape(privaActualizaChecka) & "" & "" & ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(SoloLectura) & "" & ModFunciones.sqlEscape(Formula) & "" & OrdenCalculo & "" &
                        ModFunciones.sqlEscape(esCampoBase) & "" & ModFunciones.sqlEscape(Relacional) & "" & ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" & LinkToBook & "" & If(UseColor, 1, 0) & "" &
                        LinkaVista & "" & ModFunciones.sqlEscape(DefValue.Trim) & "" & privaPageIndex & "" & privaVariableEntorno & "" &
                        ModFunciones.sqlEscape(privaDisplayFormat) & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" &
                        ModFunciones.sqlEscape(FunctionOutParameters) & "" & Me.Width & "" & ID_Datos & "" & ""
                    ' The second segment repeats the calculation and link values, writes UseColor
                    ' as CStr of 1 or 0, and ends with the width, the trimmed name and ID_Datos.
                    strSQL = strSQL & "" & ModFunciones.sqlEscape(Descripcion) & "" & Configuracion & "" & ModFunciones.sqlEscape(Validacion) & "" &
                        ModFunciones.sqlEscape(Campo_Padre) & "" & ModFunciones.sqlEscape(Campo_Filtro) & "" & ModFunciones.sqlEscape(Nombre_Campo_BNG) & "" &
                        ModFunciones.sqlEscape(Es_Campo_Llave_BNG) & "" & Tabla_BNG & "" & ModFunciones.sqlEscape(Formula) & "" & OrdenCalculo & "" & ModFunciones.sqlEscape(Relacional) & "" &
                        ModFunciones.sqlEscape(Duplicado) & "" & ModFunciones.sqlEscape(Documentacion) & "" & ModFunciones.sqlEscape(ValidacionEspecial) & "" &
                        ModFunciones.sqlEscape(FuncionEspecial) & "" & ModFunciones.sqlEscape(FuncionAutomatica) & "" & LinkToBook & "" & CStr(If(UseColor, 1, 0)) & "" &
                        LinkaVista & "" & ModFunciones.sqlEscape(FunctionInParameters) & "" & ModFunciones.sqlEscape(FunctionOutParameters) & "" &
                        Me.Width & "" & ModFunciones.sqlEscape(privaNombre.Trim) & "" & ID_Datos & ""
            End Select
            ' Skips execution when no branch produced SQL, so the function returns 0.
            If strSQL.Trim <> String.Empty Then
                ' CInt converts Nothing to 0. A DBNull result raises a cast error instead, which
                ' is handled by the Catch and also leaves the return value at 0.
                intResultado = CInt(SqlHelper.ExecuteScalar(strSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK))
            End If
            Update_ = intResultado
        Catch ex As Exception
            ' Shows only the formatted exception message, with no caption or icon, unlike Insert's
            ' error box.
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Function

End Class
End Namespace
