' Defines a template field that can be read from and written to three stores: a general store for
' TXT, DTT, LNK and BLN fields (CLS_DOC_GRL01), a numeric store for NMR fields (CLS_Doc_Num03) and
' an entity store for INT fields (CLS_DOC_CVE02). The FieldType code decides which store
' LoadField, GetFieldObject, Save and Delete work with. LoadField maps a store record into the
' properties, and GetFieldObject maps the properties back. Save first checks the properties with
' InsertField, then inserts when Id is 0 and updates otherwise. dataIsValid checks one entered
' value against the field's flags, a cached help entry and, for numeric fields without help, the
' Validation rule text that ValidateData parses. Shared helpers build unsaved fields from
' DataTable rows or columns, give numeric fields letter codes, search all three stores by example
' and list a template's fields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions


Namespace eBook.BusinessLayer


''' <summary>
''' Campos del expediente de Minetra
''' </summary>
''' <remarks></remarks>
Partial Public Class CLS_Template_Fields
    ''' <summary>
    ''' Holds the help entry fetched by Help. Both Help overloads and both dataIsValid overloads
    ''' read and write it. It stays Nothing until Help finds an entry whose Id is above 0. Once it
    ''' is set, Help returns it without looking at HelpId or the connection string again.
    ''' </summary>
    Private helpInfo As eBook.EntityObjects.CLS_TabEstInfo

#Region " Constructor "
    ''' <summary>
    ''' Leaves every property at its declared default: Length 50, Width 112, ActualizaChecka True,
    ''' SectionType Char.MinValue and strings empty. FunctionInParameters and FunctionOutParameters
    ''' have no initializer and stay Nothing. FindBy compares a query object against one of these
    ''' fresh instances to learn which properties a caller has set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Loads the field by type code and id through the string overload of LoadField. Several inputs
    ''' raise no exception here: an unknown type, an id of 0 or below, or a record that is not
    ''' found. In those cases the object keeps its defaults, so a caller can test whether Id is
    ''' above 0 to learn whether anything loaded.
    ''' </summary>
    Public Sub New(ByVal FieldType As String, ByVal FieldId As Integer)
        Me.LoadField(FieldType, FieldId)
    End Sub

    ''' <summary>
    ''' Copies a general-store record through the matching LoadField. A Nothing argument leaves
    ''' every default in place.
    ''' </summary>
    Public Sub New(ByVal TextoFecha As DataLayer.CLS_DOC_GRL01)
        Me.LoadField(TextoFecha)
    End Sub

    ''' <summary>
    ''' Copies an INT entity through the matching LoadField, which sets Length to 50 whatever the
    ''' entity holds.
    ''' </summary>
    Public Sub New(ByVal Clave As eBook.EntityObjects.CLS_TemplateFieldInfo)
        Me.LoadField(Clave)
    End Sub

    ''' <summary>
    ''' Copies a numeric-store record through the matching LoadField, which sets FieldType to NMR
    ''' instead of reading it from the record.
    ''' </summary>
    Public Sub New(ByVal Numero As DataLayer.CLS_Doc_Num03)
        Me.LoadField(Numero)
    End Sub
#End Region


#Region " Properties "

    ''' <summary>
    ''' Identificador del expediente
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Id() As Integer
    ''' <summary>
    ''' Nombre del campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Description() As String = String.Empty
    ''' <summary>
    ''' Tipo de seccion
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SectionType() As Char
    ''' <summary>
    ''' Si es obligatorio
    ''' </summary>
    ''' <remarks></remarks>
    Public Property isMandatory() As Boolean = False
    ''' <summary>
    ''' Id del expediente en HELP
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HelpId() As Integer
    ''' <summary>
    ''' Campo cutoff
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ParentField() As String = String.Empty
    ''' <summary>
    ''' Campo para filtrado
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FilterField() As String = String.Empty
    ''' <summary>
    ''' Id del documento de la tabla código de la cual se desplega el valor para el campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property BindingTable() As Integer
    ''' <summary>
    ''' Campo de la tabla código que muestra la descripción relacionada con el campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property BindingField() As String = String.Empty
    ''' <summary>
    ''' Si el campo es llave
    ''' </summary>
    ''' <remarks></remarks>
    Public Property isKeyField() As Boolean = False
    ''' <summary>
    ''' Identificador de la plantilla
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TemplateId() As Integer

    ''' <summary>
    ''' Backing field for FieldType. The setter stores it trimmed and in upper case, so the Select
    ''' Case blocks in LoadField, Save, GetFieldObject and Delete can compare it directly with
    ''' literal codes such as NMR.
    ''' </summary>
    Private m_FieldType As String = String.Empty
    ''' <summary>
    ''' Tipo de campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FieldType() As String
        Get
            Return m_FieldType.Trim.ToUpper
        End Get
        Set(ByVal value As String)
            ' Normalises on write, so " nmr " is stored as "NMR". The value must not be Nothing
            ' because Trim is called on it. A Nothing coming from a store record raises
            ' NullReferenceException, and the calling LoadField wraps it in its own exception.
            m_FieldType = value.Trim.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Si se oculta el campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Hide() As Boolean = False
    ''' <summary>
    ''' Indica si la fecha de actualización de checa se debe de llenar
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualizaChecka() As Boolean = True
    ''' <summary>
    ''' Si el campo es tipo password
    ''' </summary>
    ''' <remarks></remarks>
    Public Property isPassword() As Boolean
    ''' <summary>
    ''' Id de la tabla donde se extrae el password
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PasswordTable() As Integer

    ''' <summary>
    ''' Stored as a Short but exposed as an Integer. The default of 50 is also the value that the
    ''' INT and NMR loaders and the shared builders give non-text fields.
    ''' </summary>
    Private m_Length As Short = 50
    ''' <summary>
    ''' Longitud del campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Length() As Integer
        Get
            Return m_Length
        End Get
        Set(ByVal value As Integer)
            ' CShort checks the range. A value such as 40000 lies outside -32768 to 32767 and
            ' throws OverflowException. A value of -1, which DataColumn.MaxLength uses when no
            ' limit is set, is kept unchanged.
            m_Length = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' Función para validar entradas de datos
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Validation() As String = String.Empty
    ''' <summary>
    ''' Indice del campo en el tab order
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TabIndex() As Integer
    ''' <summary>
    ''' Campo que servira para realizar los calculos automáticos
    ''' </summary>
    ''' <remarks></remarks>
    Public Property BaseField() As Integer
    ''' <summary>
    ''' Url de un webservice
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WebService() As String = String.Empty
    ''' <summary>
    ''' Define si el valor desplegado en el control debe de ser unico
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Unique() As Boolean = False
    ''' <summary>
    ''' Define si es un campo padre
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Multiple() As Boolean = False
    ''' <summary>
    ''' Formula que se usara para hacer la operación
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Formula() As String = String.Empty
    ''' <summary>
    ''' Letra asignada al campo dentro de la plantilla
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Letter() As String = String.Empty
    ''' <summary>
    ''' Orden de calculo del campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CalculationOrder() As Integer
    ''' <summary>
    ''' Si es de solo lectura
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Read_Only() As Boolean = False
    ''' <summary>
    ''' Si es definitivo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Definitive() As Boolean = False
    ''' <summary>
    ''' Nombre del campo en la base
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FieldName() As String = String.Empty
    ''' <summary>
    ''' Tooltip del campo en cuestion
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Documentation() As String = String.Empty
    ''' <summary>
    ''' Validacion que se tiene que realizar
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SpecialValidation() As String = String.Empty
    ''' <summary>
    ''' Funcion especial a ejecutar sobre el campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SpecialFunction() As String = String.Empty
    ''' <summary>
    ''' Indica si la funcion es automatica o no
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AutomaticSpecialFunction() As Boolean = False
    ''' <summary>
    ''' Identificador de la vinculacion entre bloques
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LinkToBook() As Integer
    ''' <summary>
    ''' Indica si el campo se debe de usar para el cambio de color
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseColor() As Boolean
    ''' <summary>
    ''' Identifica la Vista de Consulta en la cual se debera seleccionar el valor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property View() As Integer
    ''' <summary>
    ''' Valor por default
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultValue() As String = String.Empty
    ''' <summary>
    ''' Tipo de Hora
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HourType() As Boolean = False
    ''' <summary>
    ''' Nombre de la página en la que esta este campo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PageIndex() As Integer
    ''' <summary>
    ''' Coordenada X del campo en la hoja de datos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Coord_X() As Integer
    ''' <summary>
    ''' Coordenada Y del campo en la hoja de datos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Coord_Y() As Integer

    ''' <summary>
    ''' Backing field for Width. It is a Short like m_Length, and its default is 112.
    ''' </summary>
    Private m_Width As Short = 112
    ''' <summary>
    ''' Ancho del campo en la hoja de datos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Width() As Integer
        Get
            Return m_Width
        End Get
        Set(ByVal value As Integer)
            ' Uses the same range rule as Length: a width outside the Short range throws
            ' OverflowException, which the LoadField handler wraps when the width comes from a
            ' record.
            m_Width = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' Indica si el campo tiene o no Total
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property isTotalizable() As Boolean
    ''' <summary>
    ''' Facilita la captura de textos largos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MultiLine() As Boolean
    ''' <summary>
    ''' Define si el campo es un correo electronico valido
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsEmail() As Boolean
    ''' <summary>
    ''' Indica si el campo acepta variables de entorno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EnvironmentVariable() As Global.LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable
    ''' <summary>
    ''' Formato de datos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DisplayFormat() As String = String.Empty
    ''' <summary>
    ''' Parametros de entrada de la funcion automatica
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FunctionInParameters() As String
    ''' <summary>
    ''' Parametros de salida de la funcion automática
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FunctionOutParameters() As String


