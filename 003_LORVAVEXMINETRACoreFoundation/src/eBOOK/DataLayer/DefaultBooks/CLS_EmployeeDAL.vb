' Reads and writes employee records kept in a book whose header table name is looked up at run
' time through CLS_MAESTRA.GetHeaderTableName. The lookups by order number, RFC or employee number
' each resolve that table, run a SELECT through SqlHelper and pass the first row to the DataRow
' overload of GetEmployee. That overload copies the columns named by EmployeeExtentionFields onto
' a CLS_EmployeeInfo. Insert and Update go the other way: they turn the entity into a list of
' CLS_FieldValues (column name, value, field type) and hand it to Functions.InsertinBook or
' UpdateinBook. Every call uses ConnectionString, so it must be set first. Errors are written to
' the console and rethrown as a new Exception that carries only the original message.
Imports System.Collections.Generic
Imports System.Linq
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports System.Data
Imports System.Data.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports System.Windows.Forms

Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_EmployeeDAL
    ''' <summary>
    ''' Book key passed both to GetHeaderTableName and to InsertinBook/UpdateinBook, so all reads
    ''' and writes in this class go against the same book.
    ''' </summary>
    Public Const BookName = "eEmployee"
    ''' <summary>
    ''' Passed to CLS_MAESTRA, SqlHelper and Functions on every call. The constructor fills it only
    ''' when a global configuration with a non-empty system connection string exists. Otherwise it
    ''' stays Nothing until a caller assigns it.
    ''' </summary>
    Public Property ConnectionString As String
    Public Sub New()
        ' AndAlso short-circuits, so SystemConnectionString is only read when CONFIG is not
        ' Nothing.
        If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub
    ''' <summary>
    ''' Finds the header row whose NumOrden equals Id and maps it. Returns Nothing when no row
    ''' matches, and also when the book's table cannot be resolved, after a dialog is shown. Any
    ''' exception, including one from the mapping overload, is rethrown wrapped in
    ''' ERROR_SELECT_DATA_BOOK.
    ''' </summary>
    Public Function GetEmployee(ByVal Id As Long) As CLS_EmployeeInfo
        Dim result As CLS_EmployeeInfo = Nothing
        Try
            Dim maestraDAL As New CLS_MAESTRA() With {
                                                .ConnectionString = Me.ConnectionString}
            ' The table name is resolved again on each call through a fresh CLS_MAESTRA bound to
            ' this instance's connection string.
            Dim TableName As String = maestraDAL.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' Id is a Long, so it is formatted as a bare numeric literal. For example, Id 42
                ' gives "SELECT * FROM <table> WHERE NumOrden = 42". The table name is inserted
                ' unquoted, exactly as GetHeaderTableName returned it.
                Dim Table As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE NumOrden = {1}", TableName, Id), Me.ConnectionString)
                ' Only the first row is mapped. Any further rows with the same NumOrden are
                ' ignored.
                If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                    result = Me.GetEmployee(Table.Rows(0))
                End If
            Else
                ' A modal dialog is shown before returning. The caller then receives Nothing, the
                ' same value it gets when no row matches.
                MessageBox.Show(String.Format(Constants.TABLE_NOT_FOUND, BookName))
                Return Nothing
            End If
        Catch ex As Exception
            ' The new Exception is built from the message text alone. It has no inner exception,
            ' so the original type and stack trace do not reach the caller.
            Dim msg As String = String.Format(Constants.ERROR_SELECT_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Same flow as the Id lookup, but it matches the RFC column as a text literal. The column name
    ''' is taken from EmployeeExtentionFields.RFC.ToString, so it must equal the enum member's name.
    ''' </summary>
    Public Function GetEmployee(ByVal RFC As String) As CLS_EmployeeInfo
        Dim result As CLS_EmployeeInfo = Nothing
        Try
            Dim maestraDAL As New CLS_MAESTRA() With {
                                                .ConnectionString = Me.ConnectionString}
            Dim TableName As String = maestraDAL.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' Single quotes in the value are doubled so it stays inside the SQL string
                ' literal. For example, the value O'R becomes 'O''R'.
                Dim Table As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'", TableName, EmployeeExtentionFields.RFC.ToString, Replace(RFC, "'", "''")), Me.ConnectionString)
                If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                    ' Exceptions from the row mapper already carry the ERROR_SELECT_DATA_BOOK
                    ' text. The catch below formats them into that template a second time.
                    result = Me.GetEmployee(Table.Rows(0))
                End If
            Else
                MessageBox.Show(String.Format(Constants.TABLE_NOT_FOUND, BookName))
                Return Nothing
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Constants.ERROR_SELECT_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Same flow as the RFC lookup, but it matches the NumEmpleado column. The employee number is
    ''' compared as quoted text, not as a number.
    ''' </summary>
    Public Function GetEmployeeByNumEmpleado(ByVal NumEmpleado As String) As CLS_EmployeeInfo
        Dim result As CLS_EmployeeInfo = Nothing
        Try
            Dim maestraDAL As New CLS_MAESTRA() With {
                                                .ConnectionString = Me.ConnectionString}
            Dim TableName As String = maestraDAL.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' Quotes in NumEmpleado are doubled the same way as in the RFC lookup before the
                ' value is placed in the literal.
                Dim Table As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'", TableName, EmployeeExtentionFields.NumEmpleado.ToString, Replace(NumEmpleado, "'", "''")), Me.ConnectionString)
                If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                    result = Me.GetEmployee(Table.Rows(0))
                End If
            Else
                MessageBox.Show(String.Format(Constants.TABLE_NOT_FOUND, BookName))
                Return Nothing
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Constants.ERROR_SELECT_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Maps one header row onto a new CLS_EmployeeInfo. The row must contain every column named
    ''' below, or the indexer throws. A Nothing row raises ROW_WITHOUT_DATA, which this method's own
    ''' catch wraps in ERROR_SELECT_DATA_BOOK.
    ''' </summary>
    Public Function GetEmployee(ByVal Row As DataRow) As CLS_EmployeeInfo
        Dim result As CLS_EmployeeInfo = Nothing
        Try
            If Not Row Is Nothing Then
                Dim Employee As New CLS_EmployeeInfo
                With Employee
                    ' NumOrden is read with no DBNull check, unlike most other columns.
                    .Id = Row("NumOrden")
                    ' Pattern used by most text columns: DBNull becomes String.Empty. Any other
                    ' value is assigned as-is and converted to the property's type by late
                    ' binding.
                    If Not IsDBNull(Row(EmployeeExtentionFields.RFC.ToString)) Then .RFC = Row(EmployeeExtentionFields.RFC.ToString) Else .RFC = String.Empty
                    ' ToString.Trim needs no DBNull check because DBNull.ToString returns an empty
                    ' string. This column is also trimmed, while the columns handled with IsDBNull
                    ' are not.
                    .RazonSocial = Row(EmployeeExtentionFields.RazonSocial.ToString).ToString.Trim
                    If Not IsDBNull(Row(EmployeeExtentionFields.Nombre.ToString)) Then .Nombre = Row(EmployeeExtentionFields.Nombre.ToString) Else .Nombre = String.Empty
                    ' Same ToString.Trim handling as RazonSocial: a null becomes empty and
                    ' surrounding spaces are removed.
                    .RFCEmpresa = Row(EmployeeExtentionFields.RFCEmpresa.ToString).ToString.Trim
                    ' RegistroPatronal is read the same trimmed way.
                    .RegistroPatronal = Row(EmployeeExtentionFields.RegistroPatronal.ToString).ToString.Trim
                    If Not IsDBNull(Row(EmployeeExtentionFields.Curp.ToString)) Then .Curp = Row(EmployeeExtentionFields.Curp.ToString) Else .Curp = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.NumEmpleado.ToString)) Then .NumEmpleado = Row(EmployeeExtentionFields.NumEmpleado.ToString) Else .NumEmpleado = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.NumSeguridadSocial.ToString)) Then .NumSeguridadSocial = Row(EmployeeExtentionFields.NumSeguridadSocial.ToString) Else .NumSeguridadSocial = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.Departamento.ToString)) Then .Departamento = Row(EmployeeExtentionFields.Departamento.ToString) Else .Departamento = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.Puesto.ToString)) Then .Puesto = Row(EmployeeExtentionFields.Puesto.ToString) Else .Puesto = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.RiesgoPuesto.ToString)) Then .RiesgoPuesto = Row(EmployeeExtentionFields.RiesgoPuesto.ToString) Else .RiesgoPuesto = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.TipoRegimen.ToString)) Then .TipoRegimen = Row(EmployeeExtentionFields.TipoRegimen.ToString) Else .TipoRegimen = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.TipoContrato.ToString)) Then .TipoContrato = Row(EmployeeExtentionFields.TipoContrato.ToString) Else .TipoContrato = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.TipoJornada.ToString)) Then .TipoJornada = Row(EmployeeExtentionFields.TipoJornada.ToString) Else .TipoJornada = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.Sindicalizado.ToString)) Then .Sindicalizado = Row(EmployeeExtentionFields.Sindicalizado.ToString) Else .Sindicalizado = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.Antiguedad.ToString)) Then .Antiguedad = Row(EmployeeExtentionFields.Antiguedad.ToString) Else .Antiguedad = String.Empty
                    ' This line has no Else branch. A null start date leaves FechaInicioRelLaboral
                    ' at whatever value a new CLS_EmployeeInfo starts with.
                    If Not IsDBNull(Row(EmployeeExtentionFields.FechaInicioRelLaboral.ToString)) Then .FechaInicioRelLaboral = Row(EmployeeExtentionFields.FechaInicioRelLaboral.ToString)
                    ' The numeric salary columns fall back to Decimal.Zero instead of an empty
                    ' string when null.
                    If Not IsDBNull(Row(EmployeeExtentionFields.SalarioBaseCotApor.ToString)) Then .SalarioBaseCotApor = Row(EmployeeExtentionFields.SalarioBaseCotApor.ToString) Else .SalarioBaseCotApor = Decimal.Zero
                    If Not IsDBNull(Row(EmployeeExtentionFields.SalarioDiarioIntegrado.ToString)) Then .SalarioDiarioIntegrado = Row(EmployeeExtentionFields.SalarioDiarioIntegrado.ToString) Else .SalarioDiarioIntegrado = Decimal.Zero
                    If Not IsDBNull(Row(EmployeeExtentionFields.PeriodicidadPago.ToString)) Then .PeriodicidadPago = Row(EmployeeExtentionFields.PeriodicidadPago.ToString) Else .PeriodicidadPago = String.Empty
                    ' MetodoDePago is read with ToString.Trim like RazonSocial, so a null becomes
                    ' empty text.
                    .MetodoDePago = Row(EmployeeExtentionFields.MetodoDePago.ToString).ToString.Trim
                    If Not IsDBNull(Row(EmployeeExtentionFields.Banco.ToString)) Then .Banco = Row(EmployeeExtentionFields.Banco.ToString) Else .Banco = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.CuentaBancaria.ToString)) Then .CuentaBancaria = Row(EmployeeExtentionFields.CuentaBancaria.ToString) Else .CuentaBancaria = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.ClaveEntFed.ToString)) Then .ClaveEntFed = Row(EmployeeExtentionFields.ClaveEntFed.ToString) Else .ClaveEntFed = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.AgrupadorSAT.ToString)) Then .AgrupadorSAT = Row(EmployeeExtentionFields.AgrupadorSAT.ToString) Else .AgrupadorSAT = String.Empty
                    ' CBool converts the stored value, for example 1 or 0, to True or False. A
                    ' null leaves the property at its initial value.
                    If Not IsDBNull(Row(EmployeeExtentionFields.EstatusMigracionEspirit.ToString)) Then .EstatusMigracionEspirit = CBool(Row(EmployeeExtentionFields.EstatusMigracionEspirit.ToString))
                    If Not IsDBNull(Row(EmployeeExtentionFields.CLAVE_EMPRESA.ToString)) Then .CLAVE_EMPRESA = Row(EmployeeExtentionFields.CLAVE_EMPRESA.ToString) Else .CLAVE_EMPRESA = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.CLAVE_SUCURSAL.ToString)) Then .CLAVE_SUCURSAL = Row(EmployeeExtentionFields.CLAVE_SUCURSAL.ToString) Else .CLAVE_SUCURSAL = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.CLAVE_DEPARTAMENTO.ToString)) Then .CLAVE_DEPARTAMENTO = Row(EmployeeExtentionFields.CLAVE_DEPARTAMENTO.ToString) Else .CLAVE_DEPARTAMENTO = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.CLAVE_PUESTO.ToString)) Then .CLAVE_PUESTO = Row(EmployeeExtentionFields.CLAVE_PUESTO.ToString) Else .CLAVE_PUESTO = String.Empty
                    If Not IsDBNull(Row(EmployeeExtentionFields.CLAVE_CENTROC.ToString)) Then .CLAVE_CENTROC = Row(EmployeeExtentionFields.CLAVE_CENTROC.ToString) Else .CLAVE_CENTROC = String.Empty
                End With
                result = Employee
            Else
                ' This exception is raised inside the Try, so the catch below receives it and
                ' wraps its message.
                Throw New Exception(Constants.ROW_WITHOUT_DATA)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Constants.ERROR_SELECT_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Flattens the entity into column/value pairs and has InsertinBook store them. Returns the
    ''' value InsertinBook returns. A Nothing employee raises ERROR_INSERT_NULL, which is then
    ''' wrapped in ERROR_INSERT_DATA_BOOK.
    ''' </summary>
    Public Function Insert(ByVal Employee As CLS_EmployeeInfo) As Integer
        Dim result As Integer
        Try
            If Not Employee Is Nothing Then
                ' Id is not added to the list. The returned value is the only key information that
                ' comes back from the insert.
                Dim listOfFieldValues As New List(Of CLS_FieldValues)
                With Employee
                    ' This list, the one in Update and the DataRow mapping must name the same
                    ' columns. A new employee column has to be added in all three places.
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RFC.ToString, .RFC, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RazonSocial.ToString, .RazonSocial, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Nombre.ToString, .Nombre, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RFCEmpresa.ToString, .RFCEmpresa, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RegistroPatronal.ToString, .RegistroPatronal, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Curp.ToString, .Curp, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.NumEmpleado.ToString, .NumEmpleado, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.NumSeguridadSocial.ToString, .NumSeguridadSocial, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Departamento.ToString, .Departamento, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Puesto.ToString, .Puesto, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RiesgoPuesto.ToString, .RiesgoPuesto, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoRegimen.ToString, .TipoRegimen, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoContrato.ToString, .TipoContrato, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoJornada.ToString, .TipoJornada, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Sindicalizado.ToString, .Sindicalizado, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Antiguedad.ToString, .Antiguedad, FieldType.Texto))
                    ' The FieldType tag marks how each value is to be handled: Fecha for the start
                    ' date, Numero for the two salaries, SiNo for the flag, and Texto for
                    ' everything else.
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.FechaInicioRelLaboral.ToString, .FechaInicioRelLaboral, FieldType.Fecha))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.SalarioBaseCotApor.ToString, .SalarioBaseCotApor, FieldType.Numero))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.SalarioDiarioIntegrado.ToString, .SalarioDiarioIntegrado, FieldType.Numero))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.PeriodicidadPago.ToString, .PeriodicidadPago, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.MetodoDePago.ToString, .MetodoDePago, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Banco.ToString, .Banco, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CuentaBancaria.ToString, .CuentaBancaria, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.ClaveEntFed.ToString, .ClaveEntFed, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.AgrupadorSAT.ToString, .AgrupadorSAT, FieldType.Texto))
                    ' IIf turns the Boolean into an integer for the SiNo field, for example True
                    ' gives 1 and False gives 0.
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.EstatusMigracionEspirit.ToString, IIf(.EstatusMigracionEspirit, 1, 0), FieldType.SiNo))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_EMPRESA.ToString, .CLAVE_EMPRESA, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_SUCURSAL.ToString, .CLAVE_SUCURSAL, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_DEPARTAMENTO.ToString, .CLAVE_DEPARTAMENTO, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_PUESTO.ToString, .CLAVE_PUESTO, FieldType.Texto))
                    listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_CENTROC.ToString, .CLAVE_CENTROC, FieldType.Texto))
                End With
                ' The result is the value InsertinBook returns, converted to Integer when it is
                ' assigned.
                Dim id = Functions.InsertinBook(BookName, listOfFieldValues, Nothing, Me.ConnectionString)
                result = id
            Else
                Throw New Exception(Constants.ERROR_INSERT_NULL)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Constants.ERROR_INSERT_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Rewrites every mapped column of the record identified by Employee.Id through UpdateinBook
    ''' and returns its result. A Nothing employee raises the same ERROR_INSERT_NULL text as Insert,
    ''' here wrapped in ERROR_UPDATE_DATA_BOOK.
    ''' </summary>
    Public Function Update(ByVal Employee As CLS_EmployeeInfo) As Integer
        Dim result As Integer
        Try
            If Not Employee Is Nothing Then
                With Employee
                    Dim listOfFieldValues As New List(Of CLS_FieldValues)
                    ' The inner With names the same object as the outer one, so the dot members
                    ' inside both blocks refer to the same employee.
                    With Employee
                        ' The column list and FieldType tags match Insert's. Any change to one
                        ' list must be made in the other.
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RFC.ToString, .RFC, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RazonSocial.ToString, .RazonSocial, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Nombre.ToString, .Nombre, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RFCEmpresa.ToString, .RFCEmpresa, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RegistroPatronal.ToString, .RegistroPatronal, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Curp.ToString, .Curp, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.NumEmpleado.ToString, .NumEmpleado, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.NumSeguridadSocial.ToString, .NumSeguridadSocial, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Departamento.ToString, .Departamento, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Puesto.ToString, .Puesto, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.RiesgoPuesto.ToString, .RiesgoPuesto, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoRegimen.ToString, .TipoRegimen, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoContrato.ToString, .TipoContrato, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.TipoJornada.ToString, .TipoJornada, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Sindicalizado.ToString, .Sindicalizado, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Antiguedad.ToString, .Antiguedad, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.FechaInicioRelLaboral.ToString, .FechaInicioRelLaboral, FieldType.Fecha))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.SalarioBaseCotApor.ToString, .SalarioBaseCotApor, FieldType.Numero))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.SalarioDiarioIntegrado.ToString, .SalarioDiarioIntegrado, FieldType.Numero))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.PeriodicidadPago.ToString, .PeriodicidadPago, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.MetodoDePago.ToString, .MetodoDePago, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.Banco.ToString, .Banco, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CuentaBancaria.ToString, .CuentaBancaria, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.ClaveEntFed.ToString, .ClaveEntFed, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.AgrupadorSAT.ToString, .AgrupadorSAT, FieldType.Texto))
                        ' The flag is stored as 1 or 0, the same encoding Insert uses and the
                        ' DataRow mapping reads back with CBool.
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.EstatusMigracionEspirit.ToString, IIf(.EstatusMigracionEspirit, 1, 0), FieldType.SiNo))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_EMPRESA.ToString, .CLAVE_EMPRESA, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_SUCURSAL.ToString, .CLAVE_SUCURSAL, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_DEPARTAMENTO.ToString, .CLAVE_DEPARTAMENTO, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_PUESTO.ToString, .CLAVE_PUESTO, FieldType.Texto))
                        listOfFieldValues.Add(New CLS_FieldValues(EmployeeExtentionFields.CLAVE_CENTROC.ToString, .CLAVE_CENTROC, FieldType.Texto))
                    End With
                    ' .Id resolves against the outer With and selects which record is updated.
                    ' Every field in the list is written, including empty strings and zero
                    ' salaries that came from null columns.
                    Dim id = Functions.UpdateinBook(BookName, listOfFieldValues, Nothing, .Id, Me.ConnectionString)
                    result = id
                End With
            Else
                Throw New Exception(Constants.ERROR_INSERT_NULL)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Constants.ERROR_UPDATE_DATA_BOOK, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Checks whether any header row has the given RFC, using a scalar SELECT 1. Unlike the
    ''' lookups, it does not check for an empty table name and has no Try/Catch. Any error from
    ''' CLS_MAESTRA or SqlHelper reaches the caller unwrapped.
    ''' </summary>
    Public Function EmployeeExists(ByVal RFC As String) As Boolean
        Dim Book As New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}
        Dim HeaderTableName As String = Book.GetHeaderTableName(BookName)
        ' The column name RFC is written into the SQL directly instead of coming from
        ' EmployeeExtentionFields. Quotes in the value are doubled as in the lookups.
        Dim result = SqlHelper.ExecuteScalar(String.Format("SELECT 1 FROM {0} WHERE RFC = '{1}'", HeaderTableName, Replace(RFC, "'", "''")), Me.ConnectionString)
        ' No matching row yields Nothing, which gives False. A match yields 1, which gives True.
        ' OrElse short-circuits, so CInt runs only on a value that is neither Nothing nor DBNull
        ' and is numeric.
        If result Is Nothing OrElse (IsDBNull(result) OrElse Not IsNumeric(result) OrElse CInt(result) <> 1) Then
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
