' Defines two internal books through IInternalBook: agenda configurations, which also have data
' access, and report-answer columns for agendas, which only describe their structure. Each book
' reports a name, description, version and fixed header flag. GetTemplateFieldStruct returns the
' field definitions that make up each book's template: name, type, length, position, tab order and
' mandatory flag. CLS_ScheduleConfigBAL passes reads, deletes and searches to its own
' CLS_ScheduleConfigDAL, whose connection string is set through this class and reused by
' GetOrInstallDefaultSchedule. Saving runs ConfigurationIsValid first, then asks the data layer to
' create its view, then inserts or updates depending on Id.
Option Strict On

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.CoreStrings
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.Errors
Imports System.Windows.Forms

Namespace eBook.BusinessLayer.InternalBooks

#Region "Clase de configuración de Agendas"

    ''' <summary>
    ''' Agenda configuration book: the IInternalBook description of the book, plus validation, save
    ''' and default-install logic on top of a private DAL instance.
    ''' </summary>
    Public Class CLS_ScheduleConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iScheduleConfig"
        Public Const m_BookDescription As String = "Configuracion de Agendas"
        Public Const m_Version As String = "4.2.8.9"
        ''' <summary>
        ''' Code that GetOrInstallDefaultSchedule looks up and, when it is missing, inserts; a
        ''' configuration with this code is what that method treats as the system agenda.
        ''' </summary>
        Public Const m_DefaultAgendaCode As String = "iAgendaSistema"

        ''' <summary>
        ''' Created with each BAL instance and never replaced, so every data call of one object goes
        ''' through the same DAL and its connection string.
        ''' </summary>
        Private ConfDAL As CLS_ScheduleConfigDAL = New CLS_ScheduleConfigDAL

        ''' <summary>
        ''' Not read by FixedHeaderTable, which returns a literal True, so changing this constant
        ''' alone does not change what the book reports.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Stored on the DAL rather than in this class; GetOrInstallDefaultSchedule also copies it
        ''' into the CLS_Conf_Bloq it creates.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return ConfDAL.ConnectionString
            End Get
            Set(value As String)
                ConfDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Lookup by numeric Id; the overload below looks up by Code. What comes back when nothing
        ''' matches is up to the DAL, and GetOrInstallDefaultSchedule checks both for Nothing and
        ''' for Id &lt;= 0.
        ''' </summary>
        Public Function GetScheduleConfig(Id As Int32) As CLS_ScheduleConfigInfo
            Return ConfDAL.GetScheduleConfig(Id)
        End Function

        Public Function GetScheduleConfig(ByVal Code As String) As CLS_ScheduleConfigInfo
            Return ConfDAL.GetScheduleConfig(Code)
        End Function

        ''' <summary>
        ''' Returns True only when every check passes. Each check throws on failure, and the local
        ''' Catch shows that message in a message box. The function then ends without Return, which
        ''' yields False. Only the first failing check is reported per call. For example, BookId 3
        ''' with an empty Code passes the book check and stops at the Code message.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal ConfigurationInfo As CLS_ScheduleConfigInfo) As Boolean

            Try
                'validando objeto
                If ConfigurationInfo Is Nothing Then
                    Throw New Exception("No ha especificado una configuración")
                End If

                'Validando libro
                If Val(ConfigurationInfo.BookId) <= 0 Then
                    Throw New Exception("Debe seleccionar un libro válido")
                End If

                'Validando codigo
                If String.IsNullOrEmpty(ConfigurationInfo.Code) Then
                    Throw New Exception("Debe especificar el código de la configuración")
                End If

                'Validando id
                If String.IsNullOrEmpty(CStr(ConfigurationInfo.Id)) Then
                    Throw New Exception("Debe especificar el identificador de agenda")
                End If

                'Validando nombre
                If String.IsNullOrEmpty(ConfigurationInfo.Name) Then
                    Throw New Exception("Debe especificar el nombre de la configuración")
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show("Se encontraron los siguientes errores: " & ex.Message, "Errores de Configuración", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Function


        ''' <summary>
        ''' Returns the configuration's Id on success, or -1 when validation fails or the update
        ''' reports no rows. Validation shows its own message box, so an invalid configuration
        ''' reaches the caller as -1 with one message only.
        ''' </summary>
        Public Function Save(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As Integer
            Try
                If ConfigurationIsValid(ScheduleConfigInfo) Then
                    ' Runs before both the insert and the update path; if it throws, nothing is
                    ' written and the Catch below shows the error.
                    ConfDAL.CreateView(ScheduleConfigInfo)
                    ' Id 0 marks a new configuration; any other value, negatives included, goes to
                    ' Update.
                    If ScheduleConfigInfo.Id = 0 Then
                        ' The value of Insert is returned unchanged, the same call
                        ' GetOrInstallDefaultSchedule uses for its own result.
                        Return ConfDAL.Insert(ScheduleConfigInfo)
                    Else

                        ' Success means Update returned a value above 0, and then the caller gets
                        ' back the Id it passed in; for example, updating Id 7 returns 7.
                        If ConfDAL.Update(ScheduleConfigInfo) > 0 Then
                            Return ScheduleConfigInfo.Id
                        Else
                            Return -1
                        End If
                    End If

                End If

                Return -1
            Catch ex As Exception
                ' After this message the function leaves the Try without Return, so it returns 0,
                ' the Integer default, rather than the -1 used for validation or update failures.
                MessageBox.Show("No se ha podido guardar la configuración " & ex.Message, CoreStrings.strERRORS, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Function

        ''' <summary>
        ''' Passes the id straight to the DAL, with no validation or message box, and returns its
        ''' result as is.
        ''' </summary>
        Public Function Delete(ConfigurationID As Integer) As Integer
            Return ConfDAL.Delete(ConfigurationID)
        End Function

        ''' <summary>
        ''' Returns the Id of the existing configuration with the default code when one has Id &gt;
        ''' 0. Otherwise it inserts a new one and returns Insert's result. Unlike Save, this insert
        ''' skips ConfigurationIsValid and CreateView and shows no message box, so any failure
        ''' propagates to the caller.
        ''' </summary>
        Public Function GetOrInstallDefaultSchedule() As Integer
            Dim Configuration As CLS_ScheduleConfigInfo = ConfDAL.GetScheduleConfig(CLS_ScheduleConfigBAL.m_DefaultAgendaCode)
            ' A lookup that gives Nothing and one that gives a record with Id 0 or less both fall
            ' through to installation.
            If Configuration IsNot Nothing Then
                If Configuration.Id > 0 Then
                    Return Configuration.Id
                End If
            End If

            ' Built with this object's connection string so the book lookup uses the same
            ' connection settings as ConfDAL.
            Dim mngBook As New CLS_Conf_Bloq With {.ConnectionString = ConnectionString}
            ' The default agenda's book is the one its appointments are kept in (the data layer of
            ' CLS_ScheduleAppointment writes and reads a configuration's BookId): the system's agenda book.
            Dim LibroAgenda As Integer = mngBook.GetBookId(CLS_ScheduleAppointment.m_BookName)

            ' A book id of 0 or less means the agenda book is not installed; without it the
            ' default configuration cannot be created, so an exception is thrown instead.
            If LibroAgenda > 0 Then


                ' Sets BookId, Code and Name, the values ConfigurationIsValid requires, together
                ' with description and flags; Id is not assigned here.
                Configuration = New CLS_ScheduleConfigInfo
                Configuration.BookId = LibroAgenda
                Configuration.Code = CLS_ScheduleConfigBAL.m_DefaultAgendaCode
                Configuration.Description = "Agenda de Sistema"
                Configuration.Name = "Agenda de Sistema"
                Configuration.Notificar = True
                Configuration.EsAvanzada = "0"
                ' The caller receives whatever Insert returns for the new row, the same as Save
                ' does for Id 0.
                Return ConfDAL.Insert(Configuration)
            Else
                Throw New Exception("No se ha instalado el libro de configuración de agenda")
            End If
        End Function

        ''' <summary>
        ''' The passed object is handed to the DAL as the search input; how its properties filter
        ''' the list is decided there.
        ''' </summary>
        Public Function FindBy(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As List(Of CLS_ScheduleConfigInfo)
            Return ConfDAL.FindBy(ScheduleConfigInfo)
        End Function


        ''' <summary>
        ''' Passes straight through with no exception wrapping, unlike GetSchedulesConfig below.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return ConfDAL.GetSimpleHelpTable

        End Function

        ''' <summary>
        ''' Failures surface as a new exception built from the strErrorObtenerTablasOperadasBD
        ''' resource formatted with the original message; only the message is carried over, not the
        ''' original exception as InnerException.
        ''' </summary>
        Public Function GetSchedulesConfig() As DataTable
            Try

                Dim DTReturn As DataTable = ConfDAL.GetSchedulesConfig()
                Return DTReturn
            Catch ex As Exception
                Throw New Exception(String.Format(My.Resources.Strings.strErrorObtenerTablasOperadasBD, ex.Message))
            End Try
        End Function

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return CLS_ScheduleConfigBAL.m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return CLS_ScheduleConfigBAL.m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return CLS_ScheduleConfigBAL.m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns True directly rather than m_FixedTableName; the two agree only while the
        ''' constant stays True.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call with 21 field definitions in one column at X 5,
        ''' with Y rising by 20 from 5 to 405. BaseField numbers 1 to 5 go to Code, Id, Name,
        ''' Etiqueta and NumVersion; every other field uses 0. The order of the collection is the
        ''' order of the Add calls.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim ColStructTemplate As New CLS_Template_Field_Collection
            ' TempField is replaced with New before each block, so each Add receives a different
            ' object and earlier fields are not overwritten.
            Dim TempField As New CLS_Template_Fields

            ' The only field in this template without a Length; it keeps whatever value
            ' CLS_Template_Fields starts with.
            With TempField
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Codigo de la Configuracion"
                .FieldName = "Code"
                .FieldType = "CadenaDeTexto"
                .isMandatory = True
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Número de Agenda"
                ' Exposed in the template as text of length 50, while Save compares Id with 0 as a
                ' number.
                .FieldName = "Id"
                .FieldType = "CadenaDeTexto"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Nombre de la Configuración"
                .FieldName = "Name"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 10
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Etiqueta de registros de agenda"
                .FieldName = "Etiqueta"
                ' Etiqueta is the only ObjetoDeConsulta field marked mandatory, and
                ' ConfigurationIsValid does not check it, so only this template flag applies to
                ' it.
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = True
                .Letter = "R"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 15
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Etiqueta Agendas Programadas"
                .FieldName = "EtiquetaAgendasProgramadas"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20
                ColStructTemplate.Add(TempField)
            End With


            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Etiqueta Agendas Consolidadas de Reportes"
                .FieldName = "EtiquetaAgendaConsolidada"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = "C"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 25
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Etiqueta Reportes de Agenda Consolidados"
                .FieldName = "EtiquetaReportesAgendaConsolidados"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = "O"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 30
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 145
                ' DefaultValue is the string "0"; only fields that set DefaultValue get it, and
                ' the others leave it unset.
                .DefaultValue = CStr(0)
                .Description = "Elemento en menús del sistema"
                .FieldName = "ElementoMenu"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = "S"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 35
                ColStructTemplate.Add(TempField)
            End With


            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 5
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "NumVersion"
                .FieldName = "NumVersion"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 40
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 185
                .DefaultValue = CStr(0)
                .Description = "Identificador del formato de conciliación asociado"
                .FieldName = "IdFormConcAsoc"
                ' IdFormConcAsoc and IDAgendaSaldoMenorUtil below are the only two Numerico fields
                ' in this template.
                .FieldType = "Numerico"
                .isMandatory = False
                .Letter = "S"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 45
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 205
                .DefaultValue = CStr(0)
                .Description = "IDAgendaSaldoMenorUtil"
                .FieldName = "IDAgendaSaldoMenorUtil"
                .FieldType = "Numerico"
                .isMandatory = False
                .Letter = "S"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 45
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "IDVarRecUtilANP1"
                .FieldName = "IDVarRecUtilANP1"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 50
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 245
                .Description = "IDVarRecUtilREG"
                .FieldName = "IDVarRecUtilREG"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 55
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 265
                .Description = "IdVarCuantia"
                .FieldName = "IdVarCuantia"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 285
                .DefaultValue = CStr(0)
                .Description = "IdVarAsegurador"
                .FieldName = "IdVarAsegurador"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 65
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 305
                .DefaultValue = CStr(0)
                .Description = "IdVarRamo"
                .FieldName = "IdVarRamo"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 70
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 325
                .DefaultValue = CStr(0)
                .Description = "IdVarProducto"
                .FieldName = "IdVarProducto"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 75
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 345
                .DefaultValue = CStr(0)
                .Description = "IdVarNoGrupo"
                .FieldName = "IdVarNoGrupo"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 80
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 365
                .DefaultValue = CStr(0)
                .Description = "IdVarTipoPoliza"
                .FieldName = "IdVarTipoPoliza"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 85
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 385
                .DefaultValue = CStr(0)
                .Description = "IdVarTipoAcuerdo"
                .FieldName = "IdVarTipoAcuerdo"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 90
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 405
                .Description = "IndAsegurador"
                .FieldName = "IndAsegurador"
                .FieldType = "CadenaDeTexto"
                .isMandatory = False
                .Letter = String.Empty
                ' Length 1, the shortest field in the template: IndAsegurador holds a single
                ' character.
                .Length = 1
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 95
                ColStructTemplate.Add(TempField)
            End With

            ' The collection holds 21 entries; a new field appended at the end would continue the
            ' column at Coord_Y 425 and TabIndex 100.
            Return ColStructTemplate

        End Function

    End Class

#End Region

#Region "Clase de configuración de Columnas de Reportes de Agende"

    ''' <summary>
    ''' Report-answer column book for agendas: it has no data access of its own, only the book
    ''' identity and a five-field template.
    ''' </summary>
    Public Class CLS_ScheduleResptasReportesBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "AgendaResptasReporte"
        Public Const m_BookDescription As String = "Config. Respuestas Reportes Agenda"

        Public Const m_FixedTableName As Boolean = True


        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return CLS_ScheduleResptasReportesBAL.m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return CLS_ScheduleResptasReportesBAL.m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' A literal here, with no m_Version constant as in CLS_ScheduleConfigBAL, so this line is
        ''' the only place to change it.
        ''' </summary>
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "5.2.3.3"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Five fields, all mandatory, stacked at X 5 with Y 5, 25, 45, 65 and 85. Every field has
        ''' BaseField 0 and TabIndex 5, so Coord_Y and the order of the Add calls are what tell them
        ''' apart.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim ColStructTemplate As New CLS_Template_Field_Collection
            Dim TempField As New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "FormatoReporte"
                .FieldName = "FormatoReporte"
                ' FormatoReporte, RespuestasReportes and FuenteRespuesta are lookup fields
                ' (ObjetoDeConsulta), while ValorPorDefecto and ListadeValores below are text of
                ' length 50.
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "RespuestasReportes"
                .FieldName = "RespuestasReportes"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "FuenteRespuesta"
                .FieldName = "FuenteRespuesta"
                .FieldType = "ObjetoDeConsulta"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "ValorPorDefecto"
                .FieldName = "ValorPorDefecto"
                .FieldType = "CadenaDeTexto"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            TempField = New CLS_Template_Fields

            With TempField
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "ListadeValores"
                .FieldName = "ListadeValores"
                .FieldType = "CadenaDeTexto"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                ColStructTemplate.Add(TempField)
            End With

            Return ColStructTemplate

        End Function

    End Class

#End Region

End Namespace
