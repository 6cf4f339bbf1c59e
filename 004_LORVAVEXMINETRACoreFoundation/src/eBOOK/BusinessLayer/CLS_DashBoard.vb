' Turns a stored dashboard configuration record (CLS_EFCONF20) into an in-memory report table,
' plus drill-down, Excel and search helpers around it. A constructor calls Load, which copies the
' record's fields into properties, and column configurations are fetched lazily and split by type
' into level, department, data and formula lists. GetInitialPresentation builds the presentation
' and accumulator tables in crear_tabla, fetches summed values from the record, then has
' llena_tabla walk the operation list in order. Each operation reads level values, updates one
' shared accumulator row, may snapshot it under a variable name and may append presentation rows.
' GetDrillDownTable and acumula_Nivel_1_Departamento query the workspace table directly, building
' filters from LevelColumns and DepartmentColumns.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports LORVAVEX.EVRERA.BusinessLayer.CLS_Excel
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBook.BusinessLayer
Public Class CLS_DashBoard


    ''' <summary>
    ''' Source record for the dashboard. It stays Nothing after the parameterless constructor, and
    ''' in that case ColumnsConfiguration never loads and GetInitialPresentation returns Nothing.
    ''' </summary>
    Dim _efConf As CLS_EFCONF20
    ''' <summary>
    ''' Ordered operation list set by GetInitialPresentation; llena_tabla processes it front to
    ''' back, so the order of entries decides the running totals.
    ''' </summary>
    Dim _oper_Config As List(Of CLS_DashBoardOperationConfig)
    ''' <summary>
    ''' Result table rebuilt by crear_tabla on every GetInitialPresentation call. It holds nine
    ''' fixed string columns, then a value column and a percentage column for each data column, then
    ''' the formula columns.
    ''' </summary>
    Dim _Presentation As DataTable
    Dim _Id As Integer
    Dim _Name As String = String.Empty
    Dim _Prompt As String
    Dim _ConfigurationTable As String = String.Empty
    Dim _ParentId As Integer
    Dim _Status As eStatus
    Dim _MenuType As eMenuType
    Dim _WorkSpaceId As Integer
    Dim _ExcelPath As String = String.Empty
    Dim _FormattedXlsFullPath As String = String.Empty
    Dim _CrystalReport As String = String.Empty
    Dim _maximoDetalleElnoroERP As Boolean = False
    Dim _idReportElnoroERP As Integer = 0
    Dim _FormattedXlsIsPublished As Boolean
    Dim _StoredProcedureName As String = String.Empty
    Dim _DetailsBookId As Integer
    Dim _DetailViewId As Integer
    Dim _DocumentIdColumnName As String = String.Empty
    Dim _AllowZeros As Boolean
    ''' <summary>
    ''' Cache for ColumnsConfiguration. Setting it through the property does not reset the four
    ''' typed lists below, which keep whatever they held the first time they were read.
    ''' </summary>
    Dim _ColumnsConfiguration As List(Of CLS_DashBoard_ColumnConfiguration)
    Dim _LevelColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    Dim _DeptColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    Dim _DataColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    Dim _FormulaColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    Dim _workSpace As CLS_WorkSpace
    ''' <summary>
    ''' Running total shared by all operations in llena_tabla. It has one Double column per data
    ''' column and holds at most the single row the accumula, restar, multiplicar and dividir
    ''' helpers write.
    ''' </summary>
    Dim _acumulator As DataTable

    ''' <summary>
    ''' Leaves every field at its default and _efConf at Nothing; FindBy uses such an instance as
    ''' the baseline for which filter fields were set.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Loads the configuration record for the given id, then copies its fields through Load.
    ''' </summary>
    Public Sub New(Id As Integer)
        Me.Load(New CLS_EFCONF20(Id))
    End Sub

    ''' <summary>
    ''' Wraps an already loaded record, as FindBy does for each search result.
    ''' </summary>
    Public Sub New(DashBoard As CLS_EFCONF20)
        Me.Load(DashBoard)
    End Sub

    Property Id As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property
    Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    Property Prompt As String
        Get
            Return _Prompt
        End Get
        Set(value As String)
            _Prompt = value
        End Set
    End Property
    Property ConfigurationTable As String
        Get
            Return _ConfigurationTable
        End Get
        Set(value As String)
            _ConfigurationTable = value
        End Set
    End Property
    Property ParentId As Integer
        Get
            Return _ParentId
        End Get
        Set(value As Integer)
            _ParentId = value
        End Set
    End Property
    Property Status As eStatus
        Get
            Return _Status
        End Get
        Set(value As eStatus)
            _Status = value
        End Set
    End Property
    Property MenuType As eMenuType
        Get
            Return _MenuType
        End Get
        Set(value As eMenuType)
            _MenuType = value
        End Set
    End Property
    Property WorkSpaceId As Integer
        Get
            Return _WorkSpaceId
        End Get
        Set(value As Integer)
            _WorkSpaceId = value
            ' Keeps the record's workspace field in step with the property once a record is
            ' loaded. Load assigns this property from the same record field, so that assignment
            ' writes back an identical value.
            If Not _efConf Is Nothing Then _efConf.Cvebloq20 = value
        End Set
    End Property
    Property ExcelPath As String
        Get
            Return _ExcelPath
        End Get
        Set(value As String)
            _ExcelPath = value
        End Set
    End Property
    Property FormattedXlsFullPath As String
        Get
            Return _FormattedXlsFullPath
        End Get
        Set(value As String)
            _FormattedXlsFullPath = value
        End Set
    End Property
    Property CrystalReport As String
        Get
            Return _CrystalReport
        End Get
        Set(value As String)
            _CrystalReport = value
        End Set
    End Property

    Property maximoDetalleElnoroERP As Boolean
        Get
            Return _maximoDetalleElnoroERP
        End Get
        Set(value As Boolean)
            _maximoDetalleElnoroERP = value
        End Set
    End Property

    Property idReportElnoroERP As Integer
        Get
            Return _idReportElnoroERP
        End Get
        Set(value As Integer)
            _idReportElnoroERP = value
        End Set
    End Property

    Property FormattedXlsIsPublished As Boolean
        Get
            Return _FormattedXlsIsPublished
        End Get
        Set(value As Boolean)
            _FormattedXlsIsPublished = value
        End Set
    End Property
    Property StoredProcedureName As String
        Get
            Return _StoredProcedureName
        End Get
        Set(value As String)
            _StoredProcedureName = value
        End Set
    End Property
    Property DetailsBookId As Integer
        Get
            Return _DetailsBookId
        End Get
        Set(value As Integer)
            _DetailsBookId = value
        End Set
    End Property
    Property DetailViewId As Integer
        Get
            Return _DetailViewId
        End Get
        Set(value As Integer)
            _DetailViewId = value
        End Set
    End Property
    Property DocumentIdColumnName As String
        Get
            Return _DocumentIdColumnName
        End Get
        Set(value As String)
            _DocumentIdColumnName = value
        End Set
    End Property
    Property AllowZeros As Boolean
        Get
            Return _AllowZeros
        End Get
        Set(value As Boolean)
            _AllowZeros = value
        End Set
    End Property
    ''' <summary>
    ''' Loaded on first read by searching column configurations whose DashBoardId equals Id. Nothing
    ''' is cached when there is no record, so a later read retries.
    ''' </summary>
    Property ColumnsConfiguration As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If _ColumnsConfiguration Is Nothing Then
                If Not _efConf Is Nothing Then
                    Dim ConfColumnFilter As New CLS_DashBoard_ColumnConfiguration With {.DashBoardId = Id}
                    _ColumnsConfiguration = CLS_DashBoard_ColumnConfiguration.FindBy(ConfColumnFilter)
                End If
            End If
            Return _ColumnsConfiguration
        End Get
        Set(value As List(Of CLS_DashBoard_ColumnConfiguration))
            _ColumnsConfiguration = value
        End Set
    End Property
    ''' <summary>
    ''' Keeps the order of ColumnsConfiguration. Position i in this list is matched to the i-th
    ''' segment of a coordinate string in acumula_Nivel_1_Departamento and GetDrillDownTable, so the
    ''' order of level configurations decides which column each segment filters.
    ''' </summary>
    ReadOnly Property LevelColumns As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If _LevelColumns Is Nothing AndAlso ColumnsConfiguration IsNot Nothing Then
                _LevelColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                Dim Conf_Nivel As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each conf As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                    Conf_Nivel = conf
                    If Conf_Nivel IsNot Nothing Then
                        If Conf_Nivel.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Level Then
                            _LevelColumns.Add(Conf_Nivel)
                        End If
                    End If
                Next
            End If
            Return _LevelColumns
        End Get
    End Property
    ''' <summary>
    ''' Only the first entry is ever used as a filter, in acumula_Nivel_1_Departamento and
    ''' GetDrillDownTable.
    ''' </summary>
    ReadOnly Property DepartmentColumns As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If _DeptColumns Is Nothing AndAlso ColumnsConfiguration IsNot Nothing Then
                _DeptColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                Dim Conf_Dept As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each conf As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                    Conf_Dept = conf
                    If Conf_Dept IsNot Nothing Then
                        If Conf_Dept.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Department Then
                            _DeptColumns.Add(Conf_Dept)
                        End If
                    End If
                Next
            End If
            Return _DeptColumns
        End Get
    End Property
    ReadOnly Property DataColumns As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            ' Unlike the other typed lists, this one also requires a non-empty configuration, so
            ' with zero configured columns it returns Nothing instead of an empty list;
            ' crear_tabla and GetDrillDownTable check for Nothing before looping.
            If _DataColumns Is Nothing AndAlso ColumnsConfiguration IsNot Nothing AndAlso ColumnsConfiguration.Count > 0 Then
                _DataColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                Dim Conf_Data As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each conf As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                    Conf_Data = conf
                    If Conf_Data IsNot Nothing Then
                        If Conf_Data.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Data Then
                            _DataColumns.Add(Conf_Data)
                        End If
                    End If
                Next
            End If
            Return _DataColumns
        End Get
    End Property
    ''' <summary>
    ''' Each entry's DescriptionColumn holds the expression that crear_tabla gives to a computed
    ''' DataTable column.
    ''' </summary>
    ReadOnly Property FormulaColumns As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If _FormulaColumns Is Nothing AndAlso ColumnsConfiguration IsNot Nothing Then
                _FormulaColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                Dim Conf_Formula As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each conf As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                    Conf_Formula = conf
                    If Conf_Formula IsNot Nothing Then
                        If Conf_Formula.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Formula Then
                            _FormulaColumns.Add(Conf_Formula)
                        End If
                    End If
                Next
            End If
            Return _FormulaColumns
        End Get
    End Property
    ''' <summary>
    ''' Created on first read from WorkSpaceId, and Nothing while that id is 0 or less. The
    ''' drill-down and department queries read WorkSpace.TableName, so they need a positive id.
    ''' </summary>
    Property WorkSpace() As CLS_WorkSpace
        Get
            If _workSpace Is Nothing AndAlso WorkSpaceId > 0 Then
                _workSpace = New CLS_WorkSpace(WorkSpaceId)
            End If
            Return _workSpace
        End Get
        Set(value As CLS_WorkSpace)
            _workSpace = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the running-total table; GetDrillDownTable clones it to get a row shape that matches
    ''' the data columns.
    ''' </summary>
    Property Acumulator As DataTable
        Get
            Return _acumulator
        End Get
        Set(value As DataTable)
            _acumulator = value
        End Set
    End Property