#End Region

#Region " Methods "
    ''' <summary>
    ''' Carga la información del campo
    ''' </summary>
    ''' <param name="sourceType">Tipo de Campo</param>
    ''' <param name="fieldId">Identificador del Campo</param>
    ''' <remarks></remarks>
    Private Sub LoadField(ByVal sourceType As String, ByVal fieldId As Integer)
        ' Every failure is re-thrown as a new Exception whose message is ERR_CTR03 formatted with
        ' the inner message. This includes a failure the nested LoadField has already wrapped, so
        ' such a message is formatted twice. The original exception type and stack trace are not
        ' kept, because no inner exception is passed.
        Try
            ' Rejects a Nothing or blank type and any id of 0 or below before calling the data
            ' layer. These cases only print MSG_DATA_NOT_VALID and leave the properties unchanged.
            If Not sourceType Is Nothing AndAlso Not sourceType.Trim = String.Empty AndAlso fieldId > 0 Then
                Dim FieldType As String = sourceType.Trim.ToUpper
                ' A code other than INT, TXT, DTT, LNK, BLN or NMR matches no case, so nothing
                ' loads and no message is written.
                Select Case FieldType
                    ' INT records come from CLS_DOC_CVE02 as an entity object. An entry whose Id
                    ' is not above 0 is skipped without the MSG_FIELD_NOT_EXISTS message that the
                    ' other branches print.
                    Case "INT" 'ALF
                        Dim item As New eBook.DataLayer.CLS_DOC_CVE02
                        Dim TextoAlf As eBook.EntityObjects.CLS_TemplateFieldInfo = item.GetEntityObject(fieldId)

                        If TextoAlf.Id > 0 Then
                            Me.LoadField(TextoAlf)
                        End If
                    ' The four general codes share one store. The record constructor loads by id,
                    ' and an Id_Dato01 above 0 marks a hit. The FieldType the object ends up with
                    ' is decoded from the record's F_Obs and not taken from sourceType, so a
                    ' request for TXT can yield a DTT field.
                    Case "TXT", "DTT", "LNK", "BLN" 'GRL
                        Dim TextoFecha As New eBook.DataLayer.CLS_DOC_GRL01(fieldId)
                        If TextoFecha.Id_Dato01 > 0 Then
                            Me.LoadField(TextoFecha)
                        Else
                            Console.WriteLine(My.Resources.Resources.MSG_FIELD_NOT_EXISTS)
                        End If
                    ' Numeric fields load from CLS_Doc_Num03 by id, and an Id_Num above 0 marks a
                    ' hit.
                    Case "NMR"
                        Dim Numero As New eBook.DataLayer.CLS_Doc_Num03(fieldId)
                        If Numero.Id_Num > 0 Then
                            Me.LoadField(Numero)
                        Else
                            Console.WriteLine(My.Resources.Resources.MSG_FIELD_NOT_EXISTS)
                        End If
                End Select
            Else
                Console.WriteLine(My.Resources.Resources.MSG_DATA_NOT_VALID)
            End If

        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CTR03, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Sub

    ''' <summary>
    ''' Carga la información del campo
    ''' </summary>
    ''' <param name="source">Objeto con los valores capturados en la base de datos</param>
    ''' <remarks></remarks>
    Private Sub LoadField(ByVal source As eBOOK.DataLayer.CLS_DOC_GRL01)
        Try
            ' A Nothing source is skipped without a message, and the current property values stay
            ' as they are.
            If Not source Is Nothing Then
                ' This overload does not assign isPassword, PasswordTable, WebService, Letter,
                ' Formula, CalculationOrder, Validation, View, LinkToBook, UseColor or
                ' isTotalizable. Those properties keep whatever values the instance already had.
                With source
                    ' Flag columns use two conventions. FuncionAutomatica, Oculto,
                    ' ActualizaChecka, Llave and SoloLectura hold SI or NO and are compared after
                    ' trimming and ignoring case. Rel_Def, O_Dato, Multiple and Unico are compared
                    ' with an exact Y. GetFieldObject writes the same conventions back, so the
                    ' flags survive a save and reload.
                    Me.AutomaticSpecialFunction = IIf(.FuncionAutomatica.Trim.ToUpper = "SI", True, False)
                    ' CmpBase holds one character, because GetFieldObject stores only the first
                    ' character of BaseField's text. Only a digit above zero is taken: '7' gives
                    ' BaseField 7, while '0' or '-' (from a negative BaseField) leaves BaseField
                    ' unchanged. A BaseField of 12 was written as '1' and reads back as 1.
                    If Not CStr(.CmpBase) = String.Empty AndAlso IsNumeric(.CmpBase) Then
                        Dim c_base_str As Char = .CmpBase
                        If CInt(c_base_str.ToString) > 0 Then
                            c_base_str = .CmpBase
                            Me.BaseField = CInt(c_base_str.ToString)
                        End If
                    End If
                    Me.BindingField = .Cmp_Binding
                    Me.BindingTable = .Tab_Bng
                    Me.DefaultValue = CStr(.DefValue)
                    Me.Definitive = IIf(.Rel_Def = "Y", True, False)
                    Me.Description = .Dato_Gen
                    Me.Documentation = .Documentacion
                    Me.FieldName = .Nombre

                    ' F_Obs encodes the sub-type: '1' gives DTT, '2' gives LNK and '3' gives BLN.
                    ' Any other character gives TXT, including the '0' that GetFieldObject writes
                    ' for TXT.
                    Select Case .F_Obs
                        Case "1"c
                            Me.FieldType = "DTT"
                        Case "2"c
                            Me.FieldType = "LNK"
                        Case "3"c
                            Me.FieldType = "BLN"
                        Case Else
                            Me.FieldType = "TXT"
                    End Select

                    Me.FilterField = .Cmp_Filtro
                    Me.HelpId = .C_Dato
                    Me.Hide = IIf(.Oculto.Trim.ToUpper = "SI", True, False)
                    Me.ActualizaChecka = IIf(.ActualizaChecka.Trim.ToUpper = "SI", True, False)
                    Me.Id = .Id_Dato01
                    Me.isKeyField = IIf(.Llave.Trim.ToUpper = "SI", True, False)
                    Me.isMandatory = IIf(.O_Dato = "Y", True, False)
                    Me.HourType = .HourType
                    ' Only this loader takes Length from the record's Longitud; the INT and NMR
                    ' loaders set it to 50. A Longitud outside the Short range throws in the
                    ' Length setter.
                    Me.Length = .Longitud
                    Me.PageIndex = .Page_Index
                    Me.ParentField = .Cmp_Padre
                    Me.Multiple = IIf(.Multiple = "Y", True, False)
                    Me.Read_Only = IIf(.SoloLectura.Trim.ToUpper = "SI", True, False)
                    Me.SectionType = .Tipo_Sec
                    Me.SpecialFunction = .FuncionEsp
                    Me.SpecialValidation = .ValidacionEsp
                    Me.TabIndex = .Idx_Tab
                    Me.TemplateId = .Cve_Doc
                    Me.Unique = IIf(.Unico = "Y", True, False)
                    Me.Coord_X = .Coord_X
                    Me.Coord_Y = .Coord_Y
                    Me.Width = .Width
                    Me.MultiLine = .Multilinea
                    ' Field_is_Email is numeric, and only the value 1 makes the field an e-mail
                    ' field. GetFieldObject writes 1 or 0.
                    Me.IsEmail = IIf(.Field_is_Email = 1, True, False)
                    ' The stored number is cast to the enum as it is. A number with no matching
                    ' member is kept as an unnamed enum value and is not rejected.
                    Me.EnvironmentVariable = CType(.EnvironmentVariable, Global.LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                    Me.DisplayFormat = .DisplayFormat
                    Me.FunctionInParameters = .FunctionInParameters
                    Me.FunctionOutParameters = .FunctionOutParameters
                End With
            End If

        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CTR03, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Sub

    ''' <summary>
    ''' Carga la información del campo
    ''' </summary>
    ''' <param name="source">Objeto con los valores capturados en la base de datos</param>
    ''' <remarks></remarks>
    Private Sub LoadField(ByVal source As eBook.EntityObjects.CLS_TemplateFieldInfo)
        Try
            ' Copies the entity's typed values one to one, so there are no text flags to decode.
            ' This overload does not assign ActualizaChecka, Multiple, MultiLine, IsEmail,
            ' HourType, Letter, Formula, CalculationOrder or Validation.
            If Not source Is Nothing Then
                With source
                    Me.AutomaticSpecialFunction = .AutomaticSpecialFunction
                    Me.BaseField = .BaseField
                    Me.BindingField = .BindingField
                    Me.BindingTable = .BindingTable
                    Me.DefaultValue = .DefaultValue
                    Me.Definitive = .Definitive
                    Me.Description = .Description
                    Me.Documentation = .Documentation
                    Me.FieldName = .FieldName
                    ' GetFieldObject writes INT into the entity's FieldType, so a field saved
                    ' through Save comes back here as INT after passing through the normalising
                    ' setter.
                    Me.FieldType = .FieldType
                    Me.FilterField = .FilterField
                    Me.HelpId = .HelpId
                    Me.Hide = .Hide
                    Me.Id = .Id
                    Me.isKeyField = .IsKeyField
                    Me.isMandatory = .IsMandatory
                    Me.isPassword = .IsPassword
                    ' Length is not read from the entity; it is set to 50 for every field loaded
                    ' from this store.
                    Me.Length = 50
                    Me.PageIndex = .PageIndex
                    Me.ParentField = .ParentField
                    Me.PasswordTable = .PasswordTable
                    Me.Read_Only = .ReadOnly
                    Me.SectionType = .SectionType
                    Me.SpecialFunction = .SpecialFunction
                    Me.SpecialValidation = .SpecialValidation
                    Me.TabIndex = .TabIndex
                    Me.TemplateId = .TemplateId
                    Me.Unique = .Unique
                    Me.WebService = .WebService
                    Me.Coord_X = .Coord_X
                    Me.Coord_Y = .Coord_Y
                    Me.Width = .Width
                    Me.EnvironmentVariable = .EnvironmentVariable
                    Me.DisplayFormat = .DisplayFormat
                    Me.FunctionInParameters = .FunctionInParameters
                    Me.FunctionOutParameters = .FunctionOutParameters
                End With
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CTR03, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Sub

    ''' <summary>
    ''' Carga la información del campo
    ''' </summary>
    ''' <param name="source">Objeto con los valores capturados en la base de datos</param>
    ''' <remarks></remarks>
    Private Sub LoadField(ByVal source As eBOOK.DataLayer.CLS_Doc_Num03)
        Try
            If Not source Is Nothing Then
                With source
                    ' Decodes the columns this record shares with the general store in the same
                    ' way: SI/NO and Y flags and the single-character CmpBase. FieldType is set to
                    ' NMR instead of being decoded from F_Obs.
                    Me.AutomaticSpecialFunction = IIf(.FuncionAutomatica.Trim.ToUpper = "SI", True, False)
                    If Not CStr(.CmpBase) = String.Empty AndAlso IsNumeric(.CmpBase) Then
                        Dim c_base_str As Char = .CmpBase
                        If CInt(c_base_str.ToString) > 0 Then
                            c_base_str = .CmpBase
                            Me.BaseField = CInt(c_base_str.ToString)
                        End If
                    End If
                    Me.BindingField = .Cmp_Binding
                    Me.BindingTable = .Tab_Bng
                    Me.DefaultValue = CStr(.DefValue)
                    Me.Definitive = IIf(.Rel_Def = "Y", True, False)
                    Me.Description = .Dato_Num
                    Me.Documentation = .Documentacion
                    Me.FieldName = .Nombre
                    Me.FieldType = "NMR"
                    Me.FilterField = .Cmp_Filtro
                    Me.HelpId = .C_Num
                    Me.Hide = IIf(.Oculto.Trim.ToUpper = "SI", True, False)
                    Me.Id = .Id_Num
                    Me.isKeyField = IIf(.Llave.Trim.ToUpper = "SI", True, False)
                    Me.isMandatory = IIf(.O_Num = "Y", True, False)
                    ' Only this loader assigns the calculation data: CalculationOrder, Formula,
                    ' Letter, LinkToBook, UseColor, Validation (the rule text that ValidateData
                    ' parses), View and isTotalizable.
                    Me.CalculationOrder = .OrdenCalculo
                    Me.Formula = .Formula
                    ' Length is not read from the record; numeric fields always load with 50.
                    Me.Length = 50
                    Me.PageIndex = .Page_Index
                    Me.ParentField = .Cmp_Padre
                    Me.Letter = .Letra
                    Me.LinkToBook = .LinkBook
                    Me.UseColor = .UseColor
                    Me.Read_Only = IIf(.SoloLectura.Trim.ToUpper = "SI", True, False)
                    Me.SectionType = .Tipo_Sec
                    Me.SpecialFunction = .FuncionEsp
                    Me.SpecialValidation = .ValidacionEsp
                    Me.TabIndex = .Idx_Tab
                    Me.TemplateId = .Cve_Doc
                    Me.Unique = (.Unico = "Y")
                    Me.Validation = .Valida
                    Me.View = .LinkVista
                    Me.Coord_X = .Coord_X
                    Me.Coord_Y = .Coord_Y
                    Me.Width = .Width
                    Me.isTotalizable = .Totalizable
                    Me.EnvironmentVariable = CType(.EnvironmentVariable, Global.LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                    Me.DisplayFormat = .DisplayFormat
                    Me.FunctionInParameters = .FunctionInParameters
                    Me.FunctionOutParameters = .FunctionOutParameters
                End With
            End If

        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CTR03, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Sub

    ''' <summary>
    ''' Regresa los datos de ayuda
    ''' </summary> 
    ''' <remarks></remarks>
    Public Function Help() As eBook.EntityObjects.CLS_TabEstInfo
        ' When nothing is cached and HelpId is positive, this queries CLS_HELP.GetHelp with the
        ' default connection. The result is cached only if its Id is above 0, so a miss is queried
        ' again on the next call. When nothing is cached and HelpId is 0 or below, it returns
        ' Nothing without a query.
        Help = Nothing
        If helpInfo Is Nothing Then
            If Me.HelpId > 0 Then
                Dim h As New CLS_HELP
                helpInfo = h.GetHelp(Me.HelpId)
                If helpInfo.Id > 0 Then
                    Return helpInfo
                Else
                    helpInfo = Nothing
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Else
            Return helpInfo
        End If
    End Function
    ''' <summary>
    ''' Regresa los datos de ayuda
    ''' </summary>
    ''' <param name="connectionString">Cadena de conexión a la Base de Datos</param>
    ''' <remarks></remarks>
    Public Function Help(ByVal connectionString As String) As eBook.EntityObjects.CLS_TabEstInfo
        ' Uses the same caching as the parameterless overload, but the query runs through the
        ' given connection string. The cache is shared with that overload, so an entry fetched
        ' through one connection is returned afterwards for any connection string.
        Help = Nothing
        If helpInfo Is Nothing Then
            If Me.HelpId > 0 Then
                Dim h As New CLS_HELP With {.ConnectionString = connectionString}
                helpInfo = h.GetHelp(Me.HelpId)
                If helpInfo.Id > 0 Then
                    Return helpInfo
                Else
                    helpInfo = Nothing
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Else
            Return helpInfo
        End If
    End Function

    ''' <summary>
    ''' Funcion para validar la informacion contenida en el campo
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function dataIsValid(ByVal Data As String) As String
        ' Returns an empty string when the value passes and a message when it does not. The checks
        ' run in this order. A blank value fails only when isMandatory is set. A non-blank value
        ' in a read-only or hidden field passes without checks. Otherwise FieldType chooses the
        ' check, and LNK, BLN and unknown codes pass unchecked. Data must not be Nothing because
        ' Trim is called on it first.
        dataIsValid = String.Empty

        If Not Data.Trim = String.Empty Then
            If Me.Read_Only Or Me.Hide Then
                dataIsValid = String.Empty
                Exit Function
            End If
            ' INT and TXT values are checked against the help list. When the field is not Unique,
            ' not Multiple and has a help entry, a value that ChkifExistsinHelp does not find
            ' returns MSG_DUPLICATE_DATA. A Unique field, or one whose HelpId yields no entry,
            ' accepts any text.
            Select Case Me.FieldType.Trim.ToUpper
                Case "INT", "TXT"
                    ' Called for its side effect: it fills helpInfo, which the next lines read
                    ' directly instead of using the return value.
                    Me.Help()
                    If Not Me.Unique Then
                        Dim cls_help As New CLS_HELP
                        If Not Me.helpInfo Is Nothing AndAlso (Not Me.Multiple AndAlso Not cls_help.ChkifExistsinHelp(Me.helpInfo, Data.Trim)) Then
                            dataIsValid = String.Format(My.Resources.Resources.MSG_DUPLICATE_DATA, Data, Me.helpInfo.Description)
                        End If
                    End If
                Case "DTT"
                    ' IsDate follows the current culture's date parsing, so the same text can pass
                    ' on one machine and fail on another.
                    If Not IsDate(Data) Then
                        dataIsValid = "El dato no es una fecha válida"
                    End If
                Case "NMR"
                    ' An NMR field with a HelpId is checked against the help list in the same way
                    ' as INT and TXT. Without a HelpId, the numeric Validation rule applies
                    ' through ValidateData.
                    If Me.HelpId > 0 Then
                        Me.helpInfo = Me.Help()
                        If Not Me.Unique Then
                            Dim cls_help As New CLS_HELP
                            If Not Me.helpInfo Is Nothing AndAlso Not Me.Multiple AndAlso Not cls_help.ChkifExistsinHelp(Me.helpInfo, Data.Trim) Then
                                dataIsValid = String.Format(My.Resources.Resources.MSG_DUPLICATE_DATA, Data, Me.helpInfo.Description)
                            End If
                        End If
                    Else
                        dataIsValid = Me.ValidateData(Data)
                    End If
            End Select
        Else
            ' A blank value is an error only for mandatory fields. The message names the field by
            ' its Description.
            If Me.isMandatory Then
                dataIsValid = String.Format(My.Resources.Resources.MSG_FIELD_IS_MANDATORY, Me.Description)
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Funcion para validar la informacion contenida en el campo
    ''' </summary>
    ''' <param name="Data">Dato proporcionado a validar</param>
    ''' <param name="connectionString">Cadena de conexión a la Base de Datos</param>
    ''' <returns>Si el campo es valido o no (String.Equal.)</returns>
    ''' <remarks></remarks>
    Public Function dataIsValid(ByVal Data As String, ByVal connectionString As String) As String
        ' Mirrors the one-argument overload, but every help lookup and every ChkifExistsinHelp
        ' call goes through the given connection string.
        dataIsValid = String.Empty

        If Not Data.Trim = String.Empty Then
            If Me.Read_Only Or Me.Hide Then
                dataIsValid = String.Empty
                Exit Function
            End If
            Select Case Me.FieldType.Trim.ToUpper
                Case "INT", "TXT"
                    Me.Help(connectionString)
                    If Not Me.Unique Then
                        ' cls_help is declared As Object in this branch, so ChkifExistsinHelp is
                        ' resolved at run time. The NMR branch uses a typed variable instead.
                        Dim cls_help As Object = New CLS_HELP With {.ConnectionString = connectionString}
                        If Not Me.helpInfo Is Nothing AndAlso (Not Me.Multiple AndAlso Not cls_help.ChkifExistsinHelp(Me.helpInfo, Data.Trim)) Then
                            dataIsValid = String.Format(My.Resources.Resources.MSG_DUPLICATE_DATA, Data, Me.helpInfo.Description)
                        End If
                    End If
                Case "DTT"
                    If Not IsDate(Data) Then
                        dataIsValid = "El dato no es una fecha válida"
                    End If
                Case "NMR"
                    If Me.HelpId > 0 Then
                        Me.helpInfo = Me.Help(connectionString)
                        If Not Me.Unique Then
                            Dim cls_help As New CLS_HELP With {.ConnectionString = connectionString}
                            If Not Me.helpInfo Is Nothing AndAlso Not Me.Multiple AndAlso Not cls_help.ChkifExistsinHelp(Me.helpInfo, Data.Trim) Then
                                dataIsValid = String.Format(My.Resources.Resources.MSG_DUPLICATE_DATA, Data, Me.helpInfo.Description)
                            End If
                        End If
                    Else
                        dataIsValid = Me.ValidateData(Data)
                    End If
            End Select
        Else
            If Me.isMandatory Then
                dataIsValid = String.Format(My.Resources.Resources.MSG_FIELD_IS_MANDATORY, Me.Description)
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Validaciones especiales del campo
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateData(ByVal value As String) As String
        ' Reads Validation as one of four rule forms, tried in this order: a '<' rule, a '>' rule,
        ' a range with '-', then a comma list. The first form whose marker appears decides the
        ' result, and the later forms are not tried. A blank value or a blank rule passes, and a
        ' non-numeric value returns CTRL_ERR_VAL_INVALID. A bound that Double.Parse cannot read
        ' raises the wrapped MSG_ERR_TEMPLATE_FIELD_FN01 exception. Parsing follows the current
        ' culture's decimal separator.
        Dim functions As Char()
        ValidateData = String.Empty
        Try
            'valida si no es nothing
            If Not value.Trim = String.Empty Then
                'Si el texto contiene solamente numeros
                If IsNumeric(value.Trim) Then
                    'Si la validacion es diferente de nothing
                    If Not Me.Validation.Trim = String.Empty Then
                        'Si la validacion es de tipo 'menor o igual a'
                        If Me.Validation.Trim.LastIndexOf("<") > -1 Then
                            'Si es de rango
                            If Me.Validation.Trim.LastIndexOf(">") > -1 Then
                                ' The bound text starts at index 1, after the leading character.
                                ' When the rule also contains '>', the last character is dropped
                                ' as well, so '<100>' gives '100'. Without a '>', the text runs to
                                ' the end, so '<100' also gives '100'.
                                functions = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 2)
                            Else
                                functions = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 1)
                            End If
                            ' The message is returned when the value is at or below the bound.
                            ' With the rule '<100', the values 50 and 100 return
                            ' MSG_DATA_FIELD_OUT_OF_RANGE_LESSEQ followed by '100', while 150
                            ' passes with an empty result.
                            If Double.Parse(value.Trim) <= Double.Parse(New String(functions)) Then
                                ValidateData = My.Resources.Resources.MSG_DATA_FIELD_OUT_OF_RANGE_LESSEQ & New String(functions)
                                Exit Function
                            Else
                                Exit Function
                            End If
                        End If
                        'Si la validacion es de tipo 'mayor o igual a'
                        If Me.Validation.Trim.LastIndexOf(">") > -1 Then
                            'Si es de rango
                            If Me.Validation.Trim.LastIndexOf(">") > 0 Then
                                ' This branch is reached only when the rule has no '<'. For '>10'
                                ' the '>' is at index 0, so the else branch removes only that
                                ' character and the bound is '10'.
                                functions = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 2)
                            Else
                                functions = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 1)
                            End If
                            ' A value at or above the bound returns the GREATEQ message. With
                            ' '>10', the values 20 and 10 fail and 5 passes.
                            If Double.Parse(value.Trim) >= Double.Parse(New String(functions)) Then
                                ValidateData = My.Resources.Resources.MSG_DATA_FIELD_OUT_OF_RANGE_GREATEQ & New String(functions)
                                Exit Function
                            Else
                                Exit Function
                            End If
                        End If
                        'Si la validacion es el rango
                        If Me.Validation.Trim.LastIndexOf("-") > -1 Then
                            ' Range rule: the text before the last '-' is the lower bound and the
                            ' text after it is the upper bound. The rule '10-20' gives ls 10 and
                            ' ul 20.
                            functions = Me.Validation.Trim.ToCharArray(0, Me.Validation.Trim.LastIndexOf("-"))
                            Dim ls As Double = Double.Parse(New String(functions))
                            If Me.Validation.Trim.LastIndexOf(">") > -1 Then
                                functions = Me.Validation.Trim.ToCharArray(Me.Validation.Trim.LastIndexOf("-") + 1, Me.Validation.Trim.Length - Me.Validation.Trim.LastIndexOf("-") - 2)
                            Else
                                functions = Me.Validation.Trim.ToCharArray(Me.Validation.Trim.LastIndexOf("-") + 1, Me.Validation.Trim.Length - Me.Validation.Trim.LastIndexOf("-") - 1)
                            End If
                            Dim ul As Double = Double.Parse(New String(functions))
                            ' Both ends are inclusive. With '10-20', the values 10, 15 and 20
                            ' pass, while 9 or 25 return MSG_DATA_FIELD_OUT_OF_RANGE formatted
                            ' with 10 and 20.
                            If ls > Double.Parse(value.Trim) Or Double.Parse(value.Trim) > ul Then
                                ValidateData = String.Format(My.Resources.Resources.MSG_DATA_FIELD_OUT_OF_RANGE, ls, ul)
                                Exit Function
                            Else
                                Exit Function
                            End If
                        End If
                        'Si la validacion es de tipo multiple
                        If Me.Validation.Trim.LastIndexOf(",") > -1 Then
                            ' List rule: entries are compared with the trimmed value as text, not
                            ' as numbers, and the entries themselves are not trimmed. With
                            ' '1,2,3', the value 2 passes and 2.0 fails. With '1, 2', the value 2
                            ' fails because the second entry is ' 2'.
                            Dim values As String() = Me.Validation.Trim.Split(","c)
                            Dim found As Boolean = False
                            For index1 As Integer = 0 To values.Length - 1
                                ' An entry that contains '>' matches only the value with '>'
                                ' appended, so the entry '3>' accepts the value 3.
                                If values(index1).LastIndexOf(">") > -1 Then
                                    'Efectua la comparacion
                                    If value.Trim & ">" = values(index1) Then
                                        found = True
                                        Exit For
                                    Else
                                        Continue For
                                    End If
                                Else
                                    If value.Trim = values(index1) Then
                                        found = True
                                        Exit For
                                    Else
                                        Continue For
                                    End If
                                End If
                            Next
                            If Not found Then
                                ' The message is formatted with the whole trimmed rule text.
                                Return String.Format(My.Resources.Resources.MSG_DATA_FIELD_OUT_OF_ORDERED_RANGE, Me.Validation.Trim)
                            End If
                        End If
                    End If
                Else
                    ' A non-blank value that IsNumeric rejects fails whatever the rule says. The
                    ' message names the field by its Description.
                    Return String.Format(My.Resources.Resources.CTRL_ERR_VAL_INVALID, Me.Description)
                End If
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_TEMPLATE_FIELD_FN01, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Obtiene si existe el mismo numero de serie en la tabla especificada
    ''' </summary>
    ''' <param name="ActualNumDoc">Numero de serie del documento actual</param>
    ''' <param name="TableName">Tabla en donde se buscara el num de serie</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LookforDuplicateData(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String) As Integer
        ' Returns 0 when there is no duplicate, when Unique is False, when ActualData is blank, or
        ' when no table is given. Otherwise it returns the f0000 value of the first matching row
        ' of another document.
        Dim duplicateNum As Integer = 0
        Try
            ' Only the f0000 column is requested from the table.
            Dim returnedColumns As String() = {Tables.TemplateStandardFields.f0000}
            If Not String.IsNullOrEmpty(TableName) Then
                ' A numeric ActualNumDoc identifies the current document so that its own row is
                ' not reported. When it is missing or non-numeric, duplicateNum stays 0, and only
                ' rows whose NumDoc value equals 0 are skipped.
                If Not ActualNumDoc Is Nothing AndAlso Not ActualNumDoc.Trim = String.Empty AndAlso IsNumeric(ActualNumDoc) Then
                    Dim numeric As Integer = CInt(ActualNumDoc)
                    duplicateNum = numeric
                End If
                If Me.Unique AndAlso Not ActualData Is Nothing AndAlso Not ActualData.Trim = String.Empty Then
                    ' Builds the filter FieldName Like 'value' from the trimmed data, with each
                    ' single quote doubled, so the data AB'C becomes 'AB''C'.
                    Dim duplicateNumTable As DataTable = GetSimpleQueryTable(returnedColumns, TableName, String.Format("{0} Like '{1}'", Me.FieldName, ActualData.Trim.Replace("'", "''")))
                    If Not duplicateNumTable Is Nothing AndAlso duplicateNumTable.Rows.Count > 0 Then
                        ' Rows are scanned in the order they are returned, and rows with a null
                        ' f0000 are skipped. The first row that belongs to another document ends
                        ' the search. For example, with current document 15 and rows whose NumDoc
                        ' is 15 and 20, the row for 15 is passed over and the f0000 of the row for
                        ' 20 is returned.
                        For Each dupRow As DataRow In duplicateNumTable.Rows
                            If Not IsDBNull(dupRow.Item(Tables.TemplateStandardFields.f0000)) Then
                                If duplicateNum <> dupRow.Item(Tables.TemplateStandardFields.NumDoc) Then
                                    Return CInt(dupRow.Item(Tables.TemplateStandardFields.f0000))
                                End If
                            End If
                        Next
                    End If
                End If
            Else
                Console.WriteLine(My.Resources.Resources.ERR_NO_TABLE_IS_SELECTED)
            End If
        Catch ex As Exception
            ' Errors are logged and re-thrown as a new Exception carrying the ERR_CLS201 text.
            Dim err As String = String.Format(My.Resources.Resources.ERR_CLS201, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Obtiene si existe el mismo numero de serie en la tabla especificada
    ''' </summary>
    ''' <param name="ActualNumDoc">Numero de serie del documento actual</param>
    ''' <param name="TableName">Tabla en donde se buscara el num de serie</param>
    ''' <param name="ActualData">Dato actual por verificar</param>
    ''' <param name="ConnectionString">Cadena de conexión a la Base de Datos</param>
    ''' <returns>Identificador del documento</returns>
    ''' <remarks></remarks>
    Public Function LookforDuplicateDataExternal(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String, ByVal ConnectionString As String) As Integer
        ' Follows the same steps as the three-argument LookforDuplicateData, but runs the query
        ' through the given connection string. It returns 0 unless another document already holds
        ' the value in this field.
        Dim duplicateNum As Integer = 0
        Try
            Dim returnedColumns As String() = {Tables.TemplateStandardFields.f0000}
            If Not String.IsNullOrEmpty(TableName) Then
                If Not ActualNumDoc Is Nothing AndAlso Not ActualNumDoc.Trim = String.Empty AndAlso IsNumeric(ActualNumDoc) Then
                    Dim numeric As Integer = CInt(ActualNumDoc)
                    duplicateNum = numeric
                End If
                If Me.Unique AndAlso Not ActualData Is Nothing AndAlso Not ActualData.Trim = String.Empty Then
                    Dim duplicateNumTable As DataTable = GetSimpleQueryTable(returnedColumns, TableName, String.Format("{0} Like '{1}'", Me.FieldName, ActualData.Trim.Replace("'", "''")), ConnectionString)
                    If Not duplicateNumTable Is Nothing AndAlso duplicateNumTable.Rows.Count > 0 Then
                        For Each dupRow As DataRow In duplicateNumTable.Rows
                            If Not IsDBNull(dupRow.Item(Tables.TemplateStandardFields.f0000)) Then
                                If duplicateNum <> dupRow.Item(Tables.TemplateStandardFields.NumDoc) Then
                                    Return CInt(dupRow.Item(Tables.TemplateStandardFields.f0000))
                                End If
                            End If
                        Next
                    End If
                End If
            Else
                Console.WriteLine(My.Resources.Resources.ERR_NO_TABLE_IS_SELECTED)
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CLS201, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Obtiene si existe el mismo numero de serie en la tabla especificada
    ''' </summary>
    ''' <param name="ActualNumDoc">Numero de serie del documento actual</param>
    ''' <param name="TableName">Tabla en donde se buscara el num de serie</param>
    ''' <param name="ActualData">Dato actual por verificar</param>
    ''' <param name="ConnectionString">Cadena de conexión a la Base de Datos</param>
    ''' <returns>Identificador del documento</returns>
    ''' <remarks></remarks>
    Public Function LookforDuplicateData(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String, ByVal ConnectionString As String) As Integer
        ' Matches LookforDuplicateDataExternal step for step; both pass ConnectionString to
        ' GetSimpleQueryTable.
        Dim duplicateNum As Integer = 0
        Try
            Dim returnedColumns As String() = {Tables.TemplateStandardFields.f0000}
            If Not String.IsNullOrEmpty(TableName) Then
                If Not ActualNumDoc Is Nothing AndAlso Not ActualNumDoc.Trim = String.Empty AndAlso IsNumeric(ActualNumDoc) Then
                    Dim numeric As Integer = CInt(ActualNumDoc)
                    duplicateNum = numeric
                End If
                If Me.Unique AndAlso Not ActualData Is Nothing AndAlso Not ActualData.Trim = String.Empty Then
                    Dim duplicateNumTable As DataTable = GetSimpleQueryTable(returnedColumns, TableName, String.Format("{0} Like '{1}'", Me.FieldName, ActualData.Trim.Replace("'", "''")), ConnectionString)
                    If Not duplicateNumTable Is Nothing AndAlso duplicateNumTable.Rows.Count > 0 Then
                        For Each dupRow As DataRow In duplicateNumTable.Rows
                            If Not IsDBNull(dupRow.Item(Tables.TemplateStandardFields.f0000)) Then
                                If duplicateNum <> dupRow.Item(Tables.TemplateStandardFields.NumDoc) Then
                                    Return CInt(dupRow.Item(Tables.TemplateStandardFields.f0000))
                                End If
                            End If
                        Next
                    End If
                End If
            Else
                Console.WriteLine(My.Resources.Resources.ERR_NO_TABLE_IS_SELECTED)
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CLS201, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Guardado del documento
    ''' </summary>
    ''' <returns>Identificador del documento</returns>
    ''' <remarks></remarks>
    Public Function Save() As Integer
        ' Saves through the SystemConnectionString of the global configuration.
        Return Save(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
    End Function
    ''' <summary>
    ''' Guardado del documento
    ''' </summary>
    ''' <param name="ConnString">Cadena de conexión a la Base de Datos</param>
    ''' <returns>Identificador del campo</returns>
    ''' <remarks></remarks>
    Public Function Save(ByVal ConnString As String) As Integer
        ' InsertField never returns False; it either returns True or throws. An incomplete field
        ' therefore reaches the Catch below and is re-thrown with the ERR_CTRL01 text wrapped
        ' around the InsertField message.
        Try
            If Me.InsertField Then
                Dim itemTemplateType As String = Me.FieldType
                ' FieldType picks the store. Id 0 marks a new field and calls Insert, and any
                ' other Id calls Update. A type outside the six codes matches no case, nothing is
                ' saved and the function returns 0.
                Select Case itemTemplateType
                    Case "TXT", "DTT", "LNK",
                         "BLN"                  'GRL
                        ' GetFieldObject returns Object, so the conversion to the typed variable
                        ' happens at run time. It matches because both methods choose the record
                        ' type from the same FieldType.
                        Dim itemGRL As DataLayer.CLS_DOC_GRL01 = Me.GetFieldObject
                        If Me.Id = 0 Then
                            Return itemGRL.Insert(ConnString)
                        Else
                            Return itemGRL.Update(ConnString)
                        End If
                    Case "INT" 'ALF
                        ' This store takes the connection string as a property and the entity as
                        ' an argument. The records of the other two stores save themselves and
                        ' take the connection string in Insert and Update.
                        Dim item As New eBook.DataLayer.CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                        Dim ItemAlf As eBook.EntityObjects.CLS_TemplateFieldInfo = Me.GetFieldObject
                        If Me.Id = 0 Then
                            Return item.Insert(ItemAlf)
                        Else
                            Return item.Update(ItemAlf)
                        End If
                    Case "NMR"  '3NM
                        Dim item3NM As DataLayer.CLS_Doc_Num03 = Me.GetFieldObject
                        If Me.Id = 0 Then
                            Return item3NM.Insert(ConnString)
                        Else
                            Return item3NM.Update(ConnString)
                        End If
                End Select
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.ERR_CTRL01, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa un objeto acorde a la entidad que se requiere
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetFieldObject() As Object
        ' Builds the store record for the current FieldType from the properties, the reverse of
        ' the LoadField overloads: a CLS_DOC_GRL01 for TXT, DTT, LNK and BLN, a
        ' CLS_TemplateFieldInfo for INT, and a CLS_Doc_Num03 for NMR. Any other type returns
        ' Nothing. The result is typed Object, so callers convert it to the record type they
        ' expect.
        Dim item As DataLayer.CLS_DOC_GRL01
        Try
            Dim itemTemplateType As String = Me.FieldType
            Select Case itemTemplateType
                Case "TXT", "DTT", "LNK",
                     "BLN"      'GRL
                    item = New DataLayer.CLS_DOC_GRL01
                    With item
                        'C_Dato, Cmp_Binding, Cmp_Filtro, Cmp_Padre, CmpBase, Coord_X, Coord_Y, Cve_Doc, Dato_Gen, DefValue,  Documentacion, F_Obs, FuncionAutomatica, FuncionEsp, HourType, Id_Dato01, Idx_Tab, Llave, Longitud, Multilinea, Multiple, Nom_Col, Nombre, O_Dato, ActualizaChecka, Oculto, Page_Index, Plantilla, Rel_Def, SoloLectura, Tab_Bng, Tipo_Sec, Unico, ValidacionEsp
                        .C_Dato = Me.HelpId
                        .Cmp_Binding = Me.BindingField
                        .Cmp_Filtro = Me.FilterField
                        .Cmp_Padre = Me.ParentField
                        ' Only the first character of BaseField's text is stored: 7 gives '7', 12
                        ' gives '1' and -3 gives '-'. LoadField reads back only a digit above
                        ' zero, so BaseField survives a save and reload only for values 0 to 9.
                        .CmpBase = Me.BaseField.ToString.Chars(0)
                        .Coord_X = Me.Coord_X
                        .Coord_Y = Me.Coord_Y
                        .Cve_Doc = Me.TemplateId
                        .Dato_Gen = Me.Description
                        .DefValue = Me.DefaultValue
                        .Documentacion = Me.Documentation
                        ' Reverses the F_Obs decoding in LoadField: TXT is written as '0', DTT as
                        ' '1', LNK as '2' and BLN as '3'.
                        Select Case Me.FieldType.Trim.ToUpper
                            Case "TXT"
                                .F_Obs = "0"c
                            Case "DTT"
                                .F_Obs = "1"c
                            Case "LNK"
                                .F_Obs = "2"c
                            Case "BLN"
                                .F_Obs = "3"c
                        End Select
                        .Field_is_Email = IIf(Me.IsEmail, 1, 0)
                        .FuncionAutomatica = IIf(Me.AutomaticSpecialFunction, "SI", "NO")
                        .FuncionEsp = Me.SpecialFunction
                        .HourType = Me.HourType
                        .Id_Dato01 = Me.Id
                        .Idx_Tab = Me.TabIndex
                        .Llave = IIf(Me.isKeyField, "SI", "NO")
                        .Longitud = Me.Length
                        .Multilinea = Me.MultiLine
                        ' A false Y-flag is written as the two-character text '' and not as an
                        ' empty string. LoadField reads anything other than Y as False, so the
                        ' flag still reloads correctly.
                        .Multiple = IIf(Me.Multiple, "Y", "''")
                        ' FieldName fills both Nom_Col and Nombre; LoadField reads only Nombre
                        ' back.
                        .Nom_Col = Me.FieldName
                        .Nombre = Me.FieldName
                        .O_Dato = IIf(Me.isMandatory, "Y", "''")
                        .Oculto = IIf(Me.Hide, "SI", "NO")
                        .Page_Index = Me.PageIndex
                        ' TemplateId likewise fills both Cve_Doc and Plantilla; LoadField reads
                        ' Cve_Doc back.
                        .Plantilla = Me.TemplateId
                        .Rel_Def = IIf(Me.Definitive, "Y", "''")
                        .SoloLectura = IIf(Me.Read_Only, "SI", "NO")
                        .Tab_Bng = Me.BindingTable
                        .Tipo_Sec = Me.SectionType
                        .Unico = IIf(Me.Unique, "Y", "''")
                        .ValidacionEsp = Me.SpecialValidation
                        .Width = Me.Width
                        .EnvironmentVariable = Me.EnvironmentVariable
                        .DisplayFormat = Me.DisplayFormat
                        .FunctionInParameters = Me.FunctionInParameters
                        .FunctionOutParameters = Me.FunctionOutParameters
                        ' ActualizaChecka is written as SI or NO text, the form that the
                        ' general-store loader decodes.
                        .ActualizaChecka = IIf(Me.ActualizaChecka, "SI", "NO")
                        Return item
                    End With
                Case "INT" 'ALF
                    ' The INT entity takes typed values directly, with FieldType set to INT and
                    ' BaseField carried as a full integer, not cut to one character. Length,
                    ' Multiple, MultiLine, IsEmail, HourType, EnvironmentVariable and
                    ' DisplayFormat are not assigned.
                    Dim entityinfo As New eBook.EntityObjects.CLS_TemplateFieldInfo
                    entityinfo.FieldType = "INT"
                    entityinfo.HelpId = Me.HelpId
                    entityinfo.Description = Me.Description
                    entityinfo.BindingField = Me.BindingField
                    entityinfo.FilterField = Me.FilterField
                    entityinfo.ParentField = Me.ParentField
                    entityinfo.BaseField = Me.BaseField
                    entityinfo.Coord_X = Me.Coord_X
                    entityinfo.Coord_Y = Me.Coord_Y
                    entityinfo.TemplateId = Me.TemplateId
                    entityinfo.DefaultValue = Me.DefaultValue
                    entityinfo.Documentation = Me.Documentation
                    entityinfo.AutomaticSpecialFunction = Me.AutomaticSpecialFunction
                    entityinfo.SpecialFunction = Me.SpecialFunction
                    entityinfo.Id = Me.Id
                    entityinfo.TabIndex = Me.TabIndex
                    entityinfo.IsKeyField = Me.isKeyField
                    entityinfo.FieldName = Me.FieldName
                    entityinfo.IsMandatory = Me.isMandatory
                    entityinfo.Hide = Me.Hide
                    entityinfo.PageIndex = Me.PageIndex
                    entityinfo.IsPassword = Me.isPassword
                    entityinfo.Definitive = Me.Definitive
                    entityinfo.ReadOnly = Me.Read_Only
                    entityinfo.BindingTable = Me.BindingTable
                    entityinfo.PasswordTable = Me.PasswordTable
                    entityinfo.SectionType = Me.SectionType
                    entityinfo.Unique = Me.Unique
                    entityinfo.SpecialValidation = Me.SpecialValidation
                    entityinfo.WebService = Me.WebService
                    entityinfo.Width = Me.Width
                    entityinfo.FunctionInParameters = Me.FunctionInParameters
                    entityinfo.FunctionOutParameters = Me.FunctionOutParameters
                    entityinfo.ActualizaChecka = Me.ActualizaChecka

                    Return entityinfo

                Case "NMR"       '3NM
                    ' The numeric record carries the calculation properties: Formula, Letra,
                    ' OrdenCalculo, Valida, Totalizable, LinkBook, LinkVista and UseColor. Unico,
                    ' Longitud and EnvironmentVariable are not assigned. ActualizaChecka receives
                    ' the Boolean itself instead of SI or NO text.
                    Dim item3NM As New DataLayer.CLS_Doc_Num03
                    With item3NM
                        'C_Num, Cmp_Binding, Cmp_Filtro,_Cmp_Padre, CmpBase, Coord_X, Coord_Y, Cve_Doc, Dato_Num, DefValue, Documentacion, FuncionAutomatica, FuncionEsp, Formula, Id_Num, Idx_Tab, Letra, LinkBook, LinkVista, Llave, Longitud, Nom_Col, Nombre, O_Num, Oculto, OrdenCalculo, Page_Index, Plantilla, Rel_Def, SoloLectura, Tab_Bng, Tipo_Sec, Totalizable, Valida, ValidacionEsp, Width
                        .C_Num = Me.HelpId
                        .Cmp_Binding = Me.BindingField
                        .Cmp_Filtro = Me.FilterField
                        .Cmp_Padre = Me.ParentField
                        .CmpBase = Me.BaseField.ToString.Chars(0)
                        .Coord_X = Me.Coord_X
                        .Coord_Y = Me.Coord_Y
                        .Cve_Doc = Me.TemplateId
                        .Dato_Num = Me.Description
                        .DefValue = Me.DefaultValue
                        .Documentacion = Me.Documentation
                        .Formula = Me.Formula
                        .FuncionAutomatica = IIf(Me.AutomaticSpecialFunction, "SI", "NO")
                        .FuncionEsp = Me.SpecialFunction
                        .Id_Num = Me.Id
                        .Idx_Tab = Me.TabIndex
                        .Letra = Me.Letter
                        .LinkBook = Me.LinkToBook
                        .UseColor = Me.UseColor
                        .LinkVista = Me.View
                        .Llave = IIf(Me.isKeyField, "SI", "NO")
                        .Nom_Col = Me.FieldName
                        .Nombre = Me.FieldName
                        .O_Num = IIf(Me.isMandatory, "Y", "''")
                        .Oculto = IIf(Me.Hide, "SI", "NO")
                        .OrdenCalculo = Me.CalculationOrder
                        .Page_Index = Me.PageIndex
                        .Plantilla = Me.TemplateId
                        .Rel_Def = IIf(Me.Definitive, "Y", "''")
                        .SoloLectura = IIf(Me.Read_Only, "SI", "NO")
                        .Tab_Bng = Me.BindingTable
                        .Tipo_Sec = Me.SectionType
                        .Totalizable = Me.isTotalizable
                        .Valida = Me.Validation
                        .ValidacionEsp = Me.SpecialValidation
                        .Width = Me.Width
                        .FunctionInParameters = Me.FunctionInParameters
                        .FunctionOutParameters = Me.FunctionOutParameters
                        .DisplayFormat = Me.DisplayFormat
                        .ActualizaChecka = Me.ActualizaChecka
                        Return item3NM
                    End With
            End Select
        Catch ex As Exception
            ' Errors are wrapped with MSG_ERR_GET_FIELD_OBJECT. When the call comes from Save, the
            ' message is wrapped again with ERR_CTRL01.
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_GET_FIELD_OBJECT, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Determina si la informacion en el objeto es valida para insertarse
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InsertField() As Boolean
        ' Checks the minimum that a store row needs and throws a specific resource message at the
        ' first failure. The failures are a blank FieldName, a blank FieldType, an unset
        ' SectionType, a TemplateId of 0 or below, and, for NMR fields, a blank Letter. The
        ' message is logged with MSG_ERR_NO_INSERTABLE_FIELD, and the same exception object is
        ' re-thrown.
        Try
            If Me.FieldName.Trim = String.Empty Then
                Throw New Exception(My.Resources.Resources.MSG_ERR_SECTION_NEED_FIELNAME)
            End If
            If Me.FieldType.Trim = String.Empty Then
                Throw New Exception(My.Resources.Resources.MSG_ERR_NO_TYPE_SPECIFIED)
            End If
            ' Char.MinValue is the default value of a Char property that was never assigned. The
            ' shared builders always set 'E' or 'D'.
            If Me.SectionType = Char.MinValue Then
                Throw New Exception(My.Resources.Resources.MSG_ERR_NO_SECTION_TYPE_SPECIFIED)
            End If
            If Me.TemplateId <= 0 Then
                Throw New Exception(My.Resources.Resources.MSG_ERR_NO_VALID_TEMPLATE)
            End If
            ' Numeric fields need a Letter. GetFieldCollection assigns one with GetLetter;
            ' GetFieldConfiguration does too when the column maps to NMR.
            If Me.FieldType.Trim.ToUpper = "NMR" AndAlso Me.Letter.Trim = String.Empty Then
                Throw New Exception(My.Resources.Resources.MSG_ERR_CALC_FIELD_NEED_LETTER)
            End If
            Return True
        Catch ex As Exception
            Console.WriteLine(String.Format(My.Resources.Resources.MSG_ERR_NO_INSERTABLE_FIELD, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Funcion de borrado logico del campo
    ''' </summary>
    ''' <param name="FieldType">Tipo de campo</param>
    ''' <param name="Id">Identificador del campo a borrar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Delete(ByVal FieldType As String, ByVal Id As Integer) As Boolean
        ' Works only from its arguments, never from the instance's properties. Any non-empty type
        ' returns True, including a code that matches no store and deletes nothing. A Nothing or
        ' empty type returns False. Data-layer errors propagate unwrapped because this method has
        ' no Try.
        If Not String.IsNullOrEmpty(FieldType) Then
            Dim type As String = FieldType.Trim.ToUpper
            Select Case type
                Case "INT"
                    ' INT deletes by id through CLS_DOC_CVE02. The other two stores first load the
                    ' record by id through its constructor and then delete that record.
                    Dim FieldObject As New DataLayer.CLS_DOC_CVE02
                    FieldObject.Delete(Id)
                Case "TXT", "DTT", "LNK", "BLN"
                    Dim FieldObject As New DataLayer.CLS_DOC_GRL01(Id)
                    FieldObject.Delete()
                Case "NMR"
                    Dim FieldObject As New DataLayer.CLS_Doc_Num03(Id)
                    FieldObject.Delete()
            End Select
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Query by example: the given field is compared with a fresh default instance, fBase, and only
    ''' properties that differ from their defaults become criteria. Each criterion goes into up to
    ''' three search records, one per store, and the three searches are run separately and merged. A
    ''' property at its default is never a criterion, so a search cannot ask for values such as Hide
    ''' False or Id 0. A Nothing argument returns Nothing.
    ''' </summary>
    Public Shared Function FindBy(ByVal Field As CLS_Template_Fields) As CLS_Template_Field_Collection
        FindBy = Nothing
        Try
            If Not Field Is Nothing Then
                Dim fBase As New CLS_Template_Fields
                Dim c_search As New DataLayer.CLS_DOC_GRL01
                Dim i_Search As New eBook.EntityObjects.CLS_TemplateFieldInfo
                Dim n_Search As New DataLayer.CLS_Doc_Num03
                With Field
                    If .AutomaticSpecialFunction <> fBase.AutomaticSpecialFunction Then
                        c_search.FuncionAutomatica = IIf(.AutomaticSpecialFunction, "SI", "NO")
                        i_Search.AutomaticSpecialFunction = .AutomaticSpecialFunction
                        n_Search.FuncionAutomatica = IIf(.AutomaticSpecialFunction, "SI", "NO")
                    End If
                    If .BaseField <> fBase.BaseField Then
                        c_search.CmpBase = .BaseField.ToString.Chars(0)
                        i_Search.BaseField = .BaseField
                        n_Search.CmpBase = .BaseField.ToString.Chars(0)
                    End If
                    ' A text property counts as set when it differs from the default after
                    ' trimming and ignoring case. The caller's text, not the normalised form, goes
                    ' into the search record.
                    If .BindingField.Trim.ToUpper <> fBase.BindingField.Trim.ToUpper Then
                        c_search.Cmp_Binding = .BindingField
                        i_Search.BindingField = .BindingField
                        n_Search.Cmp_Binding = .BindingField
                    End If
                    If .BindingTable <> fBase.BindingTable Then
                        c_search.Tab_Bng = .BindingTable
                        i_Search.BindingTable = .BindingTable
                        n_Search.Tab_Bng = .BindingTable
                    End If
                    If .Definitive <> fBase.Definitive Then
                        c_search.Rel_Def = IIf(.Definitive, "Y", "''")
                        i_Search.Definitive = .Definitive
                        n_Search.Rel_Def = IIf(.Definitive, "Y", "''")
                    End If
                    If .Description.Trim.ToUpper <> fBase.Description.Trim.ToUpper Then
                        c_search.Dato_Gen = .Description
                        i_Search.Description = .Description
                        n_Search.Dato_Num = .Description
                    End If
                    If .FieldName.Trim.ToUpper <> fBase.FieldName.Trim.ToUpper Then
                        c_search.Nombre = .FieldName
                        i_Search.FieldName = .FieldName
                        n_Search.Nombre = .FieldName
                    End If
                    If .HelpId <> fBase.HelpId Then
                        c_search.C_Dato = .HelpId
                        i_Search.HelpId = .HelpId
                        n_Search.C_Num = .HelpId
                    End If
                    If .Hide <> fBase.Hide Then
                        c_search.Oculto = IIf(.Hide, "SI", "NO")
                        i_Search.Hide = .Hide
                        n_Search.Oculto = IIf(.Hide, "SI", "NO")
                    End If
                    If .Id <> fBase.Id Then
                        c_search.Id_Dato01 = .Id
                        i_Search.Id = .Id
                        n_Search.Id_Num = .Id
                    End If
                    ' Some criteria reach only one store: IsEmail and MultiLine go only into the
                    ' general search, and isTotalizable and Letter only into the numeric one.
                    ' Letter is compared exactly, without trimming.
                    If .IsEmail <> fBase.IsEmail Then
                        c_search.Field_is_Email = IIf(.IsEmail, 1, 0)
                    End If
                    If .isKeyField <> fBase.isKeyField Then
                        c_search.Llave = IIf(.isKeyField, "SI", "NO")
                        i_Search.IsKeyField = .isKeyField
                        n_Search.Llave = IIf(.isKeyField, "SI", "NO")
                    End If
                    If .isMandatory <> fBase.isMandatory Then
                        c_search.O_Dato = IIf(.isMandatory, "Y", "''")
                        i_Search.IsMandatory = .isMandatory
                        n_Search.O_Num = IIf(.isMandatory, "Y", "''")
                    End If
                    If .isTotalizable <> fBase.isTotalizable Then
                        n_Search.Totalizable = (.isTotalizable)
                    End If
                    If .Letter <> fBase.Letter Then
                        n_Search.Letra = (.Letter)
                    End If
                    If .MultiLine <> fBase.MultiLine Then
                        c_search.Multilinea = .MultiLine
                    End If
                    If .PageIndex <> fBase.PageIndex Then
                        c_search.Page_Index = (.PageIndex)
                        i_Search.PageIndex = (.PageIndex)
                        n_Search.Page_Index = .PageIndex
                    End If
                    If .TemplateId <> fBase.TemplateId Then
                        c_search.Cve_Doc = (.TemplateId)
                        i_Search.TemplateId = (.TemplateId)
                        n_Search.Cve_Doc = (.TemplateId)
                    End If

                    ' Results are appended in a fixed order: general-store fields first, then INT
                    ' fields, then numeric fields. Each is built through the matching constructor
                    ' and so through LoadField.
                    Dim collection As New CLS_Template_Field_Collection
                    With collection
                        ' CLS_DOC_GRL01 and CLS_Doc_Num03 search through shared FindBy methods,
                        ' while CLS_DOC_CVE02 searches through a new instance.
                        Dim TextosFechas() As DataLayer.CLS_DOC_GRL01 = DataLayer.CLS_DOC_GRL01.FindBy(c_search)
                        Dim TextosLinks As List(Of eBook.EntityObjects.CLS_TemplateFieldInfo) = (New DataLayer.CLS_DOC_CVE02).FindBy(i_Search)
                        Dim Numericos() As DataLayer.CLS_Doc_Num03 = DataLayer.CLS_Doc_Num03.FindBy(n_Search)
                        If Not TextosFechas Is Nothing AndAlso TextosFechas.Length > 0 Then
                            For Each TemplateItem As DataLayer.CLS_DOC_GRL01 In TextosFechas
                                .Add(New CLS_Template_Fields(TemplateItem))
                            Next
                        End If
                        If Not TextosLinks Is Nothing AndAlso TextosLinks.Count > 0 Then
                            For Each TemplateItem As eBook.EntityObjects.CLS_TemplateFieldInfo In TextosLinks
                                .Add(New CLS_Template_Fields(TemplateItem))
                            Next
                        End If
                        If Not Numericos Is Nothing AndAlso Numericos.Length > 0 Then
                            For Each TemplateItem As DataLayer.CLS_Doc_Num03 In Numericos
                                .Add(New CLS_Template_Fields(TemplateItem))
                            Next
                        End If
                        Return collection
                    End With
                End With
            End If
        Catch ex As Exception
            ' Logs the error with GEN_ERROR_01 and re-throws the same exception object.
            Console.WriteLine(String.Format(My.Resources.Resources.GEN_ERROR_01, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Regresa la letra que se asigna a un campo tipo Num03
    ''' </summary>
    ''' <param name="Counter">Secuencia numerica</param>
    ''' <returns>Cadena que representa la codificacion del contador</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLetter(ByVal Counter As Short) As String
        ' Turns a zero-based counter into a letter code: 0 gives A and 25 gives Z. From 26 on, the
        ' quotient by 26 picks the first letter, with 1 giving A, and the remainder picks the
        ' second. So 26 gives AA, 27 gives AB, 51 gives AZ and 52 gives BA. Up to 701, which gives
        ' ZZ, every character stays within A to Z.
        GetLetter = Nothing
        Try
            If Counter >= 0 AndAlso Counter <= 25 Then
                Return CStr(Chr(Counter + 65)) '65 is the code of A in ASCII
            Else
                ' For a negative counter, either the quotient or the remainder is negative.
                ' CUShort then throws OverflowException, which is wrapped with
                ' MSG_ERR_COULDNT_GET_LETTER.
                Dim dividiendum, remainder As UShort
                dividiendum = CUShort(Counter \ 26)
                remainder = CUShort(Counter Mod 26)
                ' The first letter adds 64, not 65, because the quotient starts at 1: 1 plus 64 is
                ' A.
                Return CStr(Chr(dividiendum + 64)) + CStr(Chr(remainder + 65))
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_COULDNT_GET_LETTER, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa una coleccion de campos a partir de un datatable
    ''' </summary>
    ''' <param name="TableStruct">Datatable que contiene las columnas a incluir</param>
    ''' <returns>Coleccion de campos</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFieldCollection(ByVal TableStruct As DataTable) As CLS_Template_Field_Collection
        ' Builds unsaved fields from a DataTable whose rows describe columns. Each row's
        ' DescriptionField text becomes both Description and FieldName. Its TypeField text is a
        ' .NET type name that GetTypeDataType maps to a code. Fields are stacked at X 5, with Y
        ' starting at 5 and rising by 20 per row, so the first three rows land at Y 5, 25 and 45.
        ' A Nothing table returns Nothing.
        GetFieldCollection = Nothing
        Try
            If Not TableStruct Is Nothing Then
                Dim collection As New CLS_Template_Field_Collection
                With collection
                    Dim FieldItem As CLS_Template_Fields
                    Dim Coord_X As Integer = 5, Coord_Y As Integer = 5
                    ' Counts numeric fields only. The first NMR row gets A and the second gets B,
                    ' even when text rows lie between them.
                    Dim letter As Integer = 0
                    For Each item As DataRow In TableStruct.Rows
                        FieldItem = New CLS_Template_Fields
                        With FieldItem
                            .Coord_X = Coord_X
                            .Coord_Y = Coord_Y
                            .Description = item(Tables.TemplateStandardFields.DescriptionField).ToString.Trim
                            .FieldName = item(Tables.TemplateStandardFields.DescriptionField).ToString.Trim
                            .FieldType = GetTypeDataType(item(Tables.TemplateStandardFields.TypeField).ToString.Trim)
                            If .FieldType.Trim.ToUpper = "NMR" Then
                                .Letter = GetLetter(letter)
                                letter += 1
                            End If
                            If .FieldType.Trim.ToUpper = "TXT" Then
                                ' Text fields take their length from the row's LengthField value,
                                ' and other types get 50. The value passes through the Length
                                ' setter, so it must convert to a number within the Short range.
                                .Length = item.Item(Tables.TemplateStandardFields.LengthField)
                            Else
                                .Length = 50
                            End If
                            ' Every field built here goes to section 'E', the same code that
                            ' GetFieldConfiguration uses for Encabezado.
                            .SectionType = "E"c
                        End With
                        .Add(FieldItem)
                        Coord_Y += 20
                    Next
                    Return collection
                End With
            End If
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_COULDNT_GET_FIELD_COLL, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa la configuracion de un campo del expediente
    ''' </summary>
    ''' <param name="Column">Columna correspondiente</param>
    ''' <param name="LetterIndex">Indice de la letra que se le asignara al campo</param>
    ''' <returns>Campo con la configuracion adecuada</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFieldConfiguration(ByVal Column As DataColumn, ByVal Section As eBOOK.DataLayer.ModEnums.eSectionType, ByVal LetterIndex As Integer) As CLS_Template_Fields
        ' Builds one unsaved field from a DataColumn. The column name gives both Description and
        ' FieldName. The full name of the column's DataType, for example System.Int32, gives the
        ' type code through GetTypeDataType.
        Try
            Dim FieldItem As New CLS_Template_Fields
            With FieldItem
                .Description = Column.ColumnName.ToString.Trim
                .FieldName = Column.ColumnName.ToString.Trim
                .FieldType = GetTypeDataType(Column.DataType.ToString.Trim)
                If .FieldType.Trim.ToUpper = "NMR" Then
                    .Letter = GetLetter(LetterIndex)
                    ' LetterIndex is passed ByVal, so the caller never sees this increment. A
                    ' caller that builds several numeric fields must advance the index itself.
                    LetterIndex += 1
                End If
                If .FieldType.Trim.ToUpper = "TXT" Then
                    ' DataColumn.MaxLength is -1 when no limit is set, so a text column without a
                    ' limit gets Length -1.
                    .Length = Column.MaxLength
                Else
                    .Length = 50
                End If
                ' Encabezado maps to 'E', and every other section value maps to 'D'.
                If Section = eBOOK.DataLayer.ModEnums.eSectionType.Encabezado Then
                    .SectionType = "E"c
                Else
                    .SectionType = "D"c
                End If
            End With
            Return FieldItem
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_GET_FIELD_CONFIG, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa los campos de una plantilla
    ''' </summary>
    ''' <param name="TemplateId">Plantilla a buscar</param>
    ''' <returns>Campos de la plantilla</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFields(ByVal TemplateId As Integer) As List(Of CLS_Template_Fields)
        Try
            ' Delegates with the SystemConnectionString of the global configuration. An error the
            ' inner overload has already wrapped is wrapped again with the same resource text.
            Return GetFields(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString, TemplateId)
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_GETTING_TEMPLATE_FIELDS, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function
    ''' <summary>
    ''' Regresa los campos de una plantilla
    ''' </summary>
    ''' <param name="ConnectionString">Cadena de conexión a la Base de Datos</param>
    ''' <param name="TemplateId">Identificador de la plantilla a buscar</param>
    ''' <returns>Colección con los campos de la plantilla</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFields(ByVal ConnectionString As String, ByVal TemplateId As Integer) As List(Of CLS_Template_Fields)
        Try
            ' Copies the collection into a plain List. A Nothing or empty collection gives an
            ' empty list, never Nothing.
            Dim fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(ConnectionString, TemplateId)
            Dim CollectionReturned As New List(Of CLS_Template_Fields)
            If Not fields Is Nothing Then
                If fields.Count > 0 Then
                    For Each item As CLS_Template_Fields In fields
                        CollectionReturned.Add(item)
                    Next
                End If
            End If
            Return CollectionReturned
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_GETTING_TEMPLATE_FIELDS, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa los campos de una plantilla basado en su seccion correspondiente
    ''' </summary>
    ''' <param name="TemplateId">Plantilla a buscar</param>
    ''' <param name="SectionType">Tipo de sección (Datos o Encabezado)</param>
    ''' <returns>Campos de la plantilla</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFields(ByVal TemplateId As Integer, ByVal SectionType As String) As List(Of CLS_Template_Fields)
        Try
            ' Filters by section through getTemplateFields(TemplateId, SectionType) and passes no
            ' connection string. Like the overload above, it returns an empty list rather than
            ' Nothing.
            Dim fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(TemplateId, SectionType)
            Dim CollectionReturned As New List(Of CLS_Template_Fields)
            If Not fields Is Nothing Then
                If fields.Count > 0 Then
                    For Each item As CLS_Template_Fields In fields
                        CollectionReturned.Add(item)
                    Next
                End If
            End If
            Return CollectionReturned
        Catch ex As Exception
            Dim err As String = String.Format(My.Resources.Resources.MSG_ERR_GETTING_TEMPLATE_FIELDS, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Regresa el tipo de campo apropiado
    ''' </summary>
    ''' <param name="DataType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetTypeDataType(ByVal DataType As String) As String
        ' Maps a .NET type's full name, compared after trimming and in upper case, to a field
        ' code. System.DateTime gives DTT, System.Boolean gives BLN and the listed integer and
        ' floating-point types give NMR. Anything else gives TXT, for example System.String or
        ' System.Byte.
        Dim ReturnedType As String = "TXT"
        Try
            Select Case DataType.Trim.ToUpper
                ' GetType(Date) is System.DateTime, so the text compared here is SYSTEM.DATETIME.
                Case GetType(Date).ToString.Trim.ToUpper()
                    Return "DTT"
                Case GetType(System.Boolean).ToString.Trim.ToUpper()
                    Return "BLN"
                ' Case expressions are tried in order. Boolean is already matched above, so it
                ' never reaches this list and stays BLN. Integer and Int32 name the same type, as
                ' do UInteger and UInt32, and ULong is UInt64.
                Case GetType(System.Decimal).ToString.Trim.ToUpper(), _
                     GetType(System.Double).ToString.Trim.ToUpper(), _
                     GetType(System.Int16).ToString.Trim.ToUpper(), _
                     GetType(System.Int32).ToString.Trim.ToUpper(), _
                     GetType(System.Int64).ToString.Trim.ToUpper(), _
                     GetType(Integer).ToString.Trim.ToUpper(), _
                     GetType(System.Single).ToString.Trim.ToUpper(), _
                     GetType(System.UInt16).ToString.Trim.ToUpper(), _
                     GetType(System.UInt32).ToString.Trim.ToUpper(), _
                     GetType(ULong).ToString.Trim.ToUpper(), _
                     GetType(UInteger).ToString.Trim.ToUpper(), _
                     GetType(System.Boolean).ToString.Trim.ToUpper()
                    Return "NMR"
                Case Else
                    Return ReturnedType
            End Select
        Catch ex As Exception
            ' A Nothing DataType fails at Trim, and the error is wrapped with ERR_DOC001.
            Dim err As String = String.Format(My.Resources.Resources.ERR_DOC001, ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

End Class
End Namespace
