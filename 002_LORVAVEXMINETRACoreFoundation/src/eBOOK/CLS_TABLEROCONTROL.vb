Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
    ''' <summary>
    ''' Represents one dashboard record from the book database, keyed by the id passed to the
    ''' constructor. getConfTablero copies the record's columns into the private fields behind the
    ''' properties and builds the workspace. getTableroInformation loads the level, department,
    ''' breakdown and formula definitions, and getDashBoardPresentation turns the configuration
    ''' table rows into an output DataTable with running totals. Shared members copy dashboards,
    ''' generate the per-dashboard stored procedure, export to Excel and check names. Caught errors
    ''' are either shown in message boxes or swallowed, and no handler in this class rethrows.
    ''' </summary>
    Public Class CLS_TABLEROCONTROL
        ''' <summary>
        ''' Filled from the record's ID column by getConfTablero and exposed through Id. It stays 0
        ''' when the record was never loaded, and the Excel export uses it in file names.
        ''' </summary>
        Dim _id As Integer
        ''' <summary>
        ''' Result of the single-record query in getConfTablero. Only row 0 is read, and
        ''' getAreaTrabajo reads the area from it directly.
        ''' </summary>
        Dim _dtConfiguraciones As DataTable
        ''' <summary>
        ''' Rows returned by the information stored procedure for this dashboard. The getTabla
        ''' methods, ValidateConfigFile, CreateDTStructureDashBoard and both saldo lookups select
        ''' subsets of it with filter expressions, so it must be loaded before a presentation is
        ''' built.
        ''' </summary>
        Dim _dtTableroInformation As DataTable
        ''' <summary>
        ''' Dashboard key used in every instance query; the loading and delete methods do nothing
        ''' when it is zero or negative.
        ''' </summary>
        Dim _idtablero As Integer
        Dim _AllowZeros As Boolean
        ''' <summary>
        ''' Name of the configuration table. getConfigTable selects straight from a table with this
        ''' name, and generateExcelFile reads the history rows from it.
        ''' </summary>
        Dim _archConfiguracion As String = String.Empty
        Dim _cveareatrabajo As Integer
        Dim _nombre As String = String.Empty
        Dim _menu As Integer
        ''' <summary>
        ''' Name of the dashboard's stored procedure. When it is blank, getDataTableFilterByIndex
        ''' sums values out of _DashBoardData; when it is set, values are read from
        ''' _DtSourceDatStoredProcedure instead.
        ''' </summary>
        Dim _storedkproccedure As String = String.Empty
        ''' <summary>
        ''' Declared as String but initialised with the number -1, so it holds the text "-1" until
        ''' getConfTablero loads the ESTATUS column.
        ''' </summary>
        Dim _estatus As String = -1 'INACTIVA
        Dim _tipo As String = String.Empty
        Dim _RutaXls As String = String.Empty
        Dim _XLSconFormatos As String = String.Empty
        Dim _maximoDetalleERP As Boolean = False
        Dim _BloqueDetalle As Integer
        Dim _VistaDetalleUniversal As Integer
        Dim _NombreColumnaNumDocUniversal As String = String.Empty
        Dim _StoretProcedureUNiversal As String = String.Empty
        Dim _EstandarAspectUniversal As String = String.Empty
        Dim _CrystalReportsPath As String = String.Empty
        Dim _maximoDetalleCaroneERP As Boolean = False
        Dim _idReportCaroneERP As Integer
        ''' <summary>
        ''' Built at the end of getConfTablero from the area key. ExecutePrincipalSP, the department
        ''' query and SaveaCopy read its table name, so those paths need a successfully loaded
        ''' record.
        ''' </summary>
        Dim _WorkSpace As CLS_WORKSPACE
        ''' <summary>
        ''' Cache for GetAyudaTableros, filled on the first successful call.
        ''' </summary>
        Dim _AyudaTableros As DataTable
        ''' <summary>
        ''' Cache of the configuration table rows. Once it is filled, getConfigTable returns it
        ''' without querying again, so a later change through ARCHIVOCONFIGURACION does not reload
        ''' it.
        ''' </summary>
        Dim _DtConfigurationFileTable As DataTable
        ''' <summary>
        ''' Result of the stored procedure run by ExecutePrincipalSP; it stays Nothing when no
        ''' procedure could be run.
        ''' </summary>
        Dim _DtSourceDatStoredProcedure As DataTable
        ''' <summary>
        ''' Output of the presentation: five text columns, a value and a percentage column per
        ''' breakdown field, and the formula columns. Its columns are created once per instance, and
        ''' its rows are rebuilt by every YLoadDataDashBoard call.
        ''' </summary>
        Dim _DashBoardData As DataTable
        ''' <summary>
        ''' Schema template holding one Double column per breakdown field. Saldo tables are cloned
        ''' from it, so every saldo row carries exactly those columns.
        ''' </summary>
        Dim _DashBoardAcum As DataTable
        ''' <summary>
        ''' Holds the running total in Tables(0). The accumulator helpers take a 1-based index, so
        ''' callers pass 1 and the code reads Tables(_IdxSaldo - 1).
        ''' </summary>
        Dim _DSAcumulador As DataSet
        ''' <summary>
        ''' Saldo tables stored under grouping names by AddSaldos2DashBoard. Both lookups check it
        ''' first, so a key equal to a grouping name resolves to the stored total instead of being
        ''' computed.
        ''' </summary>
        Dim _DSCatalogos As DataSet
        ''' <summary>
        ''' Cache of computed saldo rows, each table named by the key, CHR_POTE and the department
        ''' or method value. A key is computed once, and later lookups reuse the cached row.
        ''' </summary>
        Dim _DSSaldos As DataSet
        ''' <summary>
        ''' Replaced at the end of YLoadDataDashBoard by a copy of the finished output table.
        ''' </summary>
        Dim _SourcePrincipal As DataTable

        ''' <summary>
        ''' Stores the id only. No query runs, so the properties keep their defaults until
        ''' getConfTablero is called.
        ''' </summary>
        Public Sub New(IDTABLERO As Integer)
            _idtablero = IDTABLERO
        End Sub

        ''' <summary>
        ''' Conexion {BOOK}
        ''' Conec a la BD de aeBook para realizar extracciones de info relacionadas a los Tableros Cocontructor y Control
        ''' </summary>
        ''' <param name="IDTABLERO"></param>
        ''' <param name="bObtenDatos"></param>
        ''' <remarks></remarks>
        Public Sub New(IDTABLERO As Integer, bObtenDatos As Boolean)
            _idtablero = IDTABLERO
            ' Loads the record before the information rows so that the fields and the workspace
            ' exist. Both tables created here are replaced by the query results when the id is
            ' positive, and they stay empty otherwise.
            If bObtenDatos Then
                _dtConfiguraciones = New DataTable("Configuraciones")
                Me.getConfTablero()
                _dtTableroInformation = New DataTable("Tablero")
                getTableroInformation()
            End If
        End Sub

        ''' <summary>
        ''' Set only from the loaded record, not from the constructor argument.
        ''' </summary>
        Public ReadOnly Property Id As Integer
            Get
                Return _id
            End Get
        End Property

        Public ReadOnly Property dtCONFIGURACION As DataTable
            Get
                ' Returns the cached configuration rows or triggers getConfigTable. That call can
                ' return Nothing when the configuration name is blank or the query fails.
                If _DtConfigurationFileTable IsNot Nothing Then
                    Return _DtConfigurationFileTable
                End If
                Return Me.getConfigTable
            End Get
        End Property

        Public Property ARCHIVOCONFIGURACION As String
            Get
                Return _archConfiguracion
            End Get
            Set(value As String)
                _archConfiguracion = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the whole information table, not only the level rows; getTablaNiveles returns
        ''' the filtered level rows.
        ''' </summary>
        Public ReadOnly Property GetNiveles As DataTable
            Get
                Return _dtTableroInformation
            End Get
        End Property

        ''' <summary>
        '''  {BOOK} Nombre del tablero
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property NOMBRE As String
            Get
                Return _nombre
            End Get
            Set(value As String)
                _nombre = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property getAreaTrabajo As Integer
            Get
                ' Reads the area from the loaded row rather than from _cveareatrabajo, so a value
                ' assigned through CVEAREATRABAJO is not reflected here. Returns 0 when nothing
                ' was loaded or the column is null.
                If _dtConfiguraciones IsNot Nothing AndAlso _dtConfiguraciones.Rows.Count > 0 AndAlso Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.cat.AREA)) Then
                    Return _dtConfiguraciones.Rows(0)(CN.cat.AREA)
                End If
                Return 0
            End Get
        End Property

        Public Property CVEAREATRABAJO As Integer
            Get
                Return _cveareatrabajo
            End Get
            Set(value As Integer)
                ' Changing the area here does not rebuild _WorkSpace, which keeps the area it was
                ' created with.
                _cveareatrabajo = value
            End Set
        End Property

        Public Property MENU As Integer
            Get
                Return _menu
            End Get
            Set(value As Integer)
                _menu = value
            End Set
        End Property

        Public Property TIPO As String
            Get
                Return _tipo
            End Get
            Set(value As String)
                _tipo = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ESTATUS As String
            Get
                Return _estatus
            End Get
            Set(value As String)
                _estatus = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property RUTAXLS As String
            Get
                Return _RutaXls
            End Get
            Set(value As String)
                _RutaXls = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property XLSFORMATEADO As String
            Get
                Return _XLSconFormatos
            End Get
            Set(value As String)
                _XLSconFormatos = value
            End Set
        End Property

        'Propiedades Reporteador Universal - Crystal Reports
        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property CrystalReports As String
            Get
                Return _CrystalReportsPath
            End Get
            Set(value As String)
                _CrystalReportsPath = value
            End Set
        End Property

        ''' <summary>
        '''  {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property maximoDetalleCaroneERP As Boolean
            Get
                Return _maximoDetalleCaroneERP
            End Get
            Set(value As Boolean)
                _maximoDetalleCaroneERP = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property idReportCaroneERP As Integer
            Get
                Return _idReportCaroneERP
            End Get
            Set(value As Integer)
                _idReportCaroneERP = value
            End Set
        End Property

        ''' <summary>
        '''  {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property STOREDPROCEDURE As String
            Get
                Return _storedkproccedure
            End Get
            Set(value As String)
                _storedkproccedure = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property BLOQUEDETALLE As Integer
            Get
                Return _BloqueDetalle
            End Get
            Set(value As Integer)
                _BloqueDetalle = value
            End Set
        End Property

        ''' <summary>
        ''' {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property VISTADETALLE As Integer
            Get
                Return _VistaDetalleUniversal
            End Get
            Set(value As Integer)
                _VistaDetalleUniversal = value
            End Set
        End Property

        ''' <summary>
        '''  {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property COLUMNANUMDOC As String
            Get
                Return _NombreColumnaNumDocUniversal
            End Get
            Set(value As String)
                _NombreColumnaNumDocUniversal = value
            End Set
        End Property

        ''' <summary>
        '''  {BOOK}
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ALLOWZEROS As Boolean
            Get
                Return _AllowZeros
            End Get
            Set(value As Boolean)
                ' Only changes the in-memory flag; update_AllowZeros is the member that also
                ' writes it to the database.
                _AllowZeros = value
            End Set
        End Property

        Public ReadOnly Property WorkSpace As CLS_WORKSPACE
            Get
                ' Nothing until getConfTablero finds the record.
                Return _WorkSpace
            End Get
        End Property


        ''' <summary>
        ''' Obtiene los datos generales de un tablero
        ''' </summary>
        ''' <remarks></remarks>
        Sub getConfTablero()
            Try
                ' A zero or negative id skips the query silently and leaves every field at its
                ' default.
                If _idtablero > 0 Then
                    Dim SQL As String = "SELECT * FROM BEC_CONTROLTABLEROCO_DTDA WHERE IDCONTROLTABLEROCO_DTDA = " & _idtablero

                    'Identificador de la tabla donde se almacenan los indicadores del tablero
                    _dtConfiguraciones = SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    ' Only the first returned row is read.
                    If _dtConfiguraciones IsNot Nothing AndAlso _dtConfiguraciones.Rows.Count > 0 Then
                        ' Numeric and boolean columns are assigned through implicit conversion. A
                        ' null ID throws, and the catch below then leaves the later fields and
                        ' _WorkSpace unset.
                        _id = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.ID)
                        ' ToString turns a DBNull into an empty string, so text columns need no
                        ' null check. The numeric and boolean columns below are checked with
                        ' IsDBNull and otherwise keep their defaults of 0 or False.
                        _nombre = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.NAME).ToString.Trim
                        _archConfiguracion = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CONFIG_FILE).ToString.Trim
                        _storedkproccedure = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.STOREDPROCEDURE).ToString.Trim

                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.cat.AREA)) Then
                            _cveareatrabajo = _dtConfiguraciones.Rows(0)(CN.cat.AREA)
                        End If

                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.FORM_ID)) Then
                            _menu = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.FORM_ID)
                        End If
                        _estatus = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.ESTATUS).ToString.Trim
                        _tipo = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.TIPO).ToString.Trim
                        _RutaXls = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.PATH_XLS).ToString.Trim
                        _XLSconFormatos = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.PATH_XLS_FORMAT).ToString.Trim
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL)) Then
                            _maximoDetalleERP = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL)
                        End If
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL_MODULE)) Then
                            _BloqueDetalle = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL_MODULE)
                        End If
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL_VIEW)) Then
                            _VistaDetalleUniversal = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOWN_ROLL_VIEW)
                        End If
                        _NombreColumnaNumDocUniversal = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.DOC_COLUMN).ToString.Trim
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.ALLOW_ZEROS)) Then
                            _AllowZeros = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.ALLOW_ZEROS)
                        End If
                        _EstandarAspectUniversal = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.STANDAR_ASPECT_UNIVERSAL).ToString.Trim
                        _CrystalReportsPath = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CR_PATH).ToString.Trim

                        ' _maximoDetalleCaroneERP is taken from the CR_CONECTION_FILE column, and
                        ' _idReportCaroneERP from CR_MODULE.
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CR_CONECTION_FILE)) Then
                            _maximoDetalleCaroneERP = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CR_CONECTION_FILE)
                        End If
                        If Not IsDBNull(_dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CR_MODULE)) Then
                            _idReportCaroneERP = _dtConfiguraciones.Rows(0)(CN.bookCoTableroValores.CR_MODULE)
                        End If
                        ' Created last so it receives the area read above, or 0 when that column
                        ' was null.
                        _WorkSpace = New CLS_WORKSPACE(_cveareatrabajo) 'se carga el Prof de Confi y el Workspace del usuario
                    Else
                        ' When no record matches, a warning is shown and the fields are left
                        ' untouched.
                        MessageBox.Show(MSG_TB_NODATA, MSG_TB_CONF_UP, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Inserta los datos generales al crear un nuevo tablero cocontrol
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Insert() As Integer
            Try
                ' Runs two checks in order: first a configuration object with a non-blank book
                ' connection string, then a non-blank name and configuration table. Each failed
                ' check only shows a message.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                    If _nombre.Trim = String.Empty OrElse _archConfiguracion.Trim = String.Empty Then
                        MessageBox.Show(MSG_TB_MISSDATA, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Else
                    MessageBox.Show(MSG_TB_NOBD, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_COULDNT_CREATE & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Runs the information stored procedure with the dashboard id. An empty result is reported
        ''' but kept, and ValidateConfigFile later rejects it before a presentation is built.
        ''' </summary>
        Private Sub getTableroInformation()
            Try
                If _idtablero > 0 Then
                    Dim SQL As String = "EXEC SP_BECTABLEROCO_DTDA_INFO_BYTABLERO " & _idtablero

                    _dtTableroInformation = SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    If _dtTableroInformation Is Nothing OrElse _dtTableroInformation.Rows.Count = 0 Then
                        MessageBox.Show(MSG_TB_NODATA, MSG_TB_CONF_UP, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(CFG_ERROR_1 & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Returns a detached copy of the level rows. Clone copies only the schema, Select applies
        ''' the CAMPOS_FILTRO_NIVELES filter over current rows sorted by the ID column, and
        ''' ImportRow copies each match. The result is Nothing when the information table is not
        ''' loaded, and an empty table when no row matches.
        ''' </summary>
        Public Function getTablaNiveles() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                Dim tmpdtResult = New DataTable
                If _dtTableroInformation IsNot Nothing Then
                    dtResult = _dtTableroInformation.Clone
                    Dim Rowlist() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_NIVELES, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    For ind = 0 To Rowlist.Length - 1
                        Dim objrowISim As DataRow = Rowlist(ind)
                        dtResult.ImportRow(objrowISim)
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function

        ''' <summary>
        ''' Same pattern as getTablaNiveles with the department filter; CreateDashBoardBaseSP uses
        ''' only the first row of this result.
        ''' </summary>
        Public Function getTablaDeptos() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                Dim tmpdtResult = New DataTable
                If _dtTableroInformation IsNot Nothing Then
                    dtResult = _dtTableroInformation.Clone
                    Dim Rowlist() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_DEPTOS, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    For ind = 0 To Rowlist.Length - 1
                        Dim objrowISim As DataRow = Rowlist(ind)
                        dtResult.ImportRow(objrowISim)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function

        ''' <summary>
        ''' Same pattern with the breakdown filter. These rows name the numeric columns that
        ''' CreateDTStructureDashBoard adds and CreateDashBoardBaseSP lists.
        ''' </summary>
        Public Function getTablaDatos() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                Dim tmpdtResult = New DataTable
                If _dtTableroInformation IsNot Nothing Then
                    dtResult = _dtTableroInformation.Clone
                    Dim Rowlist() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_DESGLOSE, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    For ind = 0 To Rowlist.Length - 1
                        Dim objrowISim As DataRow = Rowlist(ind)
                        dtResult.ImportRow(objrowISim)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function

        ''' <summary>
        ''' Same pattern with the formula filter, whose rows carry a column name and an expression
        ''' text.
        ''' </summary>
        Public Function getTablaFormulas() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                Dim tmpdtResult = New DataTable
                If _dtTableroInformation IsNot Nothing Then
                    dtResult = _dtTableroInformation.Clone
                    Dim Rowlist() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CONSULTASSQL, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    For ind = 0 To Rowlist.Length - 1
                        Dim objrowISim As DataRow = Rowlist(ind)
                        dtResult.ImportRow(objrowISim)
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function

        ''' <summary>
        ''' Queries the help table once per instance, ordered by IDHILFE, and returns the same
        ''' DataTable instance on later calls, so changes made by one caller are seen by the next. A
        ''' failed query leaves the cache Nothing, so the next call tries again.
        ''' </summary>
        Public Function GetAyudaTableros() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                If _AyudaTableros Is Nothing Then
                    Dim sqlQuery = "SELECT * FROM BEC_HILFE_TABLEROCONFIG_DTDA ORDER BY IDHILFE"
                    _AyudaTableros = SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                End If
                dtResult = _AyudaTableros
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function

        ''' <summary>
        ''' Deletes the dashboard's value rows, its data rows and finally its own record in one
        ''' batch, with the child tables before the parent row. Returns True when the helper reports
        ''' affected rows. A non-positive id or zero affected rows ends without Return, which yields
        ''' False.
        ''' </summary>
        Public Function deletelogic() As Boolean
            Dim sqlQuery As String = String.Empty
            Try
                If _idtablero > 0 Then
                    sqlQuery = ""
                    sqlQuery = sqlQuery & "DELETE FROM BEC_CONTROLTABLEROCO_DTDA_VALORES WHERE IDCONTROLTABLEROCO_DTDA = " & _idtablero & ";"
                    sqlQuery = sqlQuery & "DELETE FROM BEC_CONTROLTABLEROCO_DTDA_DATA WHERE IDCONTROLTABLEROCO_DTDA = " & _idtablero & ";"
                    sqlQuery = sqlQuery & "DELETE FROM BEC_CONTROLTABLEROCO_DTDA WHERE IDCONTROLTABLEROCO_DTDA = " & _idtablero & ";"
                    sqlQuery &= ""

                    ' The inner handler reports a failed delete batch with its own message and
                    ' returns False; the outer handler covers errors raised while the batch is
                    ' built.
                    Try
                        If SqlHelper.ExecuteNonQuery(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK) > 0 Then
                            Return True
                        End If
                    Catch ex As Exception
                        MessageBox.Show("No podemos eliminar " & ex.Message, "Pleas Inform us")
                        Return False
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The field changes before the database write, so a failed update leaves the in-memory
        ''' flag different from the stored one. IIf maps True to 1 and False to 0 for the ALLOWZEROS
        ''' column, and the scalar result is ignored.
        ''' </summary>
        Public Sub update_AllowZeros(value As Boolean)
            Try
                _AllowZeros = value
                SqlHelper.ExecuteScalar("update BEC_CONTROLTABLEROCO_DTDA set ALLOWZEROS = " & IIf(value, 1, 0) & " where IDCONTROLTABLEROCO_DTDA = " & _idtablero, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Loads the configuration table on the first call when a name is set. "order by 1" sorts
        ''' by the table's first column, and YLoadDataDashBoard processes the rows in that order.
        ''' Later calls return the cache, and a blank name or a failed query returns Nothing.
        ''' </summary>
        Public Function getConfigTable() As DataTable
            Dim dtResult As DataTable = Nothing
            Try
                If _archConfiguracion.Trim <> String.Empty AndAlso _DtConfigurationFileTable Is Nothing Then
                    Dim SQL As String = "SELECT * FROM " & _archConfiguracion.Trim & " order by 1"
                    _DtConfigurationFileTable = SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                End If
                dtResult = _DtConfigurationFileTable
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtResult
        End Function


        ''' <summary>
        ''' Nothing until CreateDTStructureDashBoard has run. It holds only the schema; the running
        ''' totals live in _DSAcumulador.
        ''' </summary>
        Public ReadOnly Property StructAcumulator As DataTable
            Get
                Return _DashBoardAcum
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la información general del tablero cocontrol
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getDashBoardPresentation() As DataTable
            ' Runs the presentation pipeline in a fixed order. It loads and validates the
            ' configuration rows, runs the principal stored procedure so saldo lookups can read
            ' its rows, and builds the output columns. It then creates the accumulator from that
            ' column template and fills the rows. Returns Nothing when the configuration table is
            ' missing or validation fails.
            Dim dtResult As DataTable = Nothing
            getConfigTable()
            If _DtConfigurationFileTable IsNot Nothing Then
                If Not ValidateConfigFile() Then
                    Return dtResult
                End If
                ExecutePrincipalSP()
                CreateDTStructureDashBoard()
                CreateDTDashBoardAcumulator()
                YLoadDataDashBoard()

                dtResult = _DashBoardData
            Else
                MessageBox.Show(MSG_TB_NODATA, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return dtResult
        End Function

        ''' <summary>
        ''' Overload de la funcion para obtener la informacion general del tablero de Control
        ''' </summary>
        ''' <param name="Variables"></param>
        ''' <param name="SaldosCalculados"></param>
        ''' <param name="SourcePrincipal"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getDashBoardPresentation(Variables As DataSet, SaldosCalculados As DataSet, SourcePrincipal As DataTable) As DataTable
            ' Stores the caller's datasets before running the same pipeline, so saldos and
            ' grouping tables already in them are found by the lookups instead of being computed
            ' again. The datasets are held by reference, so tables added during the run appear in
            ' the caller's objects. The field holding SourcePrincipal is replaced at the end by a
            ' copy of the output, and the caller's table is left as it was.
            Dim dtResult As DataTable = Nothing
            '' guardar las tablas 
            _DSCatalogos = Variables
            _DSSaldos = SaldosCalculados
            _SourcePrincipal = SourcePrincipal
            getConfigTable()
            If _DtConfigurationFileTable IsNot Nothing Then
                If Not ValidateConfigFile() Then
                    Return dtResult
                End If
                ExecutePrincipalSP()
                CreateDTStructureDashBoard()
                CreateDTDashBoardAcumulator()
                YLoadDataDashBoard()

                dtResult = _DashBoardData
            Else
                MessageBox.Show(MSG_TB_NODATA, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return dtResult
        End Function


        ''' <summary>
        ''' When the information table is Nothing, the checks are skipped and True is returned.
        ''' Otherwise it needs at least one row, at least one level row and at least one breakdown
        ''' row, and each failure shows the same warning. An exception shows a message and the
        ''' function ends without Return, yielding False.
        ''' </summary>
        Private Function ValidateConfigFile() As Boolean
            Try
                If _dtTableroInformation IsNot Nothing Then
                    If _dtTableroInformation Is Nothing OrElse _dtTableroInformation.Rows.Count <= 0 Then
                        MessageBox.Show("Sin Niveles Salida" & vbNewLine & "No fue posible recuperar los Niveles de Salida, Por favor verifique su tablero!!!", MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If

                    If _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_NIVELES).Length = 0 Then
                        MessageBox.Show("Sin Niveles Salida" & vbNewLine & "No fue posible recuperar los Niveles de Salida, Por favor verifique su tablero!!!", MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If

                    If _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_DESGLOSE).Length = 0 Then
                        MessageBox.Show("Sin Niveles Salida" & vbNewLine & "No fue posible recuperar los Niveles de Salida, Por favor verifique su tablero!!!", MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Checks for a per-user table named from the workspace book prefix, clsBook.TAB_TMP and
        ''' the user's initials. If it exists, the method regenerates a per-user copy of the
        ''' procedure, named from the configured name, TAB_TMP and the initials, and runs it when
        ''' the generator succeeds. The generator returns 0 on success or -1 on failure. Otherwise
        ''' the configured procedure runs when one is named. If neither applies,
        ''' _DtSourceDatStoredProcedure stays Nothing, and lookups in stored procedure mode then add
        ''' rows with no values.
        ''' </summary>
        Private Sub ExecutePrincipalSP()
            Try
                If ModFunciones.chkifTableExists(_WorkSpace.Book.TAB_ENC & clsBook.TAB_TMP & gUsuario.Iniciales) Then
                    If CreateDashBoardBaseSP(getTablaNiveles(), getTablaDeptos(), getTablaDatos(), _WorkSpace.TableName, _archConfiguracion, _storedkproccedure & clsBook.TAB_TMP & gUsuario.Iniciales) >= 0 Then
                        _DtSourceDatStoredProcedure = GetTablefromStoredProcedure(_storedkproccedure & clsBook.TAB_TMP & gUsuario.Iniciales)
                    End If
                ElseIf _storedkproccedure.Trim <> String.Empty Then
                    _DtSourceDatStoredProcedure = GetTablefromStoredProcedure(_storedkproccedure.Trim)
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_US_LISS & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Builds the output and template schemas once per instance; a second call finds
        ''' _DashBoardData set and does nothing. Missing datasets are created here so the lookups
        ''' can index them by name.
        ''' </summary>
        Private Sub CreateDTStructureDashBoard()
            Try
                If _DashBoardData Is Nothing Then
                    _DashBoardData = New DataTable("DashBoardData")
                    _DashBoardAcum = New DataTable("Acumulador")
                    If _DSCatalogos Is Nothing Then
                        _DSCatalogos = New DataSet("DataCat")
                    End If
                    If _DSSaldos Is Nothing Then
                        _DSSaldos = New DataSet("DSCALC")
                    End If
                    If _SourcePrincipal Is Nothing Then
                        _SourcePrincipal = New DataTable("SourcePrincipal")
                    End If
                    ' The five text columns come first. YLoadDataDashBoard and
                    ' GetSaldoCalculadoDpto_DiferenciaDepartamento fill them through these same
                    ' constant names.
                    Dim dt As DataTable = _DashBoardData
                    'Definimos los niveles de salida
                    dt.Columns.Add(MSG_TBA_SALIDA, GetType(String))
                    dt.Columns.Add(MSG_TBA_METODO, GetType(String))
                    dt.Columns.Add(MSG_TBL_KEY, GetType(String))
                    dt.Columns.Add(MSG_TBL_DEPTO, GetType(String))
                    dt.Columns.Add(MSG_TBL_IMPOR, GetType(String))

                    ' Each breakdown row, in ID order, adds a Double value column and a Double
                    ' percentage column (the name plus MSG_TBA_PER) to the output, and the value
                    ' column alone to the template. FillDashBoardRow writes both columns. A
                    ' repeated column name throws here, and the outer handler then stops building
                    ' the remaining columns.
                    Dim Rowlist() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_DESGLOSE, CN.bookCoTableroInfo.ID)
                    If Rowlist.Length > 0 Then
                        For ind = 0 To Rowlist.Length - 1
                            _DashBoardData.Columns.Add(New DataColumn(Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim, GetType(Double)))
                            _DashBoardData.Columns.Add(New DataColumn(Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & MSG_TBA_PER, GetType(Double)))
                            _DashBoardAcum.Columns.Add(New DataColumn(Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim, GetType(Double)))
                        Next
                    End If

                    'Creamos las formulas calculadas dentro de la estructura de tablero
                    Rowlist = _dtTableroInformation.Select(CN.bookCoTableroInfo.CONSULTASSQL, CN.bookCoTableroInfo.ID)
                    ' Formula columns are added after the value columns because a DataColumn
                    ' expression can only name columns already in the table. Rows with a blank
                    ' name or expression are skipped. An invalid expression or a duplicate name
                    ' shows a warning, and only that column is left out.
                    If Rowlist.Length > 0 Then
                        For ind = 0 To Rowlist.Length - 1
                            If Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim <> String.Empty _
                            AndAlso Rowlist(ind)(CN.bookCoTableroInfo.CONSULTASSTXT).ToString.Trim <> String.Empty Then
                                Dim objColumn As New DataColumn
                                objColumn.DataType = System.Type.GetType("System.Double")
                                objColumn.DefaultValue = 0
                                objColumn.Caption = Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim
                                objColumn.ColumnName = Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim
                                objColumn.Expression = Rowlist(ind)(CN.bookCoTableroInfo.CONSULTASSTXT).ToString.Trim
                                Try
                                    _DashBoardData.Columns.Add(objColumn)
                                Catch ex As Exception
                                    MessageBox.Show("No es posible gernerar la columna calculada " & Rowlist(ind)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & ", Favor de verificar su información en la Base de Datos.", "Columnas Formula", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End Try
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Walks the configuration rows in table order and branches on the upper-cased TPO_DTA
        ''' value. Most cases fetch the saldo row for NOM_LLAVE and LLAVEINICIAL and a divisor row
        ''' for LLAVEFINAL and DEPTOFINAL, apply the saldo to the running total in _DSAcumulador,
        ''' store tables under AGRUPADOR names and emit output rows. Because lookups cache and group
        ''' results, the order of the configuration rows decides what later rows see. Rows whose
        ''' type matches no case are skipped.
        ''' </summary>
        Private Sub YLoadDataDashBoard()
            Dim Temprow As DataRow
            Dim _IdxSaldo As Integer
            Dim DtSaldos As DataTable
            Dim DtDivisor As DataTable
            Try
                ' Clearing first lets a second call rebuild the rows against the same columns;
                ' after Clear the row count test passes.
                _DashBoardData.Clear()
                If _DashBoardData.Rows.Count = 0 AndAlso _DtConfigurationFileTable IsNot Nothing Then
                    For Each row As DataRow In _DtConfigurationFileTable.Rows
                        Select Case UCase(row(CN.bookCoTableroData.TPO_DTA).ToString.Trim)
                            ' Heading row that fetches no saldo; when AGRUPADOR is set, it stores
                            ' the current running total under that name. FILTRO_NIVEL defaults to
                            ' on here: the row is emitted when that column is missing, null or
                            ' True.
                            Case clsBook.CL_DTA.MIESEP
                                _IdxSaldo = 1
                                If Not _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) OrElse IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) OrElse row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    '' crear registro de Salida
                                    Temprow = _DashBoardData.NewRow
                                    ' The output label is NOM_SALIDA when it has text, else
                                    ' NOM_LLAVE; the same rule is used in every case below.
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = String.Empty
                                    Temprow(MSG_TBL_KEY) = String.Empty
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    ' IMPOR is set to "-1" only when the department text is
                                    ' non-blank. With no DEPTO column, the cell stays DBNull,
                                    ' whose ToString is empty, so IMPOR stays null.
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                        ' The stored copy is separate from the accumulator, so a
                                        ' later ClearSaldosPreviosDecremento does not empty it. A
                                        ' later key equal to this AGRUPADOR name then resolves to
                                        ' this total.
                                        AddSaldos2DashBoard(_DSAcumulador.Tables(_IdxSaldo - 1), row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                    End If
                                    _DashBoardData.Rows.Add(Temprow)
                                End If

                            ' Adds the key's saldo to the running total and stores the key's own
                            ' saldo under AGRUPADOR when one is set. Unlike the heading case,
                            ' FILTRO_NIVEL defaults to off: a row is emitted only when that column
                            ' exists and holds True, and it shows the key's own saldo and its
                            ' ratio to the divisor.
                            Case clsBook.CL_DTA.RANGO
                                _IdxSaldo = 1
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                AddSaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) AndAlso Not IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) AndAlso row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    Temprow = _DashBoardData.NewRow
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                    Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                    _DashBoardData.Rows.Add(Temprow)
                                End If

                            ' Same as the previous case, except the saldo is subtracted from the
                            ' running total; the emitted row still shows the saldo as fetched.
                            Case clsBook.CL_DTA.RANGORESTA
                                _IdxSaldo = 1
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                SubtractSaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) AndAlso Not IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) AndAlso row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    Temprow = _DashBoardData.NewRow
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                    Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                    _DashBoardData.Rows.Add(Temprow)
                                End If

                            ' Same flow, but the running total is multiplied column by column;
                            ' with no total yet, MultiplySaldosAcumulador starts from zeros.
                            Case clsBook.CL_DTA.RANGOMULT
                                _IdxSaldo = 1
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                MultiplySaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) AndAlso Not IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) AndAlso row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    Temprow = _DashBoardData.NewRow
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                    Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                    _DashBoardData.Rows.Add(Temprow)
                                End If

                            ' Same flow, but the running total is divided by the saldo; with no
                            ' total yet, DivideSaldosAcumulador starts from zeros.
                            Case clsBook.CL_DTA.RANGODIV
                                _IdxSaldo = 1
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                DivideSaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) AndAlso Not IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) AndAlso row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    Temprow = _DashBoardData.NewRow
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                    Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                    _DashBoardData.Rows.Add(Temprow)
                                End If

                            ' Delegates to GetSaldoCalculadoDpto_DiferenciaDepartamento, which
                            ' emits its own rows. AGRUPADOR and FILTRO_NIVEL are not read for this
                            ' type, and only the divisor is fetched here.
                            Case clsBook.CL_DTA.DPTOCONTROL
                                _IdxSaldo = 1
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                Dim strSalida As String = CStr(IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim))
                                ' Buscar el saldo
                                GetSaldoCalculadoDpto_DiferenciaDepartamento(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, strSalida, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim, DtDivisor)

                            ' Always emits a row. The row is filled before the saldo is added, so
                            ' it shows the key's own saldo rather than the running total.
                            Case clsBook.CL_DTA.PPTO
                                _IdxSaldo = 1
                                '' crear un registro de Salida
                                Temprow = _DashBoardData.NewRow
                                Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                    Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                End If
                                If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                    Temprow(MSG_TBL_IMPOR) = "-1"
                                End If
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                AddSaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                _DashBoardData.Rows.Add(Temprow)

                            ' Same as the previous case, except the saldo is subtracted from the
                            ' running total after the row is filled.
                            Case clsBook.CL_DTA.PPTOAMT
                                _IdxSaldo = 1
                                '' crear un registro de Salida
                                Temprow = _DashBoardData.NewRow
                                Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                    Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                End If
                                If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                    Temprow(MSG_TBL_IMPOR) = "-1"
                                End If
                                DtSaldos = getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim)
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                FillDashBoardRow(Temprow, DtSaldos, DtDivisor)
                                SubtractSaldosAcumulador(_IdxSaldo, DtSaldos)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(DtSaldos, row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                _DashBoardData.Rows.Add(Temprow)

                            ' Subtotal row: the key's saldo is added, the emitted row shows the
                            ' whole running total, and the total is cleared afterwards so the next
                            ' section starts empty. For example, ranged rows with saldos of 100
                            ' and 50, followed by this type with a saldo of 20, emit a row showing
                            ' 170. FILTRO_NIVEL defaults to on here, as for the heading case.
                            Case clsBook.CL_DTA.PPTODIR
                                _IdxSaldo = 1
                                AddSaldosAcumulador(_IdxSaldo, getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim))
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(_DSAcumulador.Tables(_IdxSaldo - 1), row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                If Not _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.FILTRO_NIVEL) OrElse IsDBNull(row(CN.bookCoTableroData.FILTRO_NIVEL)) OrElse row(CN.bookCoTableroData.FILTRO_NIVEL) = True Then
                                    Temprow = _DashBoardData.NewRow
                                    Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                    Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                    Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                    If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                        Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                    End If
                                    If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                        Temprow(MSG_TBL_IMPOR) = "-1"
                                    End If
                                    FillDashBoardRow(Temprow, _DSAcumulador.Tables(_IdxSaldo - 1), DtDivisor)
                                    _DashBoardData.Rows.Add(Temprow)
                                End If
                                ClearSaldosPreviosDecremento(_IdxSaldo)

                            ' Like the previous subtotal, but the row is always emitted, and
                            ' afterwards a row with both text labels blank is added, which
                            ' separates sections in the output.
                            Case clsBook.CL_DTA.PPTOVS
                                _IdxSaldo = 1
                                '' crear un registro de Salida
                                Temprow = _DashBoardData.NewRow
                                Temprow(MSG_TBA_SALIDA) = IIf(row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim <> String.Empty, row(CN.bookCoTableroData.NOM_SALIDA).ToString.Trim, row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim)
                                Temprow(MSG_TBA_METODO) = row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim
                                Temprow(MSG_TBL_KEY) = row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim
                                If _DtConfigurationFileTable.Columns.Contains(CN.bookCoTableroData.DEPTO) Then
                                    Temprow(MSG_TBL_DEPTO) = row(CN.bookCoTableroData.DEPTO).ToString.Trim
                                End If
                                If Temprow(MSG_TBL_DEPTO).ToString.Trim <> String.Empty Then
                                    Temprow(MSG_TBL_IMPOR) = "-1"
                                End If
                                AddSaldosAcumulador(_IdxSaldo, getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim))
                                DtDivisor = getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                FillDashBoardRow(Temprow, _DSAcumulador.Tables(_IdxSaldo - 1), DtDivisor)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(_DSAcumulador.Tables(_IdxSaldo - 1), row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                ClearSaldosPreviosDecremento(_IdxSaldo)
                                _DashBoardData.Rows.Add(Temprow)
                                Temprow = _DashBoardData.NewRow
                                Temprow(MSG_TBA_SALIDA) = String.Empty
                                Temprow(MSG_TBA_METODO) = String.Empty
                                _DashBoardData.Rows.Add(Temprow)

                            ' Adds the saldo, stores the running total under AGRUPADOR and clears
                            ' the total without emitting a row. The divisor lookup result is
                            ' discarded, but that call can still cache the key's saldo in
                            ' _DSSaldos.
                            Case clsBook.CL_DTA.KEY_EXISTENCE
                                _IdxSaldo = 1
                                AddSaldosAcumulador(_IdxSaldo, getDataTableFilterByIndex(row(CN.bookCoTableroData.NOM_LLAVE).ToString.Trim, row(CN.bookCoTableroData.LLAVEINICIAL).ToString.Trim))
                                getDataTableFilterByIndex(row(CN.bookCoTableroData.LLAVEFINAL).ToString.Trim, row(CN.bookCoTableroData.DEPTOFINAL).ToString.Trim)
                                If Not IsDBNull(row(CN.bookCoTableroData.AGRUPADOR)) Then
                                    AddSaldos2DashBoard(_DSAcumulador.Tables(_IdxSaldo - 1), row(CN.bookCoTableroData.AGRUPADOR).ToString.Trim)
                                End If
                                ClearSaldosPreviosDecremento(_IdxSaldo)
                        End Select
                    Next
                    ' The snapshot is a Copy, so later changes to the output rows do not reach it.
                    If _DashBoardData IsNot Nothing Then
                        _SourcePrincipal = _DashBoardData.Copy
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Creates a fresh dataset on each presentation, so running totals do not carry over from
        ''' an earlier call, and places a copy of the template as Tables(0). When the template is
        ''' Nothing the dataset has no tables, and the accumulator helpers skip their work because
        ''' of their table count check.
        ''' </summary>
        Private Sub CreateDTDashBoardAcumulator()
            Try
                Dim dtTmp As DataTable
                _DSAcumulador = New DataSet("DSCAT")
                If _DashBoardAcum IsNot Nothing Then
                    dtTmp = New DataTable("DashBoardAcum")
                    dtTmp = _DashBoardAcum.Copy()
                    _DSAcumulador.Tables.Add(dtTmp)
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Stores a detached copy of a saldo table in _DSCatalogos under a grouping name. The first
        ''' time, the whole table is copied and renamed; later, the existing table is emptied and
        ''' the new rows are imported. A blank name, a Nothing table or a table without rows leaves
        ''' any earlier copy unchanged.
        ''' </summary>
        Private Sub AddSaldos2DashBoard(DtSaldos As DataTable, NameImportes As String)
            Try
                If NameImportes.Trim <> String.Empty AndAlso DtSaldos IsNot Nothing AndAlso DtSaldos.Rows.Count > 0 Then
                    If _DSCatalogos.Tables(NameImportes) Is Nothing Then
                        Dim ConDT As DataTable = DtSaldos.Copy()
                        ConDT.TableName = NameImportes
                        _DSCatalogos.Tables.Add(ConDT)
                    Else
                        _DSCatalogos.Tables(NameImportes).Rows.Clear()
                        For Each objrow As DataRow In DtSaldos.Rows
                            _DSCatalogos.Tables(NameImportes).ImportRow(objrow)
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim() & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Returns a one-row table with the template's columns, holding the saldo for a key and a
        ''' department or method value. It looks first for a grouping table in _DSCatalogos named by
        ''' the key, then for a cache table in _DSSaldos named by key, CHR_POTE and method, and
        ''' otherwise computes a new row, which is cached. An empty key returns the empty clone and
        ''' caches nothing, and Nothing is returned only after a caught error.
        ''' </summary>
        Private Function getDataTableFilterByIndex(_Filter As String, _Strmetodo As String) As DataTable
            Dim _dtResult As DataTable = Nothing
            Dim conDT As DataTable
            Dim _rows() As DataRow
            Dim ArrCol() As String
            Dim strVal As String = String.Empty
            Dim strType As String
            Dim objColumn As DataColumn
            Dim intcounter As Integer
            Dim Objrowtmp As DataRow
            Try
                ' Both inputs pass through Funciones.sqlEscape before use, so cache names and
                ' filter text use the escaped form.
                _Filter = Funciones.sqlEscape(_Filter)
                _Strmetodo = Funciones.sqlEscape(_Strmetodo)
                ArrCol = Split(_Filter, CHR_POTE)
                conDT = _DashBoardAcum.Clone

                If _Filter <> String.Empty Then
                    If _DSCatalogos.Tables(_Filter) IsNot Nothing AndAlso _DSCatalogos.Tables(_Filter).Rows.Count > 0 Then
                        conDT.ImportRow(_DSCatalogos.Tables(_Filter).Rows(0))
                        Return conDT
                    End If
                    If _DSSaldos.Tables(_Filter & CHR_POTE & _Strmetodo) IsNot Nothing AndAlso _DSSaldos.Tables(_Filter & CHR_POTE & _Strmetodo).Rows.Count > 0 Then
                        conDT.ImportRow(_DSSaldos.Tables(_Filter & CHR_POTE & _Strmetodo).Rows(0))
                        Return conDT
                    End If

                    ' Without a stored procedure, the key is split on CHR_POTE and its parts are
                    ' matched by position to the level rows in ID order, with the output table's
                    ' column type deciding whether a value is quoted. For a key made of A and 10
                    ' joined by CHR_POTE, with a text column X and a Double column Y, the
                    ' condition becomes X= 'A' AND Y= 10. When there are fewer level rows than key
                    ' parts, nothing is computed and the table comes back empty.
                    If _storedkproccedure = String.Empty Then
                        _rows = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_NIVELES, CN.bookCoTableroInfo.ID)
                        If _rows.Length >= ArrCol.Length Then
                            For intcounter = 0 To ArrCol.Length - 1
                                objColumn = _DashBoardData.Columns(_rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim)
                                '' ver que tipo de columna 
                                strType = objColumn.DataType.ToString.Trim
                                If strType = GetType(Integer).ToString Or strType = GetType(Double).ToString Then
                                    strVal = strVal & _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & ArrCol(intcounter).Trim & " AND "
                                Else
                                    strVal = strVal & _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & ArrCol(intcounter).Trim & "' AND "
                                End If
                            Next
                            '' var si hay departamentos y tmb lo adicionamos
                            If _Strmetodo.Trim <> String.Empty Then
                                ' A non-blank method adds one more condition on the first
                                ' department column, quoted by the same type rule.
                                Dim _rowMetodo() As DataRow = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_DEPTOS)
                                If _rowMetodo.Length > 0 Then
                                    objColumn = _DashBoardData.Columns(_rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim)
                                    strType = objColumn.DataType.ToString.Trim
                                    If strType = GetType(Integer).ToString Or strType = GetType(Double).ToString Then
                                        strVal = strVal & _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & _Strmetodo.Trim & " AND "
                                    Else
                                        strVal = strVal & _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & _Strmetodo.Trim & "' AND "
                                    End If
                                End If
                            End If

                            ' Drops the trailing " AND " (five characters). Split of a non-empty
                            ' key yields at least one part, so at least one condition precedes it.
                            strVal = Mid(strVal, 1, strVal.Length - 5)
                            Objrowtmp = conDT.NewRow()
                            For Each objCol As DataColumn In conDT.Columns
                                Try
                                    ' Each template column is summed over the output rows that
                                    ' match the condition, using the aggregate text built from
                                    ' MSG_TB_SUM_COL and MSG_TB_SUM_FILTER. A column whose Compute
                                    ' fails stays null, which FillDashBoardRow later shows as 0.
                                    Objrowtmp(objCol.ColumnName.Trim) = _DashBoardData.Compute(MSG_TB_SUM_COL & objCol.ColumnName.Trim & MSG_TB_SUM_FILTER, strVal)
                                Catch ex As Exception
                                End Try
                            Next
                            conDT.Rows.Add(Objrowtmp)
                        End If
                    Else
                        ' With a stored procedure configured, the key text is used directly as the
                        ' row filter on the procedure's result, with the method text appended. In
                        ' this mode the key must already be a valid filter expression. Only the
                        ' first matching row is copied, nulls become 0, and result columns missing
                        ' from the template are skipped by the inner catch.
                        Objrowtmp = conDT.NewRow()
                        If _DtSourceDatStoredProcedure IsNot Nothing Then
                            _rows = _DtSourceDatStoredProcedure.Select("" & _Filter & "" & IIf(_Strmetodo.Trim <> String.Empty, "" & _Strmetodo & "", String.Empty))
                            If _rows.Length > 0 Then
                                For Each objCol As DataColumn In _DtSourceDatStoredProcedure.Columns
                                    If objCol.ColumnName.ToUpper.Trim <> "" AndAlso objCol.ColumnName.ToUpper.Trim <> "" Then
                                        Try
                                            Objrowtmp(objCol.ColumnName.Trim) = IIf(Not IsDBNull(_rows(0)(objCol.ColumnName.Trim)), _rows(0)(objCol.ColumnName.Trim), 0)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            End If
                        End If
                        ' The row is added even when nothing matched, so this branch returns one
                        ' row, with all columns null in that case.
                        conDT.Rows.Add(Objrowtmp)
                    End If

                    ' Only the first result for a key is cached. Later calls with the same key
                    ' return it from the check above, even if the output rows have changed since.
                    If _DSSaldos.Tables(_Filter & CHR_POTE & _Strmetodo) Is Nothing Then
                        Dim dtCopy As New DataTable
                        dtCopy = conDT.Copy
                        dtCopy.TableName = _Filter & CHR_POTE & _Strmetodo
                        _DSSaldos.Tables.Add(dtCopy)
                    End If
                End If
                _dtResult = conDT
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return _dtResult
        End Function

        ''' <summary>
        ''' Adds the saldo row column by column into row 0 of the 1-based accumulator table,
        ''' treating nulls on either side as 0. If the accumulator has no row yet, the saldo is
        ''' copied in as its first row. For example, a total of 100 plus a saldo of 25 becomes 125.
        ''' Only row 0 of the saldo table is used, and a column missing from it is skipped by the
        ''' inner catch.
        ''' </summary>
        Private Sub AddSaldosAcumulador(_IdxSaldo As Integer, _DtSaldos As DataTable)
            Try
                If _DtSaldos IsNot Nothing AndAlso _DtSaldos.Rows.Count > 0 AndAlso _DSAcumulador.Tables.Count >= _IdxSaldo Then
                    If _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Count > 0 Then
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                Dim objRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).Rows(0)
                                objRow(objColumn.ColumnName.Trim) = IIf(Not IsDBNull(objRow(objColumn.ColumnName.Trim)), objRow(objColumn.ColumnName.Trim), 0) + IIf(Not IsDBNull(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim)), _DtSaldos.Rows(0)(objColumn.ColumnName.Trim), 0)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        Dim objNewRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).NewRow()
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                objNewRow(objColumn.ColumnName.Trim) = IIf(Not IsDBNull(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim)), _DtSaldos.Rows(0)(objColumn.ColumnName.Trim), 0)
                            Catch ex As Exception
                            End Try
                        Next
                        _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Add(objNewRow)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Writes each saldo column into the output row, with nulls and NaN written as 0. It also
        ''' writes a ratio into the column named with MSG_TBA_PER. The ratio is saldo divided by
        ''' divisor only when the divisor row exists and its value is numeric and non-zero, and 0
        ''' otherwise. For a saldo of 50 and a divisor of 200, the row gets 50 and 0.25.
        ''' </summary>
        Private Sub FillDashBoardRow(objRowDashBoard As DataRow, _DtSaldos As DataTable, _DtDivisor As DataTable)
            Try
                If _DtSaldos IsNot Nothing AndAlso _DtSaldos.Rows.Count > 0 AndAlso objRowDashBoard IsNot Nothing Then
                    For Each objColumn As DataColumn In _DtSaldos.Columns
                        Try
                            ' A non-numeric value makes CDbl throw, and the inner catch then
                            ' writes 0 to both columns.
                            objRowDashBoard(objColumn.ColumnName.Trim) = IIf(Not IsDBNull(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim)) AndAlso Not Double.IsNaN(CDbl(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim))), _DtSaldos.Rows(0)(objColumn.ColumnName.Trim), 0)
                            If Not IsDBNull(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim)) AndAlso IsNumeric(_DtSaldos.Rows(0)(objColumn.ColumnName.Trim)) AndAlso _DtDivisor IsNot Nothing AndAlso _DtDivisor.Rows.Count > 0 AndAlso Not IsDBNull(_DtDivisor.Rows(0)(objColumn.ColumnName.Trim)) AndAlso IsNumeric(_DtDivisor.Rows(0)(objColumn.ColumnName.Trim)) AndAlso CDbl(_DtDivisor.Rows(0)(objColumn.ColumnName.Trim)) <> 0 Then
                                objRowDashBoard(objColumn.ColumnName.Trim & MSG_TBA_PER) = _DtSaldos.Rows(0)(objColumn.ColumnName.Trim) / _DtDivisor.Rows(0)(objColumn.ColumnName.Trim)
                            Else
                                objRowDashBoard(objColumn.ColumnName.Trim & MSG_TBA_PER) = 0
                            End If
                        Catch ex As Exception
                            objRowDashBoard(objColumn.ColumnName.Trim) = 0
                            objRowDashBoard(objColumn.ColumnName.Trim & MSG_TBA_PER) = 0
                        End Try
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Handles the department control rows. When the key has exactly as many parts as there are
        ''' level rows, a grouping table or cached saldo for the key is emitted as one output row.
        ''' Otherwise, or when nothing is stored, it queries the workspace table grouped by the
        ''' level source fields. Each result row becomes an output row, is added to the running
        ''' total, and is cached under its own output key and the department value. A key with more
        ''' parts than level rows produces nothing.
        ''' </summary>
        Private Sub GetSaldoCalculadoDpto_DiferenciaDepartamento(_Filter As String, _Salida As String, _Deptoval As String, _DtDivisor As DataTable)
            Dim _rows() As DataRow
            Dim objRowTmp As DataRow
            Dim conDT As DataTable
            Dim ArrCol() As String
            Dim dtStruct As DataTable
            Dim strVal As String = String.Empty
            Dim intcounter As Integer
            Dim strSelect As String
            Dim _rowMetodo() As DataRow
            Dim objColumn As DataColumn
            Dim strType As String = String.Empty
            strSelect = String.Empty
            Dim strGroup As String
            Dim ind As Integer
            Dim dtRow As DataTable
            Dim dtCopy As DataTable
            Try
                If _Filter.Trim <> String.Empty Then
                    ArrCol = Split(_Filter, CHR_POTE)
                    conDT = _DashBoardAcum.Clone
                    ' Column types for the conditions come from the workspace table structure
                    ' here, not from the output table as in getDataTableFilterByIndex.
                    dtStruct = _WorkSpace.getTableStruct()
                    _rows = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_NIVELES, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    If _rows.Length >= ArrCol.Length Then
                        If _rows.Length = ArrCol.Length Then
                            If _DSCatalogos.Tables(_Filter) IsNot Nothing AndAlso _DSCatalogos.Tables(_Filter).Rows.Count > 0 Then
                                conDT.ImportRow(_DSCatalogos.Tables(_Filter).Rows(0))
                                objRowTmp = _DashBoardData.NewRow()
                                objRowTmp(MSG_TBA_SALIDA) = _Salida
                                objRowTmp(MSG_TBA_METODO) = _Filter
                                objRowTmp(MSG_TBL_KEY) = _Deptoval
                                FillDashBoardRow(objRowTmp, conDT, _DtDivisor)
                                _DashBoardData.Rows.Add(objRowTmp)
                                Return
                            End If
                            If _DSSaldos.Tables(_Filter & CHR_POTE & _Deptoval) IsNot Nothing AndAlso _DSSaldos.Tables(_Filter & CHR_POTE & _Deptoval).Rows.Count > 0 Then
                                conDT.ImportRow(_DSSaldos.Tables(_Filter & CHR_POTE & _Deptoval).Rows(0))
                                objRowTmp = _DashBoardData.NewRow()
                                objRowTmp(MSG_TBA_SALIDA) = _Salida
                                objRowTmp(MSG_TBA_METODO) = _Filter
                                objRowTmp(MSG_TBL_KEY) = _Deptoval
                                FillDashBoardRow(objRowTmp, conDT, _DtDivisor)
                                _DashBoardData.Rows.Add(objRowTmp)
                                Return
                            End If
                        End If

                        ' Conditions are built from the key parts in level order, with numeric
                        ' columns unquoted and other columns quoted. The department condition is
                        ' appended afterwards when the department value is non-blank.
                        For intcounter = 0 To ArrCol.Length - 1
                            objColumn = dtStruct.Columns(_rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim)
                            strType = objColumn.DataType.ToString.Trim
                            If strType = GetType(Integer).ToString Or strType = GetType(Double).ToString Then
                                strVal = CStr(strVal & IIf(strVal.Trim <> String.Empty, "' AND " & _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & ArrCol(intcounter).Trim & "", _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & ArrCol(intcounter).Trim & ""))
                            Else
                                strVal = CStr(strVal & IIf(strVal.Trim <> String.Empty, "' AND " & _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & ArrCol(intcounter).Trim, _rows(intcounter)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & ArrCol(intcounter).Trim))
                            End If
                        Next

                        If _Deptoval.Trim <> String.Empty Then
                            _rowMetodo = _dtTableroInformation.Select(CN.bookCoTableroInfo.CAMPOS_FILTRO_DEPTOS)
                            If _rowMetodo.Length > 0 Then
                                objColumn = dtStruct.Columns(_rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim)
                                strType = objColumn.DataType.ToString.Trim
                                If strType = GetType(Integer).ToString Or strType = GetType(Double).ToString Then
                                    strVal = CStr(strVal & IIf(strVal.Trim <> String.Empty, "' AND " & _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & _Deptoval.Trim & "", _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= " & _Deptoval.Trim & ""))
                                Else
                                    strVal = CStr(strVal & IIf(strVal.Trim <> String.Empty, "' AND " & _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & _Deptoval.Trim, _rowMetodo(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & "= '" & _Deptoval.Trim))
                                End If
                            End If
                        End If

                        ' The select list starts with the last level's source field, followed by
                        ' its description alias when CAMPO_DESCRIPCION has text. Then come the
                        ' source fields of all levels and finally every template column.
                        If _rows(_rows.Length - 1)(CN.bookCoTableroInfo.CAMPO_DESCRIPCION).ToString.Trim <> String.Empty Then
                            strSelect = strSelect & _rows(_rows.Length - 1)(CN.bookCoTableroInfo.CAMPO_ORIGEN).ToString.Trim & "" & _rows(_rows.Length - 1)(CN.bookCoTableroInfo.ALIAS_DESCRIPCION).ToString.Trim & ""
                        Else
                            strSelect = strSelect & _rows(_rows.Length - 1)(CN.bookCoTableroInfo.CAMPO_ORIGEN).ToString.Trim & ""
                        End If

                        strGroup = String.Empty
                        For ind = 0 To _rows.Length - 1
                            strGroup = CStr(strGroup & IIf(strGroup.Trim = String.Empty, _rows(ind)(CN.bookCoTableroInfo.CAMPO_ORIGEN).ToString.Trim, "" & _rows(ind)(CN.bookCoTableroInfo.CAMPO_ORIGEN).ToString.Trim))
                        Next
                        If strGroup.Trim <> String.Empty Then
                            strSelect = strSelect & "" & strGroup & ""
                        End If

                        For Each objColumn In conDT.Columns
                            strSelect = CStr(strSelect & IIf(strSelect.Trim <> String.Empty, "" & objColumn.ColumnName, objColumn.ColumnName))
                        Next

                        ' The query text is composed from the select list, the workspace table
                        ' name and the condition text, and it runs against the book database. Its
                        ' rows must carry the DESCRIPCION_SALIDA and LLAVE_SALIDA columns read
                        ' below.
                        conDT = SqlHelper.ExecuteDatatable("" & strSelect & "" & _WorkSpace.TableName & "" & strVal, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                        If conDT IsNot Nothing AndAlso conDT.Rows.Count > 0 Then
                            For Each objrowData As DataRow In conDT.Rows
                                ' Cloning the template keeps only the breakdown columns of each
                                ' result row, so the label and grouping columns do not reach
                                ' FillDashBoardRow or the accumulator.
                                dtRow = _DashBoardAcum.Clone
                                dtRow.ImportRow(objrowData)
                                objRowTmp = _DashBoardData.NewRow
                                objRowTmp(MSG_TBA_SALIDA) = objrowData(CN.bookCoTableroCalc.DESCRIPCION_SALIDA).ToString.Trim
                                objRowTmp(MSG_TBA_METODO) = objrowData(CN.bookCoTableroCalc.LLAVE_SALIDA).ToString.Trim
                                objRowTmp(MSG_TBL_KEY) = _Deptoval
                                FillDashBoardRow(objRowTmp, dtRow, _DtDivisor)
                                _DashBoardData.Rows.Add(objRowTmp)
                                ' Each detail row is added into the running total, so a following
                                ' subtotal row includes it.
                                AddSaldosAcumulador(1, dtRow)
                                If _DSSaldos.Tables(objrowData(CN.bookCoTableroCalc.LLAVE_SALIDA).ToString.Trim & CHR_POTE & _Deptoval) Is Nothing Then
                                    dtCopy = dtRow.Copy
                                    dtCopy.TableName = objrowData(CN.bookCoTableroCalc.LLAVE_SALIDA).ToString.Trim & CHR_POTE & _Deptoval
                                    _DSSaldos.Tables.Add(dtCopy)
                                End If
                            Next
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Subtracts the saldo from row 0 of the accumulator. With no row yet, it starts the total
        ''' at the negated saldo, so an empty total minus a saldo of 40 gives -40. Nulls are not
        ''' replaced by 0 here as in AddSaldosAcumulador, and a column whose operation throws keeps
        ''' its earlier value.
        ''' </summary>
        Private Sub SubtractSaldosAcumulador(_IdxSaldo As Integer, _DtSaldos As DataTable)
            Try
                If _DtSaldos IsNot Nothing AndAlso _DtSaldos.Rows.Count > 0 AndAlso _DSAcumulador.Tables.Count >= _IdxSaldo Then
                    If _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Count > 0 Then
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                Dim objRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).Rows(0)
                                objRow(objColumn.ColumnName.Trim) = objRow(objColumn.ColumnName.Trim) - _DtSaldos.Rows(0)(objColumn.ColumnName.Trim)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        Dim objNewRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).NewRow()
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                objNewRow(objColumn.ColumnName.Trim) = _DtSaldos.Rows(0)(objColumn.ColumnName.Trim) * -1
                            Catch ex As Exception
                            End Try
                        Next
                        _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Add(objNewRow)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Multiplies row 0 of the accumulator by the saldo. With no row yet, it adds a row of
        ''' zeros without using the saldo. A total of 10 multiplied by 3 becomes 30, while a
        ''' multiplication on an empty total leaves 0.
        ''' </summary>
        Private Sub MultiplySaldosAcumulador(_IdxSaldo As Integer, _DtSaldos As DataTable)
            Try
                If _DtSaldos IsNot Nothing AndAlso _DtSaldos.Rows.Count > 0 AndAlso _DSAcumulador.Tables.Count >= _IdxSaldo Then
                    If _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Count > 0 Then
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                Dim objRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).Rows(0)
                                objRow(objColumn.ColumnName.Trim) = objRow(objColumn.ColumnName.Trim) * _DtSaldos.Rows(0)(objColumn.ColumnName.Trim)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        Dim objNewRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).NewRow()
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                objNewRow(objColumn.ColumnName.Trim) = 0
                            Catch ex As Exception
                            End Try
                        Next
                        _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Add(objNewRow)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Divides row 0 of the accumulator by the saldo, and adds a row of zeros when there is no
        ''' row yet. The columns hold Double values and the / operator divides as floating point, so
        ''' a zero saldo gives infinity or NaN rather than an error. FillDashBoardRow shows NaN as 0
        ''' when the total is later emitted.
        ''' </summary>
        Private Sub DivideSaldosAcumulador(_IdxSaldo As Integer, _DtSaldos As DataTable)
            Try
                If _DtSaldos IsNot Nothing AndAlso _DtSaldos.Rows.Count > 0 AndAlso _DSAcumulador.Tables.Count >= _IdxSaldo Then
                    If _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Count > 0 Then
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                Dim objRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).Rows(0)
                                objRow(objColumn.ColumnName.Trim) = objRow(objColumn.ColumnName.Trim) / _DtSaldos.Rows(0)(objColumn.ColumnName.Trim)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        Dim objNewRow As DataRow = _DSAcumulador.Tables(_IdxSaldo - 1).NewRow()
                        For Each objColumn As DataColumn In _DSAcumulador.Tables(_IdxSaldo - 1).Columns
                            Try
                                objNewRow(objColumn.ColumnName.Trim) = 0
                            Catch ex As Exception
                            End Try
                        Next
                        _DSAcumulador.Tables(_IdxSaldo - 1).Rows.Add(objNewRow)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Clears the rows of the 1-based accumulator table so the next addition starts a new
        ''' total; an index above the table count is ignored.
        ''' </summary>
        Private Sub ClearSaldosPreviosDecremento(_NoTabla As Integer)
            Try
                If _NoTabla <= _DSAcumulador.Tables.Count AndAlso _DSAcumulador.Tables(_NoTabla - 1) IsNot Nothing Then
                    _DSAcumulador.Tables(_NoTabla - 1).Clear()
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name.Trim & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Copies the current dashboard under a new name, optionally with a new configuration
        ''' table, then generates the stored procedure for the copy and records its name on the new
        ''' record. The user first chooses whether the copy keeps the same configuration table, then
        ''' confirms or edits both names in frmCopiarTablero.
        ''' </summary>
        Public Sub SaveaCopy()
            Dim frmPath As frmCopiarTablero
            Dim NewName As String = String.Empty
            Dim iniciales As Integer
            Dim cont As Integer
            Dim dt As DataTable
            Dim boolisSame As Boolean = False
            Dim sqlCommand As String
            Dim intIDNew As Integer = 0
            Dim strNEwName As String = String.Empty
            Dim objRandom As Random
            Dim _now As DateTime
            Try
                frmPath = New frmCopiarTablero

                If MessageBox.Show(QST_TB_CAT_TMPLT, QST_TB_CAT_CAT_TMPLT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    boolisSame = True
                End If
                ' For a new configuration table, three random digits seeded by the current
                ' millisecond are appended. Each pass concatenates a digit to the current number
                ' and converts the result back, so digits 3, 0 and 5 give 3, then 30, then 305,
                ' and leading zeros are dropped. When the same table is kept, the suffix stays 0.
                If Not boolisSame Then
                    _now = Now
                    objRandom = New Random(_now.Millisecond)
                    For cont = 1 To 3
                        iniciales = CInt(CStr(iniciales) & CStr(objRandom.Next(0, 10)))
                    Next
                End If

                ' The configuration name is cut to 19 characters and the dashboard name to 49.
                ' When the same table is kept, its name box is read-only.
                frmPath.txtArchivoConfiguracion().Text = CStr(IIf(Not boolisSame, Mid(MSG_TB_NAME2COPY & _cveareatrabajo & iniciales, 1, 19), Mid(_archConfiguracion, 1, 19)))
                frmPath.txtArchivoConfiguracion().ReadOnly = boolisSame
                frmPath.txtNombreTablero().Text = Mid(_nombre & clsBook.TAB_TMP & iniciales, 1, 49)
                frmPath.ShowDialog()

                ' The batch text is assembled from message constants around the escaped names and
                ' the current id. The rename part is added only for a new table whose name differs
                ' from the current one when case is ignored. The result must carry a positive
                ' value in the NAME_FILE column, which is read as the new dashboard's id.
                If frmPath.SELECCIONOK Then
                    NewName = Funciones.sqlEscape(frmPath.txtArchivoConfiguracion().Text.Trim)
                    strNEwName = Funciones.sqlEscape(frmPath.txtNombreTablero().Text.Trim)
                    '' se crea la nueva tabla 
                    sqlCommand = MSG_TB_INSERT_INTO & strNEwName & MSG_TB_INSERT_CONFIG & NewName
                    sqlCommand = sqlCommand & MSG_TB_ROW_FROM2COPY & _idtablero & MSG_TB_ROW_FROM2SELECT & _idtablero & MSG_TB_ROW_FROM2ENDI
                    ' se actualiza el archivo de configuracion  
                    sqlCommand = sqlCommand & IIf(Not boolisSame AndAlso NewName.Trim.ToUpper <> _archConfiguracion.Trim.ToUpper, MSG_TB_RENAME_DATA & NewName & MSG_TB_DATA_2NEWFILE2UPADTE & _archConfiguracion & MSG_TB_ENDRENAME, String.Empty)
                    sqlCommand += MSG_TB_SELECT_ALCNAME
                    sqlCommand += MSG_TB_FROM_BASEURL
                    sqlCommand = sqlCommand & MSG_TB_FROM_VALIDATE2WORK_WHERE & NewName & MSG_TB_FROM_2WORK_WHERE & NewName & MSG_TB_ENDDIV_IF & NewName & MSG_TB_INSERT_INTO2CONFTABLE & NewName & MSG_TB_INSERT_INTO2CONFTABLE_SELECT
                    sqlCommand += MSG_TB_ENDINSERT

                    dt = SqlHelper.ExecuteDatatable(sqlCommand, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Contains(CN.bookCoTablero.NAME_FILE) AndAlso Not IsDBNull(dt.Rows(0)(CN.bookCoTablero.NAME_FILE)) AndAlso dt.Rows(0)(CN.bookCoTablero.NAME_FILE) > 0 Then
                        intIDNew = dt.Rows(0)(CN.bookCoTablero.NAME_FILE)
                        ' The copy's procedure is generated from this dashboard's level,
                        ' department and breakdown rows, the new configuration name, and
                        ' SPBASENAME followed by the new id. The new record is then updated with
                        ' that procedure name, and exactly one updated row counts as success.
                        If CreateDashBoardBaseSP(getTablaNiveles(), getTablaDeptos(), getTablaDatos(), _WorkSpace.TableName, NewName, SPBASENAME() & intIDNew) = 0 Then
                            sqlCommand = "UPDATE BEC_CONTROLTABLEROCO_DTDA SET STOREDPROCEDURE = '" & SPBASENAME() & intIDNew & "' WHERE IDCONTROLTABLEROCO_DTDA = " & intIDNew & STORED_SUBPRC_17
                            If SqlHelper.ExecuteNonQuery(sqlCommand, [GLOBAL].CONFIG.CONN_STRING_BOOK) <> 1 Then
                                MessageBox.Show(MSG_TB_UPANDERROR, MSG_TB_UPANDERROR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return
                            End If
                        Else
                            MessageBox.Show(MSG_TB_UPANDERROR, MSG_TB_UPANDERROR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return
                        End If
                        MessageBox.Show(MSG_TB_TEMPLATECR8_OK)
                    Else
                        MessageBox.Show(ERR_TMPLCR8, MSG_TB_UPANDERROR_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' Early Returns skip these lines, and the Finally block disposes the form in that
                ' case. Setting the variable to Nothing here keeps Finally from disposing it a
                ' second time.
                frmPath.Dispose()
                frmPath = Nothing
            Catch ex As Exception
                MessageBox.Show(MSG_TB_SAVEACOPY & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If frmPath IsNot Nothing Then frmPath.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Runs a stored procedure by name, with no parameters, on its own connection with a 999
        ''' second command timeout, and returns the filled table. It returns Nothing after a message
        ''' when the call fails. The connection, command and adapter are released in Finally whether
        ''' or not the call succeeded.
        ''' </summary>
        Public Shared Function GetTablefromStoredProcedure(StoredProcedure As String) As DataTable
            Dim con As SqlClient.SqlConnection = Nothing
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim dta As SqlClient.SqlDataAdapter = Nothing
            Dim dtl As New DataTable
            Dim _dtOutput As DataTable = Nothing
            Try
                con = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                con.Open()

                cmd = New SqlClient.SqlCommand
                cmd.Connection = con
                cmd.CommandTimeout = 999
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = StoredProcedure

                dta = New SqlClient.SqlDataAdapter(cmd)
                dta.Fill(dtl)
                _dtOutput = dtl
            Catch ex As Exception
                MessageBox.Show("No es posible realizar la exportacion " & vbNewLine & ex.Message)
            Finally
                If con IsNot Nothing Then con.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
                If dta IsNot Nothing Then dta.Dispose()
                dtl.Dispose()
                If con IsNot Nothing Then con.Dispose()
            End Try
            Return _dtOutput
        End Function

        ''' <summary>
        ''' Returns the result of the QST_TB_SELECTALLTABSANDFOLDERS query, or Nothing after a
        ''' message on error.
        ''' </summary>
        Public Shared Function getAllTablerosandFolders() As DataTable
            Dim dtOutput As DataTable = Nothing
            Try
                dtOutput = SqlHelper.ExecuteDatatable(QST_TB_SELECTALLTABSANDFOLDERS, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            Catch ex As Exception
                MessageBox.Show(MSG_TB_ALL_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtOutput
        End Function

        ''' <summary>
        ''' Crea el shore procedure bade cuando es un layout encabesado 
        ''' </summary>
        ''' <param name="dtNiveles"></param>
        ''' <remarks></remarks>
        Public Shared Function CreateDashBoardBaseSP(dtNiveles As DataTable,
                                                dtDepartamento As DataTable,
                                                dtDatos As DataTable,
                                                WSTable As String,
                                                ConfigTable As String,
                                                SPName As String) As Integer
            ' Generates or replaces a dashboard stored procedure from the breakdown, department
            ' and level rows. Returns 0 after executing the generated batch, and -1 when an input
            ' table is Nothing, the breakdown or level rows are empty, or an error is caught. The
            ' SQL pieces come from the STORED_SUBPRC constants; this method only decides which
            ' pieces go where and what names fill them.
            Dim langth As Integer
            Dim sqlCreateSP As String = String.Empty
            Dim sqlStructSP3 As String = String.Empty
            Dim cont As Integer
            Dim Rowlist() As DataRow
            Dim strQuery As String = String.Empty
            Dim cmpName As String = String.Empty
            Dim cmpWhere As String = String.Empty
            Dim cmpOrderBy As String = String.Empty
            Dim cmpFiltroDeptos As String = String.Empty
            Dim cmpSelect As String = String.Empty
            Dim sqlStructSP As String = String.Empty
            Dim sqlStructSP2 As String = String.Empty
            Try
                If dtNiveles IsNot Nothing AndAlso dtDepartamento IsNot Nothing AndAlso dtDatos IsNot Nothing Then
                    '' crear la informacion binaria por la llave o la selccion de los importes al dashboard
                    Rowlist = dtDatos.Select(String.Empty, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    ' Each breakdown column, in ID order, adds one entry to the name, condition
                    ' and ordering lists. The first entry takes a different leading constant from
                    ' the later ones.
                    If Rowlist.Length > 0 Then
                        For cont = 0 To Rowlist.Length - 1
                            Dim objrow2check As DataRow = Rowlist(cont)
                            cmpName &= IIf(cmpName.Trim = String.Empty, STORED_SUBPRC_08 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_09, STORED_SUBPRC_10 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_09)
                            cmpWhere &= IIf(cmpWhere.Trim = String.Empty, STORED_SUBPRC_08 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_11, STORED_SUBPRC_10 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_11)
                            cmpOrderBy &= IIf(cmpOrderBy.Trim = String.Empty, STORED_SUBPRC_28 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_01, STORED_SUBPRC_13 & objrow2check(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_01)
                        Next
                    Else
                        MessageBox.Show(STORED_SUBPRC_02)
                        Return -1
                    End If

                    ' Only the first department row is used, giving one filter fragment and one
                    ' select fragment; with no department row both stay empty.
                    Rowlist = dtDepartamento.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If Rowlist.Length > 0 Then
                        cmpFiltroDeptos &= STORED_SUBPRC_03 & Rowlist(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_04
                        cmpSelect &= STORED_SUBPRC_03 & Rowlist(0)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_07
                    End If

                    ' A numbered block is appended for each level in ID order. strQuery grows with
                    ' every level, so block n carries the conditions for levels 1 to n. With
                    ' levels A and B, block 1 names A with position 1, and block 2 names A with 1
                    ' and B with 2. With a department column, each block has two variants, one of
                    ' which adds the department select or filter; without it, each block has one
                    ' variant.
                    Rowlist = dtNiveles.Select(String.Empty, CN.bookCoTableroInfo.ID, DataViewRowState.CurrentRows)
                    If Rowlist.Length > 0 Then
                        sqlStructSP = STORED_SUBPRC_00 & cmpWhere & STORED_SUBPRC_05 & cmpOrderBy & STORED_SUBPRC_06 & WSTable & STORED_SUBPRC_12
                        sqlStructSP2 = STORED_SUBPRC_14 & cmpWhere & STORED_SUBPRC_29 & cmpOrderBy & STORED_SUBPRC_06 & WSTable & STORED_SUBPRC_12
                        For langth = 0 To Rowlist.Length - 1
                            strQuery &= IIf(langth = 0, STORED_SUBPRC_08 & Rowlist(langth)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_15 & (langth + 1).ToString, STORED_SUBPRC_03 & Rowlist(langth)(CN.bookCoTableroInfo.NOMBRE_COLUMNA_SISTEMA).ToString.Trim & STORED_SUBPRC_15 & (langth + 1).ToString)
                            If cmpFiltroDeptos <> String.Empty Then
                                sqlCreateSP &= STORED_SUBPRC_16 & (langth + 1).ToString & STORED_SUBPRC_17
                                sqlCreateSP &= STORED_SUBPRC_18
                                sqlCreateSP &= STORED_SUBPRC_19
                                sqlCreateSP &= sqlStructSP & strQuery & STORED_SUBPRC_17
                                sqlCreateSP &= STORED_SUBPRC_20
                                sqlCreateSP &= sqlStructSP & strQuery & cmpSelect & STORED_SUBPRC_17
                                sqlCreateSP &= STORED_SUBPRC_21
                                sqlCreateSP &= STORED_SUBPRC_17

                                sqlStructSP3 &= STORED_SUBPRC_22 & (langth + 1).ToString & STORED_SUBPRC_17
                                sqlStructSP3 &= STORED_SUBPRC_18
                                sqlStructSP3 &= STORED_SUBPRC_23
                                sqlStructSP3 &= sqlStructSP2 & strQuery & STORED_SUBPRC_17
                                sqlStructSP3 &= STORED_SUBPRC_20
                                sqlStructSP3 &= sqlStructSP2 & strQuery & cmpFiltroDeptos & STORED_SUBPRC_17
                                sqlStructSP3 &= STORED_SUBPRC_21
                                sqlStructSP3 &= STORED_SUBPRC_17
                            Else
                                sqlCreateSP &= STORED_SUBPRC_22 & (langth + 1).ToString & STORED_SUBPRC_17
                                sqlCreateSP &= sqlStructSP & strQuery & STORED_SUBPRC_17
                                sqlCreateSP &= STORED_SUBPRC_17

                                sqlStructSP3 &= STORED_SUBPRC_22 & (langth + 1).ToString & STORED_SUBPRC_17
                                sqlStructSP3 &= sqlStructSP2 & strQuery & STORED_SUBPRC_17
                                sqlStructSP3 &= STORED_SUBPRC_17
                            End If
                        Next
                    Else
                        MessageBox.Show(STORED_SUBPRC_24, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return -1
                    End If

                    ' The scalar query checks for an existing procedure named SPName. A numeric
                    ' result of 1 selects the STORED_SUBPRC_27 header formatted with the name, and
                    ' any other result selects the STORED_SUBPRC_96 header.
                    Dim HasBase As Object = SqlHelper.ExecuteScalar(STORED_SUBPRC_25 & SPName & STORED_SUBPRC_26 & STORED_SUBPRC_95, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    Dim strIfOrSp As String
                    If HasBase IsNot Nothing AndAlso IsNumeric(HasBase) AndAlso HasBase = 1 Then
                        strIfOrSp = String.Format(STORED_SUBPRC_27, SPName, STORED_SUBPRC_17)
                    Else
                        strIfOrSp = STORED_SUBPRC_96 & SPName & STORED_SUBPRC_30
                    End If

                    ' The whole procedure text is sent as one batch. The current time is embedded
                    ' in it as text, the column name list and the configuration table name are
                    ' placed inside, and the two block sets built above go into separate sections.
                    ' The affected row count is not checked before returning 0.
                    SqlHelper.ExecuteNonQuery(STORED_SUBPRC_31 & STORED_SUBPRC_32 & Now & STORED_SUBPRC_17 & STORED_SUBPRC_33 & STORED_SUBPRC_34 & STORED_SUBPRC_35 & strIfOrSp & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_36 & STORED_SUBPRC_37 & STORED_SUBPRC_38 & STORED_SUBPRC_39 & STORED_SUBPRC_40 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_41 & STORED_SUBPRC_42 & STORED_SUBPRC_43 & STORED_SUBPRC_44 & STORED_SUBPRC_45 & STORED_SUBPRC_46 & STORED_SUBPRC_47 & STORED_SUBPRC_48 & STORED_SUBPRC_49 & STORED_SUBPRC_50 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_51 & STORED_SUBPRC_52 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_53 & STORED_SUBPRC_54 & STORED_SUBPRC_55 & STORED_SUBPRC_56 & STORED_SUBPRC_57 & STORED_SUBPRC_58 & STORED_SUBPRC_59 & STORED_SUBPRC_60 & STORED_SUBPRC_61 & STORED_SUBPRC_62 & STORED_SUBPRC_63 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_64 & STORED_SUBPRC_17 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_65 & STORED_SUBPRC_66 & STORED_SUBPRC_67 & STORED_SUBPRC_68 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_69 & STORED_SUBPRC_66 & STORED_SUBPRC_70 & STORED_SUBPRC_71 & cmpName & STORED_SUBPRC_68 & STORED_SUBPRC_17 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_72 & STORED_SUBPRC_73 & STORED_SUBPRC_74 & ConfigTable & STORED_SUBPRC_75 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_76 & STORED_SUBPRC_77 & STORED_SUBPRC_78 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_79 & STORED_SUBPRC_37 & STORED_SUBPRC_80 & STORED_SUBPRC_81 & STORED_SUBPRC_82 & STORED_SUBPRC_83 & STORED_SUBPRC_84 & STORED_SUBPRC_85 & STORED_SUBPRC_86 & STORED_SUBPRC_87 & STORED_SUBPRC_88 & STORED_SUBPRC_89 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_90 & STORED_SUBPRC_91 & STORED_SUBPRC_92 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_93 & STORED_SUBPRC_37 & STORED_SUBPRC_97 & STORED_SUBPRC_98 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_99 & STORED_SUBPRC_73 & STORED_SUBPRC_100 & STORED_SUBPRC_101 & STORED_SUBPRC_102 & STORED_SUBPRC_103 & STORED_SUBPRC_79 & STORED_SUBPRC_37 & STORED_SUBPRC_104 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_105 & STORED_SUBPRC_106 & STORED_SUBPRC_107 & STORED_SUBPRC_108 & STORED_SUBPRC_109 & STORED_SUBPRC_110 & STORED_SUBPRC_111 & STORED_SUBPRC_112 & STORED_SUBPRC_113 & STORED_SUBPRC_17 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_102 & STORED_SUBPRC_103 & STORED_SUBPRC_114 & STORED_SUBPRC_115 & STORED_SUBPRC_116 & STORED_SUBPRC_17 & sqlStructSP3 & STORED_SUBPRC_114 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_80 & STORED_SUBPRC_81 & STORED_SUBPRC_82 & STORED_SUBPRC_83 & STORED_SUBPRC_84 & STORED_SUBPRC_85 & STORED_SUBPRC_86 & STORED_SUBPRC_87 & STORED_SUBPRC_88 & STORED_SUBPRC_89 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_90 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_117 & STORED_SUBPRC_118 & STORED_SUBPRC_37 & STORED_SUBPRC_97 & STORED_SUBPRC_119 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_99 & STORED_SUBPRC_73 & STORED_SUBPRC_100 & STORED_SUBPRC_101 & STORED_SUBPRC_102 & STORED_SUBPRC_103 & STORED_SUBPRC_79 & STORED_SUBPRC_37 & STORED_SUBPRC_104 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_105 & STORED_SUBPRC_106 & STORED_SUBPRC_107 & STORED_SUBPRC_108 & STORED_SUBPRC_109 & STORED_SUBPRC_110 & STORED_SUBPRC_111 & STORED_SUBPRC_112 & STORED_SUBPRC_113 & STORED_SUBPRC_17 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_102 & STORED_SUBPRC_103 & STORED_SUBPRC_114 & STORED_SUBPRC_115 & STORED_SUBPRC_116 & STORED_SUBPRC_17 & sqlCreateSP & STORED_SUBPRC_114 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_120 & STORED_SUBPRC_17 & STORED_SUBPRC_77 & STORED_SUBPRC_78 & STORED_SUBPRC_17 & STORED_SUBPRC_114 & STORED_SUBPRC_17 &
                                              STORED_SUBPRC_121 & STORED_SUBPRC_122 & STORED_SUBPRC_17 & STORED_SUBPRC_123 & STORED_SUBPRC_17 & STORED_SUBPRC_124 & STORED_SUBPRC_125 & STORED_SUBPRC_17 & STORED_SUBPRC_114, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    Return 0
                Else
                    MessageBox.Show(STORED_SUBPRC_94, MSG_TB_CO_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return -1
                End If
            Catch ex As Exception
                MessageBox.Show(MSG_TB_BASE_SP & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Prefix that SaveaCopy joins with a new dashboard id to name its stored procedure.
        ''' </summary>
        Public Shared Function SPBASENAME() As String
            Return MSG_TB_BASE_DIV_BECO
        End Function


        '''<summary>
        ''' Overload de la funcion para generar la consulta de dashboards con nerComparativo
        ''' </summary>
        ''' <param name="idTablero"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function generateExcelFile(idTablero As Integer) As Boolean
            ' Starts the export with an empty list of exported ids; an upper bound of -1 declares
            ' a zero-length array.
            Dim tmpArray(-1) As Integer
            Return generateExcelFile(idTablero, tmpArray)
        End Function

        ''' <summary>
        ''' Generar la informacion en Excel del dashboard
        ''' </summary>
        ''' <param name="idTablero"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function generateExcelFile(idTablero As Integer, ByRef idTableroComp() As Integer) As Boolean
            ' Exports one dashboard, then recursively exports every dashboard listed in its
            ' configuration table under the two history classifiers. The id list is passed ByRef
            ' so all levels of recursion share it, and each id is recorded before its history is
            ' walked, so a dashboard is not exported twice even when history entries point back to
            ' it. Returns True once the first file is saved, False when no presentation was built
            ' or the save failed, and False after a caught error.
            Dim DtScorecard As DataTable
            Dim CTT As CLS_TABLEROCONTROL
            Dim rowObjRow As DataRow
            Dim dthistory As DataTable
            Dim boolFind As Boolean = False
            Try
                CTT = New CLS_TABLEROCONTROL(idTablero, True)
                DtScorecard = CTT.getDashBoardPresentation()
                If DtScorecard IsNot Nothing Then
                    ' The column named by SALIDA is renamed to MSG_TBL_CONCEPTO, and the METODO,
                    ' LLAVE, DEPTOS and IMPORTES columns are removed when present.
                    If DtScorecard.Columns.Contains(CN.bookCoTableroCalc.SALIDA) Then
                        DtScorecard.Columns(CN.bookCoTableroCalc.SALIDA).ColumnName = MSG_TBL_CONCEPTO
                    End If

                    If DtScorecard.Columns.Contains(CN.bookCoTableroCalc.METODO) Then
                        DtScorecard.Columns.Remove(DtScorecard.Columns(CN.bookCoTableroCalc.METODO))
                    End If

                    If DtScorecard.Columns.Contains(CN.bookCoTableroCalc.LLAVE) Then
                        DtScorecard.Columns.Remove(DtScorecard.Columns(CN.bookCoTableroCalc.LLAVE))
                    End If

                    If DtScorecard.Columns.Contains(CN.bookCoTableroCalc.DEPTOS) Then
                        DtScorecard.Columns.Remove(DtScorecard.Columns(CN.bookCoTableroCalc.DEPTOS))
                    End If

                    If DtScorecard.Columns.Contains(CN.bookCoTableroCalc.IMPORTES) Then
                        DtScorecard.Columns.Remove(DtScorecard.Columns(CN.bookCoTableroCalc.IMPORTES))
                    End If

                    ' Files go to a per-user folder below the current directory, created when
                    ' missing. Each file name is built from the dashboard id, clsBook.TAB_TMP and
                    ' the dashboard name.
                    Dim strPathToSave As String = Funciones.mod_path_(Environment.CurrentDirectory & START_BACKSLASH & gUsuario.Login & clsBook.DASH_TMP_FOLDER)
                    If Not System.IO.Directory.Exists(strPathToSave) Then
                        System.IO.Directory.CreateDirectory(strPathToSave)
                    End If

                    If CLS_Excel.Save2ExcelFile(DtScorecard, strPathToSave & CTT.Id & clsBook.TAB_TMP & CTT.NOMBRE) >= 0 Then
                        ' Grows the id list by one slot: for an empty list the new upper bound is
                        ' 0, which gives one element for this id.
                        ReDim Preserve idTableroComp(idTableroComp.Length)
                        idTableroComp(idTableroComp.Length - 1) = idTablero
                        ' When the session has prompts, a second file is written. Its first three
                        ' rows carry the session's additional information in the first column,
                        ' followed by the dashboard rows, and its name starts with the first four
                        ' characters of the prompts.
                        If CTT.WorkSpace.objSessWS.ActualPrompts IsNot Nothing AndAlso CTT.WorkSpace.objSessWS.ActualPrompts.Trim <> String.Empty Then
                            Dim dt = DtScorecard.Clone
                            rowObjRow = dt.NewRow()
                            rowObjRow(0) = MSG_TB_EXCEL_EP & CTT.WorkSpace.objSessWS.AditionalInfo1
                            dt.Rows.Add(rowObjRow)
                            rowObjRow = dt.NewRow()
                            rowObjRow(0) = MSG_TB_EXCEL_TR & CTT.WorkSpace.objSessWS.AditionalInfo2
                            dt.Rows.Add(rowObjRow)
                            rowObjRow = dt.NewRow()
                            rowObjRow(0) = MSG_TB_EXCEL_LE & CTT.WorkSpace.objSessWS.AditionalInfo3
                            dt.Rows.Add(rowObjRow)

                            For Each objRow As DataRow In DtScorecard.Rows
                                dt.ImportRow(objRow)
                            Next
                            CLS_Excel.Save2ExcelFile(dt, strPathToSave & Mid(CTT.WorkSpace.objSessWS.ActualPrompts, 1, 4).Trim() & clsBook.TAB_TMP & CTT.Id & clsBook.TAB_TMP & CTT.NOMBRE)
                        End If
                        '''''' Historial "Dashboards" '''''''''
                        dthistory = SqlHelper.ExecuteDatatable("select * from " & CTT.ARCHIVOCONFIGURACION.Trim & " where Clasificador in ('ComparativoHistorico','DashBoardHistorico')", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                        ' History entries whose id is already in the shared list are skipped; the
                        ' check is a linear scan of that list.
                        If dthistory IsNot Nothing AndAlso dthistory.Rows.Count > 0 Then
                            For Each dr As DataRow In dthistory.Rows
                                ' validar si se va tomar o no 
                                boolFind = False
                                For cont = 0 To idTableroComp.Length - 1
                                    If idTableroComp(cont) = dr(CN.bookCoTableroValores.ID) Then
                                        boolFind = True
                                    End If
                                Next
                                If Not boolFind Then
                                    'tomar estos tableros
                                    generateExcelFile(CInt(dr(CN.bookCoTableroValores.ID)), idTableroComp)
                                End If
                            Next
                        End If

                        '''''''' END HISTORIAL REPORTES
                        Return True
                    End If
                End If

                Return False
            Catch ex As Exception
                MessageBox.Show(MSG_TB_CONFIG_SUPP & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ' valida si ya existe el nombre del dashboard
        Public Shared Function validateDashBoardName(DashBoardName As String) As Boolean
            ' Returns True when the count query finds no dashboard with this name and False when
            ' one exists. After a caught error it also returns False, because the function then
            ' ends without Return.
            Try
                If CInt(SqlHelper.ExecuteScalar(MSG_TB_SELECTCOUNT_TAB_WHERE_NAME & Funciones.sqlEscape(DashBoardName.Trim) & MSG_TB_FROM_ENDEQ, [GLOBAL].CONFIG.CONN_STRING_BOOK)) <> 0 Then
                    Return False
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(MSG_TB_VAL_NAME_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ' valida que exista el archivo de configuracion
        Public Shared Function validateDashBoardConfigFileName(DashBoardConfigFileName As String) As Boolean
            ' Same contract for configuration table names: True only when the count query returns
            ' 0. The escaped name is inserted three times, trimmed only in the first place.
            Dim sqlstr As String
            Try
                sqlstr = MSG_TB_SELECTCOUNT_TAB_WHERE_NAME & Funciones.sqlEscape(DashBoardConfigFileName.Trim) & MSG_TB_FROM_VAL_ALCNAME &
                         Funciones.sqlEscape(DashBoardConfigFileName) & MSG_TB_FROM_VAL_ALCNAME2 & Funciones.sqlEscape(DashBoardConfigFileName) & MSG_TB_FROM_VAL_ALCNAME3

                If CInt(SqlHelper.ExecuteScalar(sqlstr, [GLOBAL].CONFIG.CONN_STRING_BOOK)) <> 0 Then
                    Return False
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(MSG_TB_VAL_ALCNAME_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Busca los archivos de configuracion 
        ''' </summary>
        ''' <param name="ConfigFile"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function FindbyConfigFile(ConfigFile As String) As DataTable
            ' Runs a search built from QST_TB_SELECT_TABLE_WHERE, the escaped and trimmed name,
            ' and QST_TB_ENDLIKE. Returns Nothing after a message on error.
            Dim dtOutput As DataTable = Nothing

            Try
                dtOutput = SqlHelper.ExecuteDatatable(QST_TB_SELECT_TABLE_WHERE & Funciones.sqlEscape(ConfigFile.Trim) & QST_TB_ENDLIKE, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            Catch ex As Exception
                MessageBox.Show(MSG_TB_AN_ERROR & ex.TargetSite.Name & MSG_TB_ENDERROR & ex.Message, MSG_TB_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dtOutput
        End Function

    End Class
End Namespace