#Region "Metodos"
    ''' <summary>
    ''' Copies the record into the properties. A null record leaves the instance unchanged, and any
    ''' failure is rethrown as a new exception whose message carries the original text.
    ''' </summary>
    Private Sub Load(dashboard As CLS_EFCONF20)
        Try
            If Not dashboard Is Nothing Then
                Me._efConf = dashboard
                With Me._efConf
                    AllowZeros = .AllowZeros
                    ConfigurationTable = .NomRep20
                    DetailsBookId = .BloqDet20
                    DetailViewId = .VistaDet20
                    DocumentIdColumnName = .ColNumDoc20
                    ExcelPath = .RutaXls20
                    FormattedXlsFullPath = .XlsFormateado20
                    FormattedXlsIsPublished = .AttachFormateado20
                    Id = .Id
                    ' Codes are trimmed and upper-cased before matching. A code that matches
                    ' neither case leaves MenuType unchanged, which for a new instance is Menu
                    ' because that member is 0.
                    Select Case .ForRep20.Trim.ToUpper
                        Case ResourceStrings2.Lookup(889345429)
                            MenuType = CLS_DashBoard.eMenuType.Menu
                        Case ResourceStrings2.Lookup(889346949)
                            MenuType = CLS_DashBoard.eMenuType.DashBoard
                    End Select
                    Name = .Nombre20
                    ParentId = .Menu20
                    ' Same rule for status: an unmatched code keeps the current value, Active for
                    ' a new instance.
                    Select Case .Estatus.Trim.ToUpper
                        Case ResourceStrings2.Lookup(889378252)
                            Status = CLS_DashBoard.eStatus.Active
                        Case ResourceStrings2.Lookup(889367941)
                            Status = CLS_DashBoard.eStatus.Deleted
                    End Select
                    StoredProcedureName = .Procedure20
                    WorkSpaceId = .Cvebloq20
                    Prompt = .Prompt20
                    CrystalReport = .crystalReports
                    maximoDetalleElnoroERP = .maximoDetalleCaroneERP
                    idReportElnoroERP = .idReportCaroneERP

                End With
            End If
        Catch ex As Exception
            ' Only the message text is carried into the new exception; the original is not
            ' attached as an inner exception.
            Dim Message As String = ResourceStrings2.Lookup(889325719) & ex.Message
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report in a fixed order: operation list, empty tables, converted column
    ''' configurations, summed values, then row filling. crear_tabla must run before llena_tabla
    ''' because the latter writes into the columns the former creates. Returns Nothing when no
    ''' record is loaded.
    ''' </summary>
    Public Function GetInitialPresentation() As DataTable
        Dim res As DataTable = Nothing
        Try
            If Not _efConf Is Nothing Then

                ' Stored in a field because llena_tabla reads the list from there instead of
                ' taking it as a parameter.
                Me._oper_Config = _efConf.GetOperationConfig
                ' crear la tabla en memoria que alojara el reporte 
                Call Me.crear_tabla()
                Dim col_Level As List(Of CLS_CONF_NIVEL) = Nothing
                ' With no column configuration, col_Level stays Nothing and is passed to the
                ' summatory load as is.
                If ColumnsConfiguration IsNot Nothing AndAlso ColumnsConfiguration.Count > 0 Then
                    col_Level = New List(Of CLS_CONF_NIVEL)
                    For Each oColConf As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If oColConf IsNot Nothing Then
                            col_Level.Add(oColConf.Convert2DataObject)
                        End If
                    Next
                End If
                ' llena la tabla de configuración de Sumatorias
                Dim dt_ConfigSum As DataTable = _efConf.LoadSummatoriesFromStoredProcedure(col_Level)
                ' Removes that column when present, so it is not among the columns
                ' llena_Cuentas_Caroneras later copies from this table into level rows.
                If dt_ConfigSum.Columns.Contains(ResourceStrings2.Lookup(889325750)) Then : dt_ConfigSum.Columns.Remove(ResourceStrings2.Lookup(889325750)) : End If
                ' Llena la tabla que se manda como resultado 
                Call Me.llena_tabla(dt_ConfigSum)

                ' The same table instance held by _Presentation is returned, so a later
                ' GetInitialPresentation call clears and refills what the caller holds.
                res = Me._Presentation
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889325757) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Creates a fresh presentation table and a fresh accumulator. For data columns A and B the
    ''' presentation gets the nine fixed columns, then A, A plus the percentage suffix, B and B plus
    ''' the suffix, followed by the formula columns. The accumulator gets only A and B.
    ''' </summary>
    Private Sub crear_tabla()
        Try
            Dim Tabla As New DataTable(ResourceStrings2.Lookup(889325672))
            Me._Presentation = Tabla
            With Me._Presentation
                .Columns.Add(ResourceStrings2.Lookup(889325571), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889325591), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889325605), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889325627), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889326023), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889326038), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889326058), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889326078), GetType(String))
                .Columns.Add(ResourceStrings2.Lookup(889325970), GetType(String))
            End With
            Dim TableAcum As New DataTable(ResourceStrings2.Lookup(889325989))
            ' Replacing the accumulator here drops any totals left from an earlier run.
            Me._acumulator = TableAcum
            If Not DataColumns Is Nothing AndAlso DataColumns.Count > 0 Then
                Dim conf_data As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each col As CLS_DashBoard_ColumnConfiguration In DataColumns
                    conf_data = col
                    If conf_data IsNot Nothing Then
                        ' Each data column gets a Double value column and, right after it, a
                        ' Double percentage column whose name is the data column name plus a
                        ' looked-up suffix; acumular fills both using that same naming rule.
                        Me._Presentation.Columns.Add(New DataColumn(conf_data.ColumnName, GetType(Double)))
                        'agregar la columna de Porcentajes
                        Me._Presentation.Columns.Add(New DataColumn(conf_data.ColumnName & ResourceStrings2.Lookup(889326004), GetType(Double)))
                        Me._acumulator.Columns.Add(New DataColumn(conf_data.ColumnName, GetType(Double)))
                    End If
                Next
            End If

            If Not FormulaColumns Is Nothing AndAlso FormulaColumns.Count > 0 Then
                Dim Conf_Formula As CLS_DashBoard_ColumnConfiguration = Nothing
                For Each col As CLS_DashBoard_ColumnConfiguration In FormulaColumns
                    Conf_Formula = col
                    If Conf_Formula IsNot Nothing Then
                        ' A formula configuration with a blank name or blank expression is skipped
                        ' without error.
                        If Not String.IsNullOrEmpty(Conf_Formula.ColumnName) AndAlso Not String.IsNullOrEmpty(Conf_Formula.DescriptionColumn) Then
                            ' An expression column is computed by the DataTable from other columns
                            ' of the same row. Because formula columns are added after the data
                            ' and percentage columns, their expressions can refer to them, and
                            ' acumular never writes to them directly.
                            Dim dc_formula As New DataColumn(Conf_Formula.ColumnName, GetType(Double), Conf_Formula.DescriptionColumn)
                            dc_formula.DefaultValue = 0
                            Try
                                Me._Presentation.Columns.Add(dc_formula)
                            Catch ex As Exception
                                ' Add throws when the expression cannot be parsed or refers to an
                                ' unknown column; the rethrown message carries the expression text
                                ' so the bad configuration can be found.
                                Throw New Exception(ResourceStrings2.Lookup(889325891) & Conf_Formula.DescriptionColumn)
                            End Try
                        End If

                    End If
                Next
            End If

        Catch ex As Exception
            Dim Message As String = ResourceStrings2.Lookup(889325838) & ex.Message
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the presentation by walking the operation list. ds_File collects named snapshots of
    ''' the accumulator, one table per variable, so later operations can refer to earlier totals by
    ''' name through llena_Cuentas_Caroneras.
    ''' </summary>
    Private Sub llena_tabla(dt_Config As DataTable)
        Try
            ' limpiar la tabla en memoria 
            Me._Presentation.Clear()
            If Not Me._oper_Config Is Nothing Then
                Dim ds_File As New DataSet(ResourceStrings2.Lookup(889325880))
                Dim dsNew As New DataSet(ResourceStrings2.Lookup(889327304))
                Dim config As CLS_DashBoardOperationConfig = Nothing
                Dim Level As Integer
                For Each item As CLS_DashBoardOperationConfig In Me._oper_Config
                    config = item
                    Level += 1
                    ' The operation code is trimmed and upper-cased, then matched against
                    ' looked-up keywords; an entry whose code matches no case adds no row and
                    ' leaves the accumulator as it was.
                    Dim operation As String = config.Oper1.Trim.ToUpper
                    Select Case operation
                        ' Label-only operation: it can snapshot the accumulator and print a row,
                        ' but it neither reads level values nor changes the totals, so the printed
                        ' row's value columns stay DBNull.
                        Case ResourceStrings2.Lookup(889345346)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If
                            If config.Print_Row Then
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                ' The heading falls back to the level coordinate when Encabezado
                                ' is blank: a blank heading with coordinate X shows X.
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = String.Empty
                                newRow(ResourceStrings2.Lookup(889325605)) = String.Empty
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                ' The fifth fixed column gets a looked-up marker only when the
                                ' annex column is not blank after trimming. The same rule recurs
                                ' in every case below that prints a row.
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If
                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim

                                Me._Presentation.Rows.Add(newRow)
                            End If

                        ' Addition operation: looks up the level row and the base row for
                        ' percentages, adds the level into the accumulator, then optionally
                        ' snapshots and prints the level's own values.
                        Case ResourceStrings2.Lookup(889327329)
                            ' leer el archivo de cuentas configurado y generar las consultas sql para armar un corte deseado 
                            Dim dt_nivel As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            ' The C100 and D100 coordinate selects the row whose values serve as
                            ' the denominator for every percentage column of this entry.
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)

                            ' The accumulator is updated before the snapshot, so a variable stored
                            ' here already includes this level. Example: accumulator A = 100,
                            ' level A = 20, stored variable A = 120.
                            Call acumula_Nivel1(dt_nivel)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            ' The printed row shows the level's values, not the accumulator's,
                            ' with percentages taken against dt_Dep100.
                            If config.Print_Row Then
                                ' crear un nuevo renglon y agregar sus coordenadas
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If

                                ' hacer la formula
                                acumular(newRow, dt_nivel, dt_Dep100)

                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim

                                Me._Presentation.Rows.Add(newRow)
                            End If

                        ' Subtraction operation: same flow as addition except the level is
                        ' subtracted from the running total.
                        Case ResourceStrings2.Lookup(889327337)
                            ' leer el archivo de cuentas configurado y generar las consultas sql para armar un corte deseado 
                            Dim dt_nivel As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)

                            restar_Nivel1(dt_nivel)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            If config.Print_Row Then
                                ' crear un nuevo renglon y agregar sus coordenadas
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If

                                ' hacer la formula
                                acumular(newRow, dt_nivel, dt_Dep100)

                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim

                                Me._Presentation.Rows.Add(newRow)
                            End If

                        ' Multiplication operation. If the accumulator has no row yet,
                        ' multiplicar_Nivel1 seeds it with zeros, so a product that starts an
                        ' empty total stays 0.
                        Case ResourceStrings2.Lookup(889375633)
                            Dim dt_nivel As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            multiplicar_Nivel1(dt_nivel)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            If config.Print_Row Then
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If
                                ' hacer la formula
                                acumular(newRow, dt_nivel, dt_Dep100)
                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim
                                Me._Presentation.Rows.Add(newRow)
                            End If

                        ' Division operation; a level value of 0 sets that total column to 0
                        ' instead of dividing.
                        Case ResourceStrings2.Lookup(889327345)
                            Dim dt_nivel As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            dividir_Nivel1(dt_nivel)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            If config.Print_Row Then
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If
                                ' hacer la formula
                                acumular(newRow, dt_nivel, dt_Dep100)
                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim
                                Me._Presentation.Rows.Add(newRow)
                            End If

                        ' Department breakdown: acumula_Nivel_1_Departamento writes its own rows
                        ' and updates the accumulator, so Print_Row and nVar are not consulted for
                        ' this entry.
                        Case ResourceStrings2.Lookup(889367941)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            Dim Encabezado As String = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                            Call acumula_Nivel_1_Departamento(config.CNivelD.Trim, Encabezado, config.Departamento.Trim, dt_Dep100, ds_File, dsNew)

                        ' Always prints a row. Unlike the addition case, the row's values are
                        ' filled before the level is added to the accumulator, and the row is
                        ' appended only after the snapshot.
                        Case ResourceStrings2.Lookup(889345429)
                            Dim newRow As DataRow = Me._Presentation.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                            newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                            newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                            newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                            If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If
                            Dim dt_nivel As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)

                            acumular(newRow, dt_nivel, dt_Dep100)
                            acumula_Nivel1(dt_nivel)
                            If config.nVar > 0 Then
                                'guardar el valor en la variable 
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If
                            Me._Presentation.Rows.Add(newRow)

                        ' Always prints a row showing the level's values, then subtracts that
                        ' level from the running total.
                        Case ResourceStrings2.Lookup(889346949)
                            Dim newRow As DataRow = Me._Presentation.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                            newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                            newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                            newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                            If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If

                            Dim dt_dep As DataTable = llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config)
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            acumular(newRow, dt_dep, dt_Dep100)

                            Call restar_Nivel1(dt_dep)

                            If config.nVar > 0 Then
                                'guardar el valor en la variable 
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If
                            Me._Presentation.Rows.Add(newRow)

                        ' Subtotal operation: adds the level, shows the whole accumulator with
                        ' percentages against dt_Dep100, then clears it. Example: accumulator A =
                        ' 100, level A = 20, the printed row shows 120 and the next operation
                        ' starts from an empty total.
                        Case ResourceStrings2.Lookup(889376243)
                            Call acumula_Nivel1(llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config))
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            If config.Print_Row Then
                                Dim newRow As DataRow = Me._Presentation.NewRow
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                                newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                                newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                                If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If

                                ' agregar los datos que se agregaron al acumulador 
                                acumular(newRow, Me._acumulator, dt_Dep100)

                                ' agregar la descripcion de la cuenta contable 
                                newRow(ResourceStrings2.Lookup(889326038)) = config.CampoCrystal1.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326058)) = config.CampoCrystal2.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889326078)) = config.CampoCrystal3.ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325970)) = config.CuentaContable.ToString.Trim

                                Me._Presentation.Rows.Add(newRow)
                            End If

                            ' Dejar limpio el acumulador
                            limpiar_Acumulador()

                        ' Like the subtotal case but always prints, and then adds an empty row as
                        ' a spacer. The snapshot is taken before the clear, so the variable keeps
                        ' the subtotal.
                        Case ResourceStrings2.Lookup(889346433)
                            Dim newRow As DataRow = Me._Presentation.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = IIf(config.Encabezado.Trim <> String.Empty, config.Encabezado.Trim, config.CNivelD.Trim)
                            newRow(ResourceStrings2.Lookup(889325591)) = config.CNivelD.Trim
                            newRow(ResourceStrings2.Lookup(889325605)) = config.Departamento.Trim
                            newRow(ResourceStrings2.Lookup(889325627)) = config.Anexo.Trim
                            If newRow(ResourceStrings2.Lookup(889325627)).ToString.Trim <> String.Empty Then : newRow(ResourceStrings2.Lookup(889326023)) = ResourceStrings2.Lookup(889327353) : End If

                            acumula_Nivel1(llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config))
                            Dim dt_Dep100 As DataTable = llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)
                            acumular(newRow, Me._acumulator, dt_Dep100)

                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            Call limpiar_Acumulador()

                            Me._Presentation.Rows.Add(newRow)

                            ' Spacer row: only the first two fixed columns are set to empty
                            ' strings; every other column stays DBNull.
                            newRow = Me._Presentation.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = String.Empty
                            newRow(ResourceStrings2.Lookup(889325591)) = String.Empty
                            Me._Presentation.Rows.Add(newRow)

                        ' Silent subtotal: adds the level, snapshots the total under nVar when
                        ' set, then clears the accumulator without printing anything.
                        Case ResourceStrings2.Lookup(889346874)
                            Call acumula_Nivel1(llena_Cuentas_Caroneras(config.CNivelD.Trim, config.Departamento.Trim, ds_File, dsNew, dt_Config))
                            Call llena_Cuentas_Caroneras(config.C100.Trim, config.D100.Trim, ds_File, dsNew, dt_Config)

                            If config.nVar > 0 Then
                                insert_in_dataset(Me._acumulator, config.nVar, ds_File)
                            End If

                            limpiar_Acumulador()

                    End Select
                    config = Nothing
                Next
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327237) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try

    End Sub
    ''' <summary>
    ''' Inserta un registro en la tabla Remplazando o agregando registro
    ''' </summary>
    ''' <param name="dt_Tabla">Tabla con los valores a guardar</param>
    ''' <param name="valAcum">Nombre de la variable del acumulador</param>
    ''' <param name="ds">dataset de acumulacion</param>
    Private Sub insert_in_dataset(dt_Tabla As DataTable, valAcum As String, ds As DataSet)
        Try
            If valAcum.Trim <> String.Empty Then
                If Not dt_Tabla Is Nothing AndAlso dt_Tabla.Rows.Count > 0 Then
                    ' The first snapshot under a name copies both schema and rows, so later
                    ' changes to the accumulator do not reach it; later snapshots replace that
                    ' table's rows in place.
                    If Not ds.Tables.Contains(valAcum) Then
                        Dim dt As DataTable = dt_Tabla.Copy
                        dt.TableName = valAcum
                        ds.Tables.Add(dt)
                    Else
                        ' Limpiar la tabla 
                        ds.Tables(valAcum).Rows.Clear()
                        For Each newrow As DataRow In dt_Tabla.Rows
                            ds.Tables(valAcum).ImportRow(newrow)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327285) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try

    End Sub
    ''' <summary>
    ''' Devuelve el registro acumulado de la coordenada solicitada
    ''' </summary>
    ''' <param name="strNivel">Nivel a buscar la coordenada (nivel)</param>
    ''' <param name="strDepto">Coordenada del departamento a buscar</param>
    ''' <param name="ds">dataset de acumulacion</param>
    ''' <param name="dsNew">dataset para dar formato al acumulado </param>
    ''' <param name="dt_Config">Tabla de configuración de sumatorias</param>
    ''' <returns>Datatable con las coordenadas solicitadas</returns>
    Private Function llena_Cuentas_Caroneras(strNivel As String, strDepto As String, ds As DataSet, dsNew As DataSet, dt_Config As DataTable) As DataTable
        Dim NewNivel As DataTable
        Dim col As DataColumn
        Dim res As DataTable = Nothing
        Try
            ' Both values are escaped before use, so the snapshot lookup below also compares
            ' against the escaped coordinate.
            strNivel = sqlEscape(strNivel)
            strDepto = sqlEscape(strDepto)
            Dim arr() As String = Split(strNivel, ResourceStrings2.Lookup(889324022), -1, CompareMethod.Binary)

            NewNivel = Me._acumulator.Clone
            If strNivel <> String.Empty Then
                ' DataSet.Tables returns Nothing for an unknown name, so this test falls through
                ' to the summatory lookup when no variable has that name.
                If Not ds.Tables(strNivel) Is Nothing AndAlso ds.Tables(strNivel).Rows.Count > 0 Then
                    NewNivel.ImportRow(ds.Tables(strNivel).Rows(0))
                    Return NewNivel
                End If
                Dim rows() As DataRow
                Dim newRow As DataRow = NewNivel.NewRow
                If Not dt_Config Is Nothing Then
                    ' The filter always matches the level coordinate and adds a department term
                    ' only when strDepto is not blank; only the first matching row is used.
                    rows = dt_Config.Select(ResourceStrings2.Lookup(889327192) & strNivel & ResourceStrings2.Lookup(889373164) & IIf(strDepto.Trim <> String.Empty, ResourceStrings2.Lookup(889327213) & strDepto & ResourceStrings2.Lookup(889373164), String.Empty))
                    If rows.Length > 0 Then
                        For Each col In dt_Config.Columns
                            ' Two columns are excluded by name after upper-casing and trimming;
                            ' every other summatory column is a candidate for copying.
                            If col.ColumnName.ToUpper.Trim <> ResourceStrings2.Lookup(889327110) AndAlso col.ColumnName.ToUpper.Trim <> ResourceStrings2.Lookup(889327127) Then
                                Try
                                    ' Assigning a column the accumulator shape lacks throws and is
                                    ' ignored, so only accumulator columns receive values.
                                    newRow(col.ColumnName.Trim) = IIf(Not IsDBNull(rows(0).Item(col.ColumnName.Trim)), rows(0).Item(col.ColumnName.Trim), 0)
                                Catch ex As Exception

                                End Try
                            End If
                        Next
                    End If
                End If
                ' The row is added even when no summatory row matched, leaving a row of DBNull
                ' values; acumular later turns these into 0.
                NewNivel.Rows.Add(newRow)
            End If
            res = NewNivel
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327137) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Adds the first row of dt_Nivel into the accumulator's single row column by column. Example:
    ''' accumulator A = 10, level A = 5 gives 15. A column whose addition throws keeps its old
    ''' value.
    ''' </summary>
    Private Sub acumula_Nivel1(dt_Nivel As DataTable)
        Try
            If Not dt_Nivel Is Nothing AndAlso dt_Nivel.Rows.Count > 0 AndAlso Not Me._acumulator Is Nothing Then
                If Me._acumulator.Rows.Count > 0 Then
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            Me._acumulator.Rows(0)(col.ColumnName.Trim) += dt_Nivel.Rows(0)(col.ColumnName.Trim)
                        Catch ex As Exception

                        End Try
                    Next
                Else
                    ' First use after a clear: the accumulator is seeded with the level's values,
                    ' with DBNull turned into 0.
                    Dim newRow As DataRow = Me._acumulator.NewRow
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            newRow(col.ColumnName.Trim) = IIf(Not IsDBNull(dt_Nivel.Rows(0)(col.ColumnName.Trim)), dt_Nivel.Rows(0)(col.ColumnName.Trim), 0)
                        Catch ex As Exception

                        End Try
                    Next
                    Me._acumulator.Rows.Add(newRow)
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327556) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Subtracts the level's first row from the running total column by column; a column whose
    ''' subtraction throws keeps its old value.
    ''' </summary>
    Private Sub restar_Nivel1(dt_Nivel As DataTable)
        Try
            If Not dt_Nivel Is Nothing AndAlso dt_Nivel.Rows.Count > 0 AndAlso Not Me._acumulator Is Nothing Then
                If Me._acumulator.Rows.Count > 0 Then
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            Me._acumulator.Rows(0)(col.ColumnName.Trim) -= dt_Nivel.Rows(0)(col.ColumnName.Trim)
                        Catch ex As Exception

                        End Try
                    Next
                Else
                    ' Seeding an empty accumulator stores the negated level, so subtracting 30
                    ' from an empty total gives -30.
                    Dim newRow As DataRow = Me._acumulator.NewRow
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            newRow(col.ColumnName.Trim) = If(IsDBNull(dt_Nivel.Rows(0)(col.ColumnName.Trim)), 0, dt_Nivel.Rows(0)(col.ColumnName.Trim) * -1)
                        Catch ex As Exception

                        End Try
                    Next
                    Me._acumulator.Rows.Add(newRow)
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327598) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Multiplies the running total by the level's first row, column by column.
    ''' </summary>
    Private Sub multiplicar_Nivel1(dt_Nivel As DataTable)
        Try
            If Not dt_Nivel Is Nothing AndAlso dt_Nivel.Rows.Count > 0 AndAlso Not Me._acumulator Is Nothing Then
                If Me._acumulator.Rows.Count > 0 Then
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            Me._acumulator.Rows(0)(col.ColumnName.Trim) *= dt_Nivel.Rows(0)(col.ColumnName.Trim)
                        Catch ex As Exception

                        End Try
                    Next
                Else
                    ' Seeding uses zeros, not the level's values, so a product that starts from an
                    ' empty total is 0.
                    Dim newRow As DataRow = Me._acumulator.NewRow
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            newRow(col.ColumnName.Trim) = 0
                        Catch ex As Exception

                        End Try
                    Next
                    Me._acumulator.Rows.Add(newRow)
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327514) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Divides the running total by the level's first row, column by column. Example: 50 divided by
    ''' 4 gives 12.5, and 50 divided by 0 gives 0.
    ''' </summary>
    Private Sub dividir_Nivel1(dt_Nivel As DataTable)
        Try
            If Not dt_Nivel Is Nothing AndAlso dt_Nivel.Rows.Count > 0 AndAlso Not Me._acumulator Is Nothing Then
                If Me._acumulator.Rows.Count > 0 Then
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            ' A DBNull divisor makes this comparison throw, and that column is
                            ' then left unchanged.
                            If dt_Nivel.Rows(0)(col.ColumnName.Trim) = 0 Then
                                Me._acumulator.Rows(0)(col.ColumnName.Trim) = 0
                            Else
                                Me._acumulator.Rows(0)(col.ColumnName.Trim) /= dt_Nivel.Rows(0)(col.ColumnName.Trim)
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Else
                    ' As in multiplicar_Nivel1, an empty accumulator is seeded with zeros.
                    Dim newRow As DataRow = Me._acumulator.NewRow
                    For Each col As DataColumn In Me._acumulator.Columns
                        Try
                            newRow(col.ColumnName.Trim) = 0
                        Catch ex As Exception

                        End Try
                    Next
                    Me._acumulator.Rows.Add(newRow)
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327431) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one presentation row per group found under a level coordinate and department, and
    ''' adds each group to the accumulator. If the coordinate names an existing snapshot and has as
    ''' many segments as there are level columns, one row is written from the snapshot and the
    ''' accumulator is left untouched. Otherwise the workspace table is queried directly.
    ''' </summary>
    Private Sub acumula_Nivel_1_Departamento(strNivel As String, Encabezado As String, strDepto As String, dt_Dep100 As DataTable, ds As DataSet, dsNew As DataSet)
        Dim i As Integer
        Dim newRow As DataRow
        Dim dt_Nivel As DataTable
        Dim arr() As String
        Dim dtStruct As DataTable
        Dim Condicion As String = String.Empty
        Dim strCampos As String
        Dim col As DataColumn
        Dim typeCol As String = String.Empty
        strCampos = String.Empty
        Try
            If strNivel.Trim <> String.Empty Then
                ' Splitting on the looked-up separator yields one segment per level; more segments
                ' than level columns skips the whole method.
                arr = Split(strNivel, ResourceStrings2.Lookup(889324022), -1, CompareMethod.Binary)
                dt_Nivel = Me._acumulator.Clone
                ' The schema supplies each column's data type, which decides below whether a value
                ' is quoted or passed through NumericLiteral.
                dtStruct = Functions.getTableSchema(WorkSpace.TableName)
                If Not LevelColumns Is Nothing Then
                    If LevelColumns.Count > 0 AndAlso LevelColumns.Count >= arr.Length Then
                        ' Snapshot shortcut: the values come from the stored variable, and the
                        ' method exits before the query and before any accumulator change.
                        If LevelColumns.Count = arr.Length AndAlso Not ds.Tables(strNivel) Is Nothing AndAlso ds.Tables(strNivel).Rows.Count > 0 Then
                            dt_Nivel.ImportRow(ds.Tables(strNivel).Rows(0))
                            newRow = Me._Presentation.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = Encabezado
                            newRow(ResourceStrings2.Lookup(889325591)) = strNivel
                            newRow(ResourceStrings2.Lookup(889325605)) = strDepto
                            ' Acumular y escribir el acumulado 
                            acumular(newRow, dt_Nivel, dt_Dep100)
                            Me._Presentation.Rows.Add(newRow)
                            Exit Sub
                        End If

                        ' Segment i filters LevelColumns(i). Example: a two-segment coordinate
                        ' against three level columns filters the first two level columns and
                        ' leaves the third to be grouped.
                        For i = 0 To arr.Length - 1
                            col = dtStruct.Columns(LevelColumns(i).ColumnName.Trim)
                            typeCol = col.DataType.ToString.Trim
                            ' For the two looked-up type names, the value goes into a quoted
                            ' literal with apostrophes doubled; any other type goes through
                            ' NumericLiteral. The looked-up joiner is placed before each term
                            ' except the first.
                            If typeCol = ResourceStrings2.Lookup(889327470) Or typeCol = ResourceStrings2.Lookup(889327362) Then
                                Condicion = Condicion & IIf(Condicion.Trim <> String.Empty, ResourceStrings2.Lookup(889354974) & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & arr(i).Trim.Replace("'", "''") & ResourceStrings2.Lookup(889373164), LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & arr(i).Trim.Replace("'", "''") & ResourceStrings2.Lookup(889373164))
                            Else
                                ' NumericLiteral throws FormatException for a non-numeric segment;
                                ' the outer handler rethrows it with a prefix.
                                Condicion = Condicion & IIf(Condicion.Trim <> String.Empty, ResourceStrings2.Lookup(889354974) & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(arr(i)), LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(arr(i)))
                            End If
                        Next

                        ' añadir el filtro por departamento 
                        If strDepto.Trim <> String.Empty AndAlso Not DepartmentColumns Is Nothing AndAlso DepartmentColumns.Count > 0 Then
                            col = dtStruct.Columns(DepartmentColumns(0).ColumnName.Trim)
                            typeCol = col.DataType.ToString.Trim
                            If typeCol = ResourceStrings2.Lookup(889327470) Or typeCol = ResourceStrings2.Lookup(889327362) Then
                                Condicion = Condicion & IIf(Condicion.Trim <> String.Empty, ResourceStrings2.Lookup(889354974) & DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & strDepto.Trim.Replace("'", "''") & ResourceStrings2.Lookup(889373164), DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & strDepto.Trim.Replace("'", "''") & ResourceStrings2.Lookup(889373164))
                            Else
                                Condicion = Condicion & IIf(Condicion.Trim <> String.Empty, ResourceStrings2.Lookup(889354974) & DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(strDepto), DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(strDepto))
                            End If
                        End If

                        ' The select list starts with the deepest level column, together with its
                        ' description column when one is configured.
                        If LevelColumns(LevelColumns.Count - 1).DescriptionColumn.Trim <> String.Empty Then
                            strCampos = strCampos & LevelColumns(LevelColumns.Count - 1).ColumnName.Trim & ResourceStrings2.Lookup(889327407) & LevelColumns(LevelColumns.Count - 1).DescriptionColumn.Trim & ResourceStrings2.Lookup(889327413)
                        Else
                            strCampos = strCampos & LevelColumns(LevelColumns.Count - 1).ColumnName.Trim & ResourceStrings2.Lookup(889327413)
                        End If

                        Dim strGroupBy As String = String.Empty
                        Dim j As Integer
                        Dim dtRow As DataTable
                        Dim dr As DataRow
                        ' Every level column, not only the filtered ones, goes into this list,
                        ' joined by a looked-up separator.
                        For j = 0 To LevelColumns.Count - 1
                            strGroupBy = strGroupBy & IIf(strGroupBy.Trim = String.Empty, LevelColumns(j).ColumnName.Trim, ResourceStrings2.Lookup(889326800) & LevelColumns(j).ColumnName.Trim)
                        Next
                        If strGroupBy.Trim <> String.Empty Then
                            strCampos = strCampos & ResourceStrings2.Lookup(889374719) & strGroupBy & ResourceStrings2.Lookup(889326816)
                        End If

                        ' Every accumulator column name is appended to the select list, so the
                        ' result carries one value per data column.
                        For Each col In dt_Nivel.Columns
                            strCampos = strCampos & IIf(strCampos.Trim <> String.Empty, ResourceStrings2.Lookup(889374719) & col.ColumnName, col.ColumnName)
                        Next

                        ' The statement is assembled from looked-up fragments, the select list,
                        ' the workspace table name and the condition, then run against the system
                        ' connection string.
                        dt_Nivel = SQLDisconectedSchema.ExecuteDatatable(ResourceStrings2.Lookup(889326838) & strCampos & ResourceStrings2.Lookup(889326720) & WorkSpace.TableName & ResourceStrings2.Lookup(889326739) & Condicion, CONFIG.SystemConnectionString)
                        If Not dt_Nivel Is Nothing AndAlso dt_Nivel.Rows.Count > 0 Then
                            ' Each result row is imported into an accumulator-shaped table, where
                            ' columns are matched by name, written as a presentation row, and then
                            ' added to the running total. The accumulator therefore ends up as the
                            ' sum of all groups.
                            For Each dr In dt_Nivel.Rows
                                dtRow = Me._acumulator.Clone
                                dtRow.ImportRow(dr)
                                newRow = Me._Presentation.NewRow
                                ' Heading and coordinate come from two result columns read by
                                ' looked-up names; the department column repeats the requested
                                ' department.
                                newRow(ResourceStrings2.Lookup(889325571)) = dr(ResourceStrings2.Lookup(889326749)).ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325591)) = dr(ResourceStrings2.Lookup(889326772)).ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = strDepto
                                acumular(newRow, dtRow, dt_Dep100)
                                Me._Presentation.Rows.Add(newRow)
                                acumula_Nivel1(dtRow)
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889326662) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Clear removes rows but keeps the columns, so the next addition seeds a fresh total.
    ''' </summary>
    Private Sub limpiar_Acumulador()
        Try
            If Not Me._acumulator Is Nothing Then
                Me._acumulator.Clear()
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889326698) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' For each column of dt_Valores, writes the value from its first row into newRow and the
    ''' matching percentage column as value divided by the same column of dt_Total. Example: value
    ''' 25, total 200 gives 0.125. newRow must have both columns for every dt_Valores column.
    ''' </summary>
    Private Sub acumular(newRow As DataRow, dt_Valores As DataTable, dt_Total As DataTable)
        Try
            If Not dt_Valores Is Nothing AndAlso dt_Valores.Rows.Count > 0 AndAlso Not newRow Is Nothing Then
                For Each col As DataColumn In dt_Valores.Columns
                    Try
                        ' DBNull and NaN values are written as 0; a value CDbl cannot convert
                        ' throws and is handled by the catch below.
                        newRow(col.ColumnName.Trim) = IIf(Not IsDBNull(dt_Valores.Rows(0)(col.ColumnName.Trim)) AndAlso Not Double.IsNaN(CDbl(dt_Valores.Rows(0)(col.ColumnName.Trim))), dt_Valores.Rows(0)(col.ColumnName.Trim), 0)
                        ' The percentage is computed only when both values are numeric and the
                        ' total, rounded to an integer, is nonzero. A total such as 0.4 rounds to 0 and gives
                        ' a 0 percentage.
                        If Not IsDBNull(dt_Valores.Rows(0)(col.ColumnName.Trim)) AndAlso IsNumeric(dt_Valores.Rows(0)(col.ColumnName.Trim)) AndAlso Not dt_Total Is Nothing AndAlso dt_Total.Rows.Count > 0 AndAlso Not IsDBNull(dt_Total.Rows(0)(col.ColumnName.Trim)) AndAlso IsNumeric(dt_Total.Rows(0)(col.ColumnName.Trim)) AndAlso Math.Round(CDbl(dt_Total.Rows(0)(col.ColumnName.Trim))) <> 0 Then
                            newRow(col.ColumnName.Trim & ResourceStrings2.Lookup(889326004)) = dt_Valores.Rows(0)(col.ColumnName.Trim) / dt_Total.Rows(0)(col.ColumnName.Trim)
                        Else
                            newRow(col.ColumnName.Trim & ResourceStrings2.Lookup(889326004)) = 0
                        End If
                    Catch ex As Exception
                        ' Any failure for a column zeroes both its value and its percentage.
                        newRow(col.ColumnName.Trim) = 0
                        newRow(col.ColumnName.Trim & ResourceStrings2.Lookup(889326004)) = 0
                    End Try
                Next
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889326604) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one of three things: a DataTable for the next level down when the coordinate has
    ''' fewer segments than there are level columns; an Integer document id when it has exactly as
    ''' many and a detail book and document column are configured; otherwise Nothing. saldoTotal
    ''' supplies the denominators for percentages and ColDesc the heading of the first row.
    ''' </summary>
    Public Function GetDrillDownTable(valAcum As String, Depto As String, saldoTotal As DataTable, ColDesc As String) As Object
        Dim arr() As String
        Dim dtStruct As DataTable
        Dim i As Integer
        Dim newRow As DataRow
        Dim Condicion As String = String.Empty
        Dim newTable As DataTable
        Dim ORDERBY As String = String.Empty
        Dim typeCol As String
        Dim drUnico As DataRow
        Dim strSearch As String
        Dim j As Integer
        Dim res As Object
        Dim rows() As DataRow
        Dim strDescSearch As String
        Dim dtDetail As DataTable
        Dim dpresults As DataTable
        Dim col As DataColumn
        Dim strDescripcion As String
        Dim dt As DataTable
        Dim dtFill As DataTable
        Dim strColumna As String = String.Empty
        strDescripcion = String.Empty
        strSearch = String.Empty
        Dim strSumColumns As String = String.Empty
        strDescSearch = String.Empty
        res = Nothing
        Try
            If valAcum.Trim <> String.Empty Then
                dtStruct = Functions.getTableSchema(WorkSpace.TableName)
                arr = Split(valAcum, ResourceStrings2.Lookup(889324022), -1, CompareMethod.Binary)
                ' Example: with three level columns, a one-segment coordinate drills to the second
                ' level, and a three-segment coordinate goes to the document branch below.
                If arr.Length > 0 AndAlso (LevelColumns.Count > 0 AndAlso arr.Length < LevelColumns.Count) Then
                    For i = 0 To arr.Length - 1
                        ORDERBY = ORDERBY & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889326644)
                        ' Each filtered level column is added to the select list and to the sort
                        ' order, in level order.
                        strSearch = strSearch & ResourceStrings2.Lookup(889326652) & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327072)
                        typeCol = dtStruct.Columns(LevelColumns(i).ColumnName.Trim).DataType.ToString.Trim
                        If typeCol = ResourceStrings2.Lookup(889327470) Or typeCol = ResourceStrings2.Lookup(889327362) Then
                            Condicion = Condicion & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & arr(i).Replace("'", "''") & ResourceStrings2.Lookup(889326989)
                        Else
                            Condicion = Condicion & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(arr(i)) & ResourceStrings2.Lookup(889354974)
                        End If
                    Next
                    ' Keeps all but the final five characters, removing what the last loop pass
                    ' appended after its term.
                    Condicion = Mid(Condicion, 1, Condicion.Length - 5)

                    ' After the loop i equals the segment count, which the outer test keeps below
                    ' LevelColumns.Count, so LevelColumns(i) is the next, deeper level that the
                    ' query groups by.
                    If i <= LevelColumns.Count - 1 Then
                        strSearch = strSearch & ResourceStrings2.Lookup(889326652) & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889326919)
                        ORDERBY &= LevelColumns(i).ColumnName.Trim
                        strColumna = LevelColumns(i).ColumnName.Trim
                        strDescripcion = LevelColumns(i).DescriptionColumn.Trim
                        ' When the deeper level has a description column it is selected and also
                        ' added to the sort order; otherwise only the code column is selected.
                        If strDescripcion <> String.Empty Then
                            strDescSearch = strDescSearch & ResourceStrings2.Lookup(889326652) & strColumna & ResourceStrings2.Lookup(889326966) & strDescripcion & ResourceStrings2.Lookup(889326909)
                            ORDERBY = ORDERBY & ResourceStrings2.Lookup(889374719) & strDescripcion
                        Else
                            strDescSearch = strDescSearch & ResourceStrings2.Lookup(889326652) & strColumna & ResourceStrings2.Lookup(889328368)
                        End If

                        ' añadir el filtro por departamento 
                        If Depto <> String.Empty AndAlso Not DepartmentColumns Is Nothing AndAlso DepartmentColumns.Count > 0 Then
                            typeCol = dtStruct.Columns(DepartmentColumns(0).ColumnName.Trim).DataType.ToString.Trim
                            If typeCol = ResourceStrings2.Lookup(889327470) Or typeCol = ResourceStrings2.Lookup(889327362) Then
                                Condicion = Condicion & ResourceStrings2.Lookup(889354974) & DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & Depto.Replace("'", "''") & ResourceStrings2.Lookup(889373164)
                            Else
                                Condicion = Condicion & ResourceStrings2.Lookup(889354974) & DepartmentColumns(0).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(Depto)
                            End If
                        End If

                        ' One summed expression per data column, aliased with the data column's
                        ' own name, so result columns line up with accumulator columns.
                        If Not DataColumns Is Nothing AndAlso DataColumns.Count > 0 Then
                            For i = 0 To DataColumns.Count - 1
                                strSumColumns = strSumColumns & ResourceStrings2.Lookup(889328268) & DataColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889328287) & DataColumns(i).ColumnName.Trim
                            Next
                        End If

                        ' The statement combines the description, level and summed columns with
                        ' the workspace table, the filter and the ORDER BY built above.
                        dt = SQLDisconectedSchema.ExecuteDatatable(ResourceStrings2.Lookup(889327000) & strDescSearch & strSearch & strSumColumns & ResourceStrings2.Lookup(889327018) & WorkSpace.TableName & ResourceStrings2.Lookup(889328299) & Condicion & ResourceStrings2.Lookup(889328308) & ORDERBY, CONFIG.SystemConnectionString)
                        If dt.Rows.Count > 0 Then

                            ' añadir la descripción del identificador
                            If dt.Rows.Count = 1 Then
                                drUnico = dt.Rows(0)
                                If drUnico(ResourceStrings2.Lookup(889325571)).ToString.Trim = String.Empty Then
                                    ' hacer el acumulado 
                                    For Each colAcum As DataColumn In Me._acumulator.Columns
                                        ' Math.Round rounds to the nearest integer, with halves going to
                                        ' even. An amount of 0.4 or 0.5 therefore counts as zero
                                        ' here and does not trigger the recursion.
                                        If Not IsDBNull(drUnico.Item(colAcum.ColumnName.Trim)) AndAlso IsNumeric(drUnico.Item(colAcum.ColumnName.Trim)) AndAlso Math.Round(CDbl(drUnico.Item(colAcum.ColumnName.Trim))) <> 0 Then
                                            ' The new total table has the accumulator's shape and
                                            ' holds this row's values, so percentages one level
                                            ' down are shares of this row.
                                            dtFill = Acumulator.Clone

                                            Dim drFill As DataRow = dtFill.NewRow

                                            For Each col_fill As DataColumn In dtFill.Columns
                                                drFill.Item(col_fill.ColumnName.Trim) = drUnico.Item(col_fill.ColumnName.Trim)
                                            Next
                                            dtFill.Rows.Add(drFill)
                                            ' The first column that passes the test starts the
                                            ' recursion and its result is returned at once.
                                            res = GetDrillDownTable(drUnico.Item(ResourceStrings2.Lookup(889328202)).ToString.Trim, Depto, dtFill, drUnico.Item(ResourceStrings2.Lookup(889328216)).ToString.Trim)
                                            Return res

                                        End If
                                    Next
                                End If
                            End If
                            ' The output has the presentation's columns: a header row with
                            ' ColDesc, one row per group sorted by the first column, an empty
                            ' separator row, then a total row.
                            newTable = Me._Presentation.Clone
                            newRow = newTable.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = ColDesc.Trim
                            newRow(ResourceStrings2.Lookup(889325591)) = ColDesc.Trim
                            newRow(ResourceStrings2.Lookup(889325605)) = Depto.Trim
                            newTable.Rows.Add(newRow)
                            newRow = newTable.NewRow
                            dpresults = Me._acumulator.Clone
                            ' An empty filter selects every row; the sort is on the first fixed
                            ' column, which holds the heading.
                            rows = dt.Select(String.Empty, ResourceStrings2.Lookup(889325571))
                            For j = 0 To rows.Length - 1
                                dpresults.Clear()
                                newRow = newTable.NewRow
                                ' A non-blank heading is prefixed with a looked-up string; a blank
                                ' one is replaced by a looked-up literal.
                                newRow(ResourceStrings2.Lookup(889325571)) = IIf(rows(j).Item(ResourceStrings2.Lookup(889325571)).ToString.Trim <> String.Empty, ResourceStrings2.Lookup(889327407) & rows(j).Item(ResourceStrings2.Lookup(889325571)).ToString.Trim, ResourceStrings2.Lookup(889328236))
                                newRow(ResourceStrings2.Lookup(889325591)) = rows(j).Item(ResourceStrings2.Lookup(889325591)).ToString.Trim
                                newRow(ResourceStrings2.Lookup(889325605)) = Depto.Trim

                                Dim newrowtmp As DataRow = dpresults.NewRow
                                ' poblar la tabla de resultados 
                                For Each col In dpresults.Columns
                                    Try
                                        newrowtmp.Item(col.ColumnName) = rows(j).Item(col.ColumnName)
                                    Catch ex As Exception

                                    End Try
                                Next
                                dpresults.Rows.Add(newrowtmp)

                                ' Percentages are shares of saldoTotal, the totals the caller
                                ' passed in or the recursion supplied.
                                acumular(newRow, dpresults, saldoTotal)
                                newTable.Rows.Add(newRow)
                            Next

                            newRow = newTable.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = String.Empty
                            newRow(ResourceStrings2.Lookup(889325591)) = String.Empty
                            newRow(ResourceStrings2.Lookup(889325605)) = String.Empty
                            newTable.Rows.Add(newRow)
                            newRow = newTable.NewRow
                            newRow(ResourceStrings2.Lookup(889325571)) = ResourceStrings2.Lookup(889328255) & ColDesc.Trim
                            newRow(ResourceStrings2.Lookup(889325591)) = valAcum
                            newRow(ResourceStrings2.Lookup(889325605)) = Depto
                            ' Dividing the total by itself gives 1 in each percentage column whose
                            ' total rounds to a nonzero value, and 0 otherwise. Example: total 500
                            ' gives 1.
                            acumular(newRow, saldoTotal, saldoTotal)
                            newTable.Rows.Add(newRow)

                            res = newTable
                        End If
                    End If
                ElseIf arr.Length = LevelColumns.Count AndAlso DetailsBookId > 0 AndAlso Not String.IsNullOrEmpty(DocumentIdColumnName) Then
                    Dim colExist As Boolean = False
                    For Each col In dtStruct.Columns
                        If col.ColumnName.Trim.ToUpper() = DocumentIdColumnName.Trim.ToUpper Then
                            colExist = True
                            Exit For
                        End If
                    Next
                    If Not colExist Then
                        Return Nothing
                    End If
                    For i = 0 To arr.Length - 1
                        ORDERBY = ORDERBY & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889326644)
                        strSearch = strSearch & ResourceStrings2.Lookup(889326652) & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327072)
                        typeCol = dtStruct.Columns(LevelColumns(i).ColumnName.Trim).DataType.ToString.Trim
                        If typeCol = ResourceStrings2.Lookup(889327470) Or typeCol = ResourceStrings2.Lookup(889327362) Then
                            Condicion = Condicion & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327380) & arr(i).Replace("'", "''") & ResourceStrings2.Lookup(889326989)
                        Else
                            Condicion = Condicion & LevelColumns(i).ColumnName.Trim & ResourceStrings2.Lookup(889327393) & NumericLiteral(arr(i)) & ResourceStrings2.Lookup(889354974)
                        End If
                    Next
                    ' The same trimming as above removes what follows the last level term.
                    Condicion = Mid(Condicion, 1, Condicion.Length - 5)

                    dtDetail = SQLDisconectedSchema.ExecuteDatatable(ResourceStrings2.Lookup(889327000) & DocumentIdColumnName.Trim & ResourceStrings2.Lookup(889327018) & WorkSpace.TableName & ResourceStrings2.Lookup(889327029) & Condicion, CONFIG.SystemConnectionString)
                    ' Only a positive whole number read from the first row is returned; a null,
                    ' non-numeric or non-positive value leaves the result Nothing.
                    If dtDetail.Rows.Count > 0 AndAlso Not IsDBNull(dtDetail.Rows(0).Item(DocumentIdColumnName.Trim)) AndAlso IsNumeric(dtDetail.Rows(0).Item(DocumentIdColumnName.Trim).ToString.Trim) AndAlso CInt(dtDetail.Rows(0).Item(DocumentIdColumnName.Trim)) > 0 Then
                        res = CInt(dtDetail.Rows(0).Item(DocumentIdColumnName.Trim))
                    End If
                End If
            End If

        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889328138) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Returns a local path to the formatted Excel file. With a configured path that is published,
    ''' the attachment stored for this dashboard Id is downloaded into a temp folder under the
    ''' current directory, falling back to the configured path when no attachment exists. With a
    ''' configured path that is not published, that path is returned as is.
    ''' </summary>
    Public Function DownloadFormattedExcelFile() As String

        Dim localfilefullpath As String = String.Empty
        Dim appTempPath As String = Environment.CurrentDirectory & ResourceStrings2.Lookup(889328178)


        Try

            If String.IsNullOrEmpty(FormattedXlsFullPath) = False Then

                Dim xlsfileinfo As New IO.FileInfo(FormattedXlsFullPath)

                If FormattedXlsIsPublished Then

                    Dim engine As New CLS_FileAttach
                    Dim FileAttach As EntityObjects.CLS_FileAttachInfo = engine.GetFileAttach(ResourceStrings2.Lookup(889328587), Id, False)


                    If FileAttach.Id > 0 Then

                        ' The shared temp folder is created on demand before downloading into it.
                        If IO.Directory.Exists(appTempPath) = False Then : IO.Directory.CreateDirectory(appTempPath) : End If

                        localfilefullpath = engine.DownloadFileData(FileAttach, appTempPath)
                    Else

                        ' No stored attachment for this Id, so the configured path is returned as
                        ' is.
                        localfilefullpath = FormattedXlsFullPath
                    End If
                Else

                    localfilefullpath = FormattedXlsFullPath
                End If
            Else
                'para usuarios
                appTempPath = Environment.CurrentDirectory & ResourceStrings2.Lookup(889328596) & gUsuario.Login & ResourceStrings2.Lookup(889328614)
                Dim engine As New CLS_FileAttach
                Dim FileAttach As EntityObjects.CLS_FileAttachInfo = engine.GetFileAttach(ResourceStrings2.Lookup(889328587), Id, False)


                If FileAttach.Id > 0 Then
                    localfilefullpath = engine.DownloadFileData(FileAttach, appTempPath)
                End If

            End If

        Catch ex As Exception
            Dim ErrMessage As String = ResourceStrings2.Lookup(889328639) & ex.Message
            Console.WriteLine(ErrMessage)

            Throw New Exception(ErrMessage)
        End Try

        Return localfilefullpath

    End Function

    Public Function GetSimpleHelpTable() As DataTable

        Try

            ' Runs a fixed looked-up statement against the system connection string and returns
            ' its rows; failures are rethrown with a formatted message.
            Return SqlHelper.ExecuteDatatable(ResourceStrings2.Lookup(889328558), CONFIG.SystemConnectionString)

        Catch ex As Exception
            Dim ErrMessage As String = String.Format(ResourceStrings2.Lookup(889328401), ex.Message)
            Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)

        End Try
    End Function

    ''' <summary>
    ''' Writes the same table twice, first to the per-user temp folder and then to the shared temp
    ''' folder, creating each folder as needed. A null or empty table, or a blank file name, writes
    ''' nothing.
    ''' </summary>
    Shared Function ExportDashBoardPresentation2Excel(dt As DataTable, FileName As String) As Integer
        Try

            If (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 AndAlso (Not FileName Is Nothing) AndAlso FileName.Trim <> String.Empty Then
                Dim appTempPath As String = mod_path_(Environment.CurrentDirectory & ResourceStrings2.Lookup(889328596) & gUsuario.Login & ResourceStrings2.Lookup(889328614))
                If Not IO.Directory.Exists(appTempPath) Then IO.Directory.CreateDirectory(appTempPath)
                Save2ExcelFile(dt, appTempPath, FileName)

                appTempPath = mod_path_(Environment.CurrentDirectory & ResourceStrings2.Lookup(889328178))
                If Not IO.Directory.Exists(appTempPath) Then IO.Directory.CreateDirectory(appTempPath)
                Save2ExcelFile(dt, appTempPath, FileName)
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format(ResourceStrings2.Lookup(889328445), ex.Message))
            ' Unlike the other methods, this handler rethrows the caught exception itself instead
            ' of wrapping its message.
            Throw ex

        End Try

    End Function
#End Region
#Region "Metodos Privados"

    ''' <summary>
    ''' Only text that parses as an invariant-culture decimal is turned back into a literal, so
    ''' nothing else reaches the SQL text. Example: " 12.50 " becomes "12.50" and "1e3" becomes
    ''' "1000". A thousands separator such as "1,000" is rejected, as are Nothing and any
    ''' non-numeric text, with FormatException.
    ''' </summary>
    Private Shared Function NumericLiteral(value As String) As String
        Dim number As Decimal
        If value Is Nothing OrElse Not Decimal.TryParse(value.Trim, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New FormatException()
        End If
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Builds a schema copy of dt that holds one blank row.
    ''' </summary>
    Private Shared Sub TableWithoutRows(dt As DataTable)
        Try
            If Not dt Is Nothing Then
                Dim dt_return As DataTable = dt.Clone
                dt_return.Rows.Add(dt_return.NewRow)
            End If

        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327866) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Builds a search record from the filter by copying only the fields that differ from a freshly
    ''' constructed instance, so fields left at their defaults match anything. Example: a filter
    ''' with only Id = 7 searches by Id alone. A value equal to the default, such as Id 0, MenuType
    ''' Menu or Status Active, can therefore not be searched for.
    ''' </summary>
    Public Shared Function FindBy(DashBoard As CLS_DashBoard) As List(Of CLS_DashBoard)
        Dim res As List(Of CLS_DashBoard) = Nothing
        Try
            If Not DashBoard Is Nothing Then
                Dim finder As New CLS_DashBoard
                Dim efinder As New CLS_EFCONF20
                With DashBoard
                    If .ConfigurationTable.Trim.ToUpper <> finder.ConfigurationTable.Trim.ToUpper Then : efinder.NomRep20 = .ConfigurationTable : End If
                    If .DetailsBookId <> finder.DetailsBookId Then : efinder.BloqDet20 = .DetailsBookId : End If
                    If .DetailViewId <> finder.DetailViewId Then : efinder.VistaDet20 = .DetailViewId : End If
                    If .DocumentIdColumnName.Trim.ToUpper <> finder.DocumentIdColumnName.Trim.ToUpper Then : efinder.ColNumDoc20 = .DocumentIdColumnName : End If
                    If .ExcelPath.Trim.ToUpper <> finder.ExcelPath.Trim.ToUpper Then : efinder.RutaXls20 = .ExcelPath : End If
                    If .FormattedXlsFullPath.Trim.ToUpper <> finder.FormattedXlsFullPath.Trim.ToUpper Then : efinder.XlsFormateado20 = .FormattedXlsFullPath : End If
                    If .Id <> finder.Id Then : efinder.Id = .Id : End If
                    If .Name.Trim.ToUpper <> finder.Name.Trim.ToUpper Then : efinder.Nombre20 = .Name : End If
                    If .ParentId <> finder.ParentId Then : efinder.Menu20 = .ParentId : End If
                    If .StoredProcedureName.Trim.ToUpper <> finder.StoredProcedureName.Trim.ToUpper Then : efinder.Procedure20 = .StoredProcedureName : End If
                    If .WorkSpaceId <> finder.WorkSpaceId Then : efinder.Cvebloq20 = .WorkSpaceId : End If
                    ' Enum values go back to the same looked-up codes that Load recognises, so a
                    ' found record maps to the same MenuType and Status.
                    If .MenuType <> finder.MenuType Then : efinder.ForRep20 = IIf(.MenuType = eMenuType.Menu, ResourceStrings2.Lookup(889345429), ResourceStrings2.Lookup(889346949)) : End If
                    If .Status <> finder.Status Then : efinder.Estatus = IIf(.Status = eStatus.Active, ResourceStrings2.Lookup(889378252), ResourceStrings2.Lookup(889367941)) : End If
                End With

                ' Each matching record is wrapped in a new dashboard through the record
                ' constructor, and null entries are skipped.
                Dim res_dash As List(Of CLS_EFCONF20) = CLS_EFCONF20.FindBy(efinder)
                If Not res_dash Is Nothing Then
                    If res_dash.Count > 0 Then
                        Dim resCreateds As New List(Of CLS_DashBoard)
                        For Each item As CLS_EFCONF20 In res_dash
                            If Not item Is Nothing Then
                                resCreateds.Add(New CLS_DashBoard(item))
                            End If
                        Next

                        ' An empty search result leaves res as Nothing rather than an empty list.
                        res = resCreateds

                    End If
                End If
            End If
        Catch ex As Exception
            Dim strError As String = ResourceStrings2.Lookup(889327780) & ex.Message
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Menu is 0, the default, which Load keeps when a record's code matches neither case.
    ''' </summary>
    Public Enum eMenuType As Integer
        Menu = 0
        DashBoard = 1
    End Enum

    ''' <summary>
    ''' Active is 0, the default, which Load keeps when the status code matches neither case.
    ''' </summary>
    Public Enum eStatus As Integer
        Active = 0
        Deleted = 1
    End Enum

End Class
End Namespace
